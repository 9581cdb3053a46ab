' Draws a bolt side view into a DXF export, rotates points a quarter turn about a centre, checks
' the end-plate splice input and lists the problems it finds, lays out the form's controls, and
' opens or closes the error panel. GetInputErrors reads the shared Connection.Data, refills
' InputErrors1.Lines and then, based on the ShowErrors flag, calls ShowInputErrors or
' HideInputErrors only when the panel's state has to change. Those two routines set ShowErrors and
' errorPanelWidth and start Timer1. LanguageIsGreek picks the language of every message and tab
' caption.
Imports System.Math
Imports DXF
Imports EvlaVo
Imports System.Data.OleDb
Imports System.Threading
Imports TaoFramework
Imports System
Imports Crownwood.Magic.Menus
Imports Crownwood.DotNetMagic.Common
Imports UILibrary
Imports System.CodeDom
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Draws a washer, a nut and a 25-unit shank stub as three colour-74 rectangles, stacked
    ''' leftward from x and centred on y. For example, d_bolt=20, t_rodela=4 and t_nut=16 at (0,0)
    ''' give a washer from x 0 to −4 with y ±18.5, a nut from −4 to −20 with y ±14, and a shank from
    ''' −20 to −45 with y ±10. One DXFData object is reused, so Clear must run before each rectangle
    ''' to drop the previous corners.
    ''' </summary>
    Private Sub Bolt4(ByRef vDxf As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)

        Dim boltviewlayer As New DXF.DXFData

        boltviewlayer.Clear()
        boltviewlayer.color = 74
        boltviewlayer.point.X = x
        boltviewlayer.point.Y = y - (d_bolt + 17) / 2
        boltviewlayer.point1.X = x - t_rodela
        boltviewlayer.point1.Y = y + (d_bolt + 17) / 2
        vDxf.AddRectangle(boltviewlayer)

        boltviewlayer.Clear()
        boltviewlayer.color = 74
        boltviewlayer.point.X = x - t_rodela
        boltviewlayer.point.Y = y - (d_bolt + 8) / 2
        boltviewlayer.point1.X = x - t_rodela - t_nut
        boltviewlayer.point1.Y = y + (d_bolt + 8) / 2
        vDxf.AddRectangle(boltviewlayer)

        boltviewlayer.Clear()
        boltviewlayer.color = 74
        boltviewlayer.point.X = x - t_rodela - t_nut
        boltviewlayer.point.Y = y - d_bolt / 2
        boltviewlayer.point1.X = x - t_rodela - t_nut - 25
        boltviewlayer.point1.Y = y + d_bolt / 2
        vDxf.AddRectangle(boltviewlayer)

    End Sub


    ''' <summary>
    ''' Rotates (xp, yp) 90° counter-clockwise about (xc, yc) and returns the new x. For example,
    ''' (3,1) about (1,1) becomes (1,3). Transform_y does the same work and returns the y, so both
    ''' must be called with the same arguments to get one rotated point.
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        'κάνουμε μεταφορά τις συντεταγμένες
        Dim Rx, Ry, Rxnew, Rynew As Double

        Rx = xp - xc
        Ry = yp - yc
        'κάνουμε περιστροφή 
        Rxnew = -Ry
        Rynew = Rx
        'κάνουμε αντίστροφη μεταφορά
        Rxnew = Rxnew + xc
        Rynew = Rynew + yc

        Return Rxnew

    End Function

    ''' <summary>
    ''' The y counterpart of Transform_x: it returns yc + (xp − xc), so (3,1) about (1,1) gives 3.
    ''' </summary>
    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        'κάνουμε μεταφορά τις συντεταγμένες
        Dim Rx, Ry, Rxnew, Rynew As Double

        Rx = xp - xc
        Ry = yp - yc
        'κάνουμε περιστροφή  
        Rxnew = -Ry
        Rynew = Rx
        'κάνουμε αντίστροφη μεταφορά
        Rxnew = Rxnew + xc
        Rynew = Rynew + yc


        Return Rynew

    End Function

    ''' <summary>
    ''' Rebuilds the input error list from the current data on every call and then syncs the error
    ''' panel with it. Each check appends one localized message, and a check that passes adds
    ''' nothing.
    ''' </summary>
    Private Sub GetInputErrors()
        Dim e2up, e2tonosbelow, e2below, e2tonosup, e2beside, e2tonosbeside As Double
        Dim e1min, e1max, emin, emax, smax, smin, Hmin, Hmax, Bmax, Bmin As Double
        Dim err As String
        Dim front, rear, bolts_because_of_pbeta As String
        Dim data As EndPlateBeamSplicesData
        Dim x1, x2 As Double
        data = Connection.Data
        ' A fresh ArrayList replaces any list from an earlier call, so messages never pile up
        ' across calls.
        Me.InputErrors1.Lines = New ArrayList
        Me.InputErrors1.Lines.Clear()

        ' A bolt group counts as present only when it has at least one row and at least one
        ' column. These flags are stored back on the shared data, and the column-pitch checks
        ' below depend on them.
        data.BoltsUp = (data.EndPlate.RowsUp > 0 And data.EndPlate.ColumnsUp > 0)
        data.BoltsBeside = (data.EndPlate.RowsBeside > 0 And data.EndPlate.ColumnsBeside > 0)
        data.BoltsBelow = (data.EndPlate.RowsBelow > 0 And data.EndPlate.ColumnsBelow > 0)

        If LanguageIsGreek = True Then
            front = "[e2]"
        Else
            front = "[e2]"
        End If
        If LanguageIsGreek = True Then
            rear = "[e2']"
        Else
            rear = "[e2']"
        End If


        Dim h, tf As Double
        ' Divides the depth and the flange thickness by the cosine of the beam slope to get their
        ' extent on the plate. At 60° the cosine is 0.5, so both double.
        h = data.Beam.h / Cos((PI * data.degrees / 180))
        tf = data.Beam.tf / Cos((PI * data.degrees / 180))

        ' x1 is the edge distance to the topmost bolt row. It uses the first group that has rows,
        ' in the order up, beside, below, adding plate overhang, flange or full depth as needed to
        ' measure from the plate's top edge.
        If data.EndPlate.RowsUp >= 1 Then
            x1 = data.EndPlate.e2up
        ElseIf data.EndPlate.RowsBeside >= 1 Then
            x1 = data.EndPlate.h_over + tf + data.EndPlate.e2beside
        Else
            x1 = data.EndPlate.h_over + h + data.EndPlate.e2below
        End If
        err = GeneralMethods.Check_e1(x1, data.EndPlate.thickness, data.Bolts.d0, LanguageIsGreek)
        If Not err Is Nothing Then
            InputErrors1.Lines.Add(err + front)
        End If

        ' x2 is the matching distance from the plate's bottom edge. height − h_over − h is the
        ' plate length left below the beam.
        If data.EndPlate.RowsBelow >= 1 Then
            x2 = data.EndPlate.e2tonosbelow
        ElseIf data.EndPlate.RowsBeside >= 1 Then
            x2 = data.EndPlate.height - data.EndPlate.h_over - h + tf + data.EndPlate.e2tonosbeside
        Else
            x2 = data.EndPlate.height - data.EndPlate.h_over - h + h + data.EndPlate.e2tonosup
        End If
        err = GeneralMethods.Check_e1(x2, data.EndPlate.thickness, data.Bolts.d0, LanguageIsGreek)
        If Not err Is Nothing Then
            InputErrors1.Lines.Add(err + rear)
        End If


        Dim p As Double
        ' The pitch is fetched twice: with True for the lower-bound check against 2.2·d0 and with
        ' False for the upper-bound check. With d0 = 22 the minimum is 48.4.
        p = GeneralMethods.GetBoltDistanceOnEndplate_p(data.EndPlate.RowsUp, _
                                                   data.EndPlate.RowsBeside, _
                                                   data.EndPlate.RowsBelow, data.EndPlate.height, data.Beam, data.EndPlate, True)
        Hmin = 2.2 * data.Bolts.d0
        If p < Hmin Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή [δεξιά], ελάχιστη = " & Math.Round(Hmin, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds lower bound [right], minimum = " & Math.Round(Hmin, 1))
            End If
        End If


        ' The upper bound is 14 times the plate thickness, capped at 200. A thickness of 12 gives
        ' 168, while a thickness of 20 gives 280, which is cut to 200.
        Hmax = 14 * data.EndPlate.thickness
        If Hmax > 200 Then
            Hmax = 200
        End If
        p = GeneralMethods.GetBoltDistanceOnEndplate_p(data.EndPlate.RowsUp, _
                                                       data.EndPlate.RowsBeside, _
                                                       data.EndPlate.RowsBelow, data.EndPlate.height, data.Beam, data.EndPlate, False)
        If p > Hmax Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη [δεξιά], μέγιστη = " & Math.Round(Hmax, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds upper bound [right], maximum = " & Math.Round(Hmax, 1))
            End If
        End If

        ' The limits across the force direction are 2.4·d0 and the same capped 14t maximum.
        Bmin = 2.4 * data.Bolts.d0
        Bmax = 14 * data.EndPlate.thickness
        If Bmax > 200 Then
            Bmax = 200
        End If
        Dim e3, e4 As Double
        If data.EndPlate.ColumnsUp > 1 Then
            ' The pitch is the width left after the two edge distances e1, shared among the gaps
            ' between columns. A width of 200, e1 of 50 and 2 columns give 100.
            e3 = (data.EndPlate.width - 2 * data.EndPlate.e1)
            e3 = e3 / (data.EndPlate.ColumnsUp - 1)
        End If
        ' Each group's pitch is found and checked only when that group has bolts in more than
        ' one column.
        If data.EndPlate.ColumnsBelow > 1 Then
            e4 = (data.EndPlate.width - 2 * data.EndPlate.e1)
            e4 = e4 / (data.EndPlate.ColumnsBelow - 1)
        End If
        If data.BoltsUp And data.EndPlate.ColumnsUp > 1 Then
        If e3 > Bmax Then
            If LanguageIsGreek = True Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [άνω δοκού], μέγιστη = " & Math.Round(Bmax, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [above beam], maximum = " & Math.Round(Bmax, 1))
            End If
        End If


        If e3 < Bmin Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [άνω δοκού], ελάχιστη = " & Math.Round(Bmin, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [above beam], minimum = " & Math.Round(Bmin, 1))
            End If
        End If
        End If
        If data.BoltsBelow And data.EndPlate.ColumnsBelow > 1 Then
        If e4 > Bmax Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [κάτω δοκού], μέγιστη = " & Math.Round(Bmax, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [below beam], maximum = " & Math.Round(Bmax, 1))
            End If
        End If
        If e4 < Bmin Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [κάτω δοκού], ελάχιστη = " & Math.Round(Bmin, 1))
            Else
                InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [below beam], minimum = " & Math.Round(Bmin, 1))
            End If
        End If
        End If


        Dim afl_max As Double
        Dim afl_min As Double
        ' Check_weld returns Nothing when the throat is acceptable for this plate thickness.
        ' Otherwise the returned text is tagged with the weld location so that the flange and web
        ' messages can be told apart.
        err = GeneralMethods.Check_weld(data.afl, data.EndPlate.thickness, LanguageIsGreek)
        If Not err Is Nothing Then
            If LanguageIsGreek = True Then
                Me.InputErrors1.Lines.Add(err + "[πέλματος]")
            Else
                Me.InputErrors1.Lines.Add(err + "[flange]")
            End If
        End If

        err = GeneralMethods.Check_weld(data.aw, data.EndPlate.thickness, LanguageIsGreek)
        If Not err Is Nothing Then
            If LanguageIsGreek = True Then
                Me.InputErrors1.Lines.Add(err + "[κορμού]")
            Else
                Me.InputErrors1.Lines.Add(err + "[web]")
            End If
        End If


        ' Haunch checks run only when a haunch is used. Sizes are rounded to one decimal before
        ' comparing, so differences below 0.05 do not raise an error.
        If data.UseOfHaunch Then

            If data.Beam.SteelQuality <> data.Haunch.SteelQuality Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Το υλικό του υποστηρίγματος είναι διαφορετικό της δοκού")
                Else
                    InputErrors1.Lines.Add("Beam steel quality differs from haunch steel quality")
                End If
            End If


            If Math.Round(data.Haunch.tw, 1) < Math.Round(data.Beam.tw, 1) Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Πάχος κορμού υποστηρίγματος μικρότερο πάχους κορμού δοκού")
                Else
                    InputErrors1.Lines.Add("Haunch web thickness smaller than beam web thickness")
                End If
            End If

            If Math.Round(data.Haunch.tf, 1) < Math.Round(data.Beam.tf, 1) Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Πάχος πέλματος υποστηρίγματος μικρότερο πάχους πέλματος δοκού")
                Else
                    InputErrors1.Lines.Add("Haunch flange thickness smaller than beam flange thickness")
                End If
            End If

            If Math.Round(data.Haunch.b, 1) < Math.Round(data.Beam.b, 1) Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Πλάτος υποστηρίγματος μικρότερο πλάτους δοκού")
                Else
                    InputErrors1.Lines.Add("Haunch width smaller than beam width")
                End If
            End If

            If data.Theta > 45 Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού > 45 μοίρες")
                Else
                    InputErrors1.Lines.Add("Angle between haunch and beam flanges > 45 degrees")
                End If
            End If
        End If


        If data.Stiffener_beam Then
            If data.tst_beam < data.Beam.tw Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Πάχος νεύρωσης δοκού μικρότερο πάχους κορμού δοκού")
                Else
                    InputErrors1.Lines.Add("Beam stiffener thickness less than beam web thickness")
                End If
            End If
        End If


        ' Only the local reference is cleared, and Connection.Data itself is untouched.
        data = Nothing

        ' The panel is toggled only on a change. Errors with a closed panel open it, and no errors
        ' with an open panel close it, so repeated calls do not restart Timer1.
        If InputErrors1.Lines.Count > 0 Then
            If ShowErrors = False Then
                ShowInputErrors()
            End If
        Else
            If Me.ShowErrors = True Then
                HideInputErrors()
            End If
        End If


        ' Runs after the show/hide decision so the control displays the list just built.
        InputErrors1.LoadValues()


    End Sub


    ''' <summary>
    ''' Sizes and places the drawing form and the top row of controls from the current
    ''' split-container sizes. DrawForm is positioned from the form's own Location plus the heights
    ''' of the grid, menu and toolbar, so it has to be recomputed whenever the form moves or
    ''' resizes.
    ''' </summary>
    Private Sub SetGroupBoxesPosition()
        Dim w As Integer
        With Me.DrawForm
            .Size = New Size(Me.SplitContainer1.Panel2.Width - 30, _
                                                    Me.SplitContainer1.Panel2.Height - LoadCasesGrid1.Height - 20)
            .Location = New System.Drawing.Point(Me.Location.X + Me.SplitContainer1.Panel1.Width + 20, _
                                                                                 Me.Location.Y + Me.LoadCasesGrid1.Location.Y + Me.LoadCasesGrid1.Height + Me.MainMenu1.Height + Me.toolbar1.Height + 39)
        End With
        ' Splits the spare width into thirds, used as the left margin and the gap between
        ' LoadCasesGrid1 and GroupBox2. A Panel2 width of 900 with a 400 grid and a 200 group box
        ' gives 100. The spacing never goes below 5, even when the panel is too narrow.
        w = CInt((SplitContainer1.Panel2.Width - LoadCasesGrid1.Width - GroupBox2.Width) / 3)
        If w < 5 Then
            w = 5
        End If
        LoadCasesGrid1.Location = New Point(w, GroupBox1.Location.Y)
        GroupBox2.Location = New Point(LoadCasesGrid1.Location.X + LoadCasesGrid1.Width + w, _
                                                               LoadCasesGrid1.Location.Y)
        ' TabControl2 is right-aligned against the form width minus Panel1 and lines up vertically
        ' with GroupBox2.
        TabControl2.Location = New Point(Me.Width - SplitContainer1.Panel1.Width - TabControl2.Width, GroupBox2.Location.Y)
        ' GroupBox4 fills TabPage1 below GroupBox3, keeping a 20-unit margin.
        GroupBox4.Height = Me.TabPage1.ClientSize.Height - GroupBox3.Height - 20
    End Sub

    ''' <summary>
    ''' Marks the panel closed, starts Timer1 and restores the localized tab caption. BringToFront
    ''' keeps the tab control above the neighbouring controls.
    ''' </summary>
    Private Sub HideInputErrors()
        ShowErrors = False
        ' Hiding starts Timer1 with errorPanelWidth at 340, while ShowInputErrors starts it at 0.
        errorPanelWidth = 340
        Timer1.Start()
        If LanguageIsGreek Then
            Me.TabControl2.TabPages(0).Text = "Σφάλματα"
        Else
            Me.TabControl2.TabPages(0).Text = "Input errors"
        End If
        TabControl2.BringToFront()
    End Sub

    ''' <summary>
    ''' Marks the panel open with errorPanelWidth at 0 and starts Timer1. The first tab's caption
    ''' becomes "X" while the panel is open, and HideInputErrors puts back the localized caption.
    ''' </summary>
    Private Sub ShowInputErrors()
        ShowErrors = True
        errorPanelWidth = 0
        Timer1.Start()
        Me.TabControl2.TabPages(0).Text = "X"
        TabControl2.BringToFront()
    End Sub

End Class
