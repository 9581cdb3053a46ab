''' <summary>
''' Plots an interaction diagram: a polyline of (moment, axial force) points with a grid, axis dots,
''' tick labels, axis names and the current load point, drawn into a fresh bitmap shown by
''' PictureBox1. On Load the combo box is filled from LoadCases, and setting its index fires
''' ComboBox1_SelectedIndexChanged, which copies the curves, bounds and loads from PointsToPlot at
''' the same index and calls Draw. Draw rebuilds the World matrix from xmin..ymax and the picture
''' box size, and ToDevice reads that matrix, so pixel positions are only right after Draw has set
''' it. The buttons move or stretch the bounds and redraw, and bDrawNMy chooses between Curve1 with
''' My and Curve2 with Mz.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set to True by MaximizeGraph and to False by RestoreWindows.
    ''' </summary>
    Public bMaximized As Boolean = False

    Public LoadCases As ArrayList

    ''' <summary>
    ''' The visible window in world units, kNm along x and kN along y; a combo selection replaces
    ''' xmax and ymax but keeps xmin and ymin.
    ''' </summary>
    Public xmin As Double = -800
    Public xmax As Double = 904
    Public ymin As Double = -1000
    Public ymax As Double = 7651
    ''' <summary>
    ''' Spacing of grid lines, axis dots and number labels; Draw flips their signs so each loop from
    ''' 0 walks toward the bound it targets.
    ''' </summary>
    Public tgridx As Double = 50
    Public tgridy As Double = 500
    Public taxespointsx As Double = 50
    Public taxespointsy As Double = 500
    Public tnumberpointsx As Double = 50
    Public tnumberpointsy As Double = 500
    ''' <summary>
    ''' scalestepx and scalestepy stretch or shrink one axis; zoomstep both pans and zooms.
    ''' </summary>
    Public scalestepx As Double = 50
    Public scalestepy As Double = 50
    Public zoomstep As Double = 50

    ''' <summary>
    ''' Maps world coordinates to picture pixels; replaced on every Draw call.
    ''' </summary>
    Public World As New Drawing2D.Matrix
    Public G As Graphics
    Public xAxesName As String
    Public yAxesName As String = "Nrd [kN]"
    ''' <summary>
    ''' Load values shown in the title and plotted by their absolute values as the orange marker.
    ''' </summary>
    Public N As Double
    Public My As Double
    Public Mz As Double

    ''' <summary>
    ''' ArrayLists whose items are cast to PointF; Curve1 is drawn when bDrawNMy is True, Curve2
    ''' otherwise.
    ''' </summary>
    Public Curve1 As New ArrayList, Curve2 As New ArrayList
    Public LanguageIsGreek As Boolean

    ''' <summary>
    ''' True selects the N-My view, False the N-Mz view; set from RadioButton1.
    ''' </summary>
    Private bDrawNMy As Boolean = True

    Public Sub Draw()
        If LanguageIsGreek = True Then
            Text = "Διάγραμμα αλληλεπίδρασης για My / Mz = " & Me.My & "kNm / " & Mz & " kNm  και Ν= " & N & " kN"
        Else
            Text = "Interaction diagram for My / Mz = " & Me.My & " / " & Mz & "  and Ν= " & N & " kN"
        End If

        Try
            ' A new bitmap of the current picture box size replaces the previous image on each
            ' call; a zero width or height makes the constructor throw, which the Catch below
            ' reports.
            Dim B As New Bitmap(PictureBox1.Width, PictureBox1.Height)
            PictureBox1.Image = B
            G = Graphics.FromImage(B)
            G.Clear(Color.White)

            If (bDrawNMy) Then
                xAxesName = "Mrdy [kNm]"
            Else
                xAxesName = "Mrdz [kNm]"
            End If

            Dim PictureBoxRange As Integer = PictureBox1.Width - 1

            ' World units per pixel, used to size the axis dots in pixels; e.g. range -800..904 on
            ' an 852 px box gives WX = 2, so 3 * WX is 6 kNm, about 3 px.
            Dim WX As Double = (xmax - xmin) / PictureBox1.Width
            Dim WY As Double = (ymax - ymin) / PictureBox1.Height

            World = New Drawing2D.Matrix
            ' Both calls use the default prepend order, so points are translated first and scaled
            ' second: (xmin, ymax) maps to (0, 0) and (xmax, ymin) to (Width-2, Height-2), and the
            ' negative y scale puts larger N higher up.
            World.Scale((PictureBox1.Width - 2) / (xmax - xmin), -(PictureBox1.Height - 2) / (ymax - ymin))
            World.Translate(-xmin, -ymax)

            Dim axis1 As New Drawing2D.GraphicsPath
            Dim axis2 As New Drawing2D.GraphicsPath
            axis1.AddLine(New PointF(xmin, 0), New PointF(xmax, 0))
            axis2.AddLine(New PointF(0, ymax), New PointF(0, ymin))


            Dim drawPen As New Pen(Color.BlueViolet, 1)

            Dim i As Double, j As Double

            ' A For loop from 0 to a negative bound with a positive step runs zero times, so the
            ' step sign follows the bound; starting every series at 0 keeps the grid aligned with
            ' the axes.
            If (xmax < 0) Then
                tgridx = -Math.Abs(tgridx)
            Else
                tgridx = Math.Abs(tgridx)
            End If

            For i = 0 To xmax Step tgridx
                Dim v As New Drawing2D.GraphicsPath
                v.AddLine(CSng(i), CSng(ymin), CSng(i), CSng(ymax))
                drawPen.Color = Color.LightGray
                v.Transform(World)
                G.DrawPath(drawPen, v)
            Next

            If (xmin < 0) Then
                tgridx = -Math.Abs(tgridx)
            Else
                tgridx = Math.Abs(tgridx)
            End If

            For i = 0 To xmin Step tgridx
                Dim v As New Drawing2D.GraphicsPath
                v.AddLine(CSng(i), CSng(ymin), CSng(i), CSng(ymax))
                drawPen.Color = Color.LightGray
                v.Transform(World)
                G.DrawPath(drawPen, v)
            Next
            If (ymax < 0) Then
                tgridy = -Math.Abs(tgridy)
            Else
                tgridy = Math.Abs(tgridy)
            End If
            For j = 0 To ymax Step tgridy
                Dim h As New Drawing2D.GraphicsPath
                h.AddLine(CSng(xmin), CSng(j), CSng(xmax), CSng(j))
                drawPen.Color = Color.LightGray
                h.Transform(World)
                G.DrawPath(drawPen, h)
            Next
            If (ymin < 0) Then
                tgridy = -Math.Abs(tgridy)
            Else
                tgridy = Math.Abs(tgridy)
            End If
            For j = 0 To ymin Step tgridy
                Dim h As New Drawing2D.GraphicsPath
                h.AddLine(CSng(xmin), CSng(j), CSng(xmax), CSng(j))
                drawPen.Color = Color.LightGray
                h.Transform(World)
                G.DrawPath(drawPen, h)
            Next

            ' Segments join each point to the next one, with ik the 1-based index of the current
            ' point; for 4 points the segments are 0-1, 1-2 and 2-3, and the last point opens
            ' none. Only the segment's starting point is checked, and a point that fails drops the
            ' segment that starts at it.
            If (bDrawNMy) Then
                Dim polyline As New Drawing2D.GraphicsPath
                Dim ik As Integer = 1
                Dim tempPointF As PointF
                For Each tempPointF In Curve1
                    If IsNumeric(tempPointF.X) And IsNumeric(tempPointF.Y) And Not Double.IsInfinity(tempPointF.X) And Not Double.IsInfinity(tempPointF.Y) And Not Double.IsNaN(tempPointF.X) And Not Double.IsNaN(tempPointF.Y) Then
                        If ik < Curve1.Count() Then
                            polyline.AddLine(CType(Curve1(ik - 1), PointF), CType(Curve1(ik), PointF))
                        End If
                    End If
                    ik = ik + 1
                Next
                ' The curve is drawn after the grid so its 2 px blue line lies on top of it.
                drawPen.Color = Color.Blue
                drawPen.Width = 2
                polyline.Transform(World)
                G.DrawPath(drawPen, polyline)
            Else
                Dim polyline As New Drawing2D.GraphicsPath
                Dim ik As Integer = 1
                Dim tempPointF As PointF
                For Each tempPointF In Curve2
                    If IsNumeric(tempPointF.X) And IsNumeric(tempPointF.Y) And Not Double.IsInfinity(tempPointF.X) And Not Double.IsInfinity(tempPointF.Y) And Not Double.IsNaN(tempPointF.X) And Not Double.IsNaN(tempPointF.Y) Then
                        If ik < Curve2.Count Then
                            polyline.AddLine(CType(Curve2(ik - 1), PointF), CType(Curve2(ik), PointF))
                        End If
                    End If
                    ik = ik + 1
                Next
                drawPen.Color = Color.Blue
                drawPen.Width = 2
                polyline.Transform(World)
                G.DrawPath(drawPen, polyline)
            End If


            If (xmax < 0) Then
                taxespointsx = -Math.Abs(taxespointsx)
            Else
                taxespointsx = Math.Abs(taxespointsx)
            End If

            ' Each dot is a full-circle arc built in world units 6 * WX by 6 * WY, so after the
            ' World transform it is about 6 px across at any zoom.
            For i = 0 To xmax Step taxespointsx
                Dim p1 As New Drawing2D.GraphicsPath
                p1.AddArc(New RectangleF(i - 3 * WX, -3 * WY, 6 * WX, 6 * WY), 0, 360)
                p1.Transform(World)
                G.FillPath(Brushes.DarkRed, p1)
            Next
            If (xmin < 0) Then
                taxespointsx = -Math.Abs(taxespointsx)
            Else
                taxespointsx = Math.Abs(taxespointsx)
            End If

            For i = 0 To xmin Step taxespointsx
                Dim p1 As New Drawing2D.GraphicsPath
                p1.AddArc(New RectangleF(i - 3 * WX, -3 * WY, 6 * WX, 6 * WY), 0, 360)
                p1.Transform(World)
                G.FillPath(Brushes.DarkRed, p1)
            Next
            If (ymax < 0) Then
                taxespointsy = -Math.Abs(taxespointsy)
            Else
                taxespointsy = Math.Abs(taxespointsy)
            End If
            ' Same dots along the y axis, centred at x = 0.
            For j = 0 To ymax Step taxespointsy
                Dim p1 As New Drawing2D.GraphicsPath
                p1.AddArc(New RectangleF(-3 * WX, j - 3 * WY, 6 * WX, 6 * WY), 0, 360)
                p1.Transform(World)
                G.FillPath(Brushes.DarkRed, p1)
            Next
            If (ymin < 0) Then
                taxespointsy = -Math.Abs(taxespointsy)
            Else
                taxespointsy = Math.Abs(taxespointsy)
            End If
            For j = 0 To ymin Step taxespointsy
                Dim p1 As New Drawing2D.GraphicsPath
                p1.AddArc(New RectangleF(-3 * WX, j - 3 * WY, 6 * WX, 6 * WY), 0, 360)
                p1.Transform(World)
                G.FillPath(Brushes.DarkRed, p1)
            Next
            ' The axes are drawn after the grid, curve and dots so the red lines stay visible.
            axis1.Transform(World)
            drawPen.Color = Color.Red
            G.DrawPath(drawPen, axis1)

            axis2.Transform(World)
            drawPen.Color = Color.Red

            G.DrawPath(drawPen, axis2)
            ' The x name is placed so its right edge ends 1.2 label widths left of xmax, 40 px
            ' above the axis; World has no rotation, so ToDevice(i, 0).Y is the axis row whatever
            ' value i was left with.
            G.DrawString(xAxesName, New Font("Arial", 15), Brushes.Red, New PointF((ToDevice(xmax, 0)).X - 1.2F * G.MeasureString(xAxesName, New Font("Arial", 15)).Width, (ToDevice(i, 0)).Y - 40))
            ' The y name sits 12 px right of the top of the y axis and 1.2 text heights below it.
            G.DrawString(yAxesName, New Font("Arial", 15), Brushes.Red, New PointF((ToDevice(0, ymax)).X + 12, (ToDevice(0, ymax)).Y + 1.2F * G.MeasureString(yAxesName, New Font("Arial", 15)).Height))

            If (xmax < 0) Then
                tnumberpointsx = -Math.Abs(tnumberpointsx)
            Else
                tnumberpointsx = Math.Abs(tnumberpointsx)
            End If
            ' Each x label is centred under its tick and 10 px below the axis; the Double is
            ' turned into text implicitly.
            For i = 0 To xmax Step tnumberpointsx
                G.DrawString(i, New Font("Arial", 10), Brushes.DarkGreen, New PointF((ToDevice(i, 0)).X - 0.5F * G.MeasureString(i, New Font("Arial", 10)).Width, (ToDevice(i, 0)).Y + 10))
            Next
            If (xmin < 0) Then
                tnumberpointsx = -Math.Abs(tnumberpointsx)
            Else
                tnumberpointsx = Math.Abs(tnumberpointsx)
            End If

            ' Starts at one step from 0 instead of 0, so "0" is written only once; with xmin =
            ' -800 and step -50 it writes -50 through -800.
            For i = tnumberpointsx To xmin Step tnumberpointsx
                G.DrawString(i, New Font("Arial", 10), Brushes.DarkGreen, New PointF((ToDevice(i, 0)).X - 0.5F * G.MeasureString(i, New Font("Arial", 10)).Width, (ToDevice(i, 0)).Y + 10))
            Next
            If (ymax < 0) Then
                tnumberpointsy = -Math.Abs(tnumberpointsy)
            Else
                tnumberpointsy = Math.Abs(tnumberpointsy)
            End If
            ' y labels are right-aligned against the y axis and centred on their tick; 0 is
            ' skipped because the x loop already wrote it.
            For j = tnumberpointsy To ymax Step tnumberpointsy
                G.DrawString(j, New Font("Arial", 10), Brushes.DarkGreen, New PointF((ToDevice(0, j)).X - G.MeasureString(j, New Font("Arial", 10)).Width, (ToDevice(0, j)).Y - G.MeasureString(j, New Font("Arial", 10)).Height / 2))
            Next
            If (ymin < 0) Then
                tnumberpointsy = -Math.Abs(tnumberpointsy)
            Else
                tnumberpointsy = Math.Abs(tnumberpointsy)
            End If
            For j = tnumberpointsy To ymin Step tnumberpointsy
                G.DrawString(j, New Font("Arial", 10), Brushes.DarkGreen, New PointF((ToDevice(0, j)).X - G.MeasureString(j, New Font("Arial", 10)).Width, (ToDevice(0, j)).Y - G.MeasureString(j, New Font("Arial", 10)).Height / 2))
            Next

            ' A 10 px disc centred on (|My|, |N|), with its coordinates written starting at the
            ' disc's centre.
            If (bDrawNMy) Then
                G.FillEllipse(Brushes.DarkOrange, (ToDevice(Math.Abs(Me.My), Math.Abs(N))).X - 5, (ToDevice(Math.Abs(Me.My), Math.Abs(N))).Y - 5, 10, 10)
                G.DrawString("(" & Math.Abs(Me.My) & ";" & Math.Abs(N) & ")", New Font("Arial", 12), Brushes.DarkOrange, (ToDevice(Math.Abs(Me.My), Math.Abs(N))).X, (ToDevice(Math.Abs(Me.My), Math.Abs(N))).Y)

            Else
                G.FillEllipse(Brushes.DarkOrange, (ToDevice(Math.Abs(Mz), Math.Abs(N))).X - 5, (ToDevice(Math.Abs(Mz), Math.Abs(N))).Y - 5, 10, 10)
                G.DrawString("(" & Math.Abs(Mz) & ";" & Math.Abs(N) & ")", New Font("Arial", 12), Brushes.DarkOrange, (ToDevice(Math.Abs(Mz), Math.Abs(N))).X, (ToDevice(Math.Abs(Mz), Math.Abs(N))).Y)
            End If
        Catch ex As Exception
            ' Any exception stops drawing where it happened, leaving the partial image, and is
            ' shown in a message box with a beep.
            MessageBox.Show(ex.Message, "Error!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Beep()
        End Try

    End Sub

    ''' <summary>World (kNm, kN) to pixel through the World transform.</summary>
    Public Function ToDevice(ByVal x As Double, ByVal y As Double) As PointF
        ' TransformPoints works on an array, so the single point is wrapped in a one-element
        ' array.
        Dim p() As PointF = {New PointF(x, y)}
        World.TransformPoints(p)
        Return p(0)
    End Function

    ''' <summary>
    ''' Each paint redraws the whole bitmap; MyBase.OnPaint is not called, so handlers of the form's
    ''' Paint event do not run.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Draw()
    End Sub
    <System.Runtime.InteropServices.DllImport("gdi32.dll")> _
    Public Shared Function BitBlt( _
        ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
        ByVal nYDest As Integer, ByVal nWidth As Integer, _
        ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
        ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
        ByVal dwRop As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Copies the on-screen pixels of PictureBox1 into a bitmap with BitBlt (SRCCOPY) and saves it
    ''' as a BMP file; each GetHdc is paired with ReleaseHdc before the bitmap is saved.
    ''' </summary>
    Private Sub CaptureForm()
        Dim srcHdc, destHdc As IntPtr
        Dim srcGraphics, destGraphics As Graphics
        Dim B As Bitmap

        srcGraphics = PictureBox1.CreateGraphics
        B = New Bitmap(PictureBox1.Size.Width, PictureBox1.Size.Height, srcGraphics)
        destGraphics = Graphics.FromImage(B)
        srcHdc = srcGraphics.GetHdc
        destHdc = destGraphics.GetHdc

        BitBlt(destHdc, 0, 0, PictureBox1.ClientRectangle.Width, _
                PictureBox1.ClientRectangle.Height, srcHdc, _
                0, 0, &HCC0020)

        srcGraphics.ReleaseHdc(srcHdc)
        destGraphics.ReleaseHdc(destHdc)

        B.Save("c:\testing.bmp", Imaging.ImageFormat.Bmp)
    End Sub

    ''' <summary>
    ''' RestoreWindows then MaximizeGraph leaves the maximized layout. Setting SelectedIndex to 0
    ''' raises SelectedIndexChanged, which loads the first curve, so LoadCases must be set and
    ''' non-empty, hold UILibrary.LoadCase_biaxial items, and PointsToPlot must be set before the
    ''' form loads.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RestoreWindows()
        MaximizeGraph()
        For Each oLC As UILibrary.LoadCase_biaxial In LoadCases
            ComboBox1.Items.Add(oLC.ID)
        Next
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Widens the x range by scalestepx on each side, e.g. -800..904 becomes -850..954.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        xmax = xmax + scalestepx
        xmin = xmin - scalestepx
        Draw()
    End Sub

    ''' <summary>
    ''' Shrinks only if the new xmax stays above the new xmin, keeping the scale divisor in Draw
    ''' positive.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If xmax - scalestepx > xmin + scalestepx Then
            xmax = xmax - scalestepx
            xmin = xmin + scalestepx
            Draw()
        End If
    End Sub

    ''' <summary>
    ''' Widens the y range by scalestepy on each side.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ymax = ymax + scalestepy
        ymin = ymin - scalestepy
        Draw()
    End Sub

    ''' <summary>
    ''' Same guard as the x shrink, applied to y.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ymax - scalestepy > ymin + scalestepy Then
            ymax = ymax - scalestepy
            ymin = ymin + scalestepy
            Draw()
        End If
    End Sub

    ''' <summary>
    ''' Moves the y window down by zoomstep, so the plot shifts up on screen.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ymax = ymax - zoomstep
        ymin = ymin - zoomstep
        Draw()
    End Sub

    ''' <summary>
    ''' Moves the y window up by zoomstep.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ymax = ymax + zoomstep
        ymin = ymin + zoomstep
        Draw()
    End Sub

    ''' <summary>
    ''' Moves the x window left by zoomstep.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        xmax = xmax - zoomstep
        xmin = xmin - zoomstep
        Draw()
    End Sub

    ''' <summary>
    ''' Moves the x window right by zoomstep.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        xmax = xmax + zoomstep
        xmin = xmin + zoomstep
        Draw()
    End Sub

    ''' <summary>
    ''' Zooms in on both axes, and only when both ranges would stay positive.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If xmax - zoomstep > xmin + zoomstep And ymax - zoomstep > ymin + zoomstep Then
            xmax = xmax - zoomstep
            xmin = xmin + zoomstep
            ymax = ymax - zoomstep
            ymin = ymin + zoomstep
            Draw()
        End If
    End Sub

    ''' <summary>
    ''' Zooms out on both axes by zoomstep on each side.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        xmax = xmax + zoomstep
        xmin = xmin - zoomstep
        ymax = ymax + zoomstep
        ymin = ymin - zoomstep
        Draw()
    End Sub

    ''' <summary>
    ''' The picture box takes the form's full outer size, and the two group boxes are placed at its
    ''' lower left and lower right corners, 40 px above its bottom edge.
    ''' </summary>
    Private Sub MaximizeGraph()
        bMaximized = True
        PictureBox1.Location = New Point(0, 0)
        PictureBox1.Size = New Size(Width, Height)
        GroupBox1.Location = New Point(PictureBox1.Location.X + 5, PictureBox1.Location.Y + PictureBox1.Height - GroupBox1.Height - 40)
        GroupBox2.Location = New Point(PictureBox1.Location.X + PictureBox1.Width - GroupBox2.Width - 20, PictureBox1.Location.Y + PictureBox1.Height - GroupBox2.Height - 40)
        Draw()
    End Sub
    ''' <summary>
    ''' The picture box leaves room for GroupBox1 on the right and takes 90 percent of the form
    ''' height, e.g. 540 px for a 600 px form.
    ''' </summary>
    Private Sub RestoreWindows()
        bMaximized = False
        PictureBox1.Location = New Point(15, 5)
        PictureBox1.Width = Width - GroupBox1.Width - 45
        PictureBox1.Height = CType(0.9D * Height, Int32)
        ' The one-integer Point constructor puts the low 16 bits in X and the high 16 bits in Y,
        ' so a positive value below 32768 gives Y = 0.
        GroupBox1.Location = New Point(PictureBox1.Location.X + PictureBox1.Width + 15)
        GroupBox2.Location = New Point(PictureBox1.Location.X + PictureBox1.Width - GroupBox2.Width - 5, PictureBox1.Location.Y + PictureBox1.Height - GroupBox2.Height - 5)
        Draw()
    End Sub

    ''' <summary>
    ''' Every resize switches back to the maximized layout and redraws.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        MaximizeGraph()
    End Sub

    ''' <summary>
    ''' Both radio handlers read RadioButton1, so either event gives the same state; xmax keeps its
    ''' value from the last combo selection, since only that handler chooses between maxMy and
    ''' maxMz.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        bDrawNMy = RadioButton1.Checked
        Draw()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        bDrawNMy = RadioButton1.Checked
        Draw()
    End Sub

    ''' <summary>
    ''' The combo index is used directly on PointsToPlot, so its items must be in the same order as
    ''' LoadCases. The bounds get a 50-unit margin above the largest moment and force.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim index As Integer = ComboBox1.SelectedIndex
        Curve1 = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).points1
        Curve2 = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).points2
        If (bDrawNMy) Then
            xmax = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).maxMy + 50
        Else
            xmax = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).maxMz + 50
        End If

        ymax = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).maxN + 50
        Me.My = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).My
        Mz = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).Mz
        N = CType(PointsToPlot.Item(index), EvlaVo.InteractionDiagramValues).N

        ' If one moment is under 1 percent of the other, xmax becomes 1000; e.g. My = 2 and Mz =
        ' 400 gives 0.005. With Mz = 0 the Double division gives infinity, but Mz / My = 0 meets
        ' the second test; if both are 0, both results are NaN, both tests are False and xmax
        ' stays as set.
        If (Math.Abs(Me.My / Mz) < 0.01) Then
            xmax = 1000
        End If
        If (Math.Abs(Mz / Me.My) < 0.01) Then
            xmax = 1000
        End If

        Draw()

    End Sub

    ''' <summary>
    ''' One EvlaVo.InteractionDiagramValues per load case, indexed by the combo box position.
    ''' </summary>
    Public PointsToPlot As ArrayList
End Class
