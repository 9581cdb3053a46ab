' Checks the current bracing connection data for input errors, lays out the form's panels, and
' opens or closes the error tab. GetInputErrors reads Connection.Data and fills InputErrors1.Lines
' with bolt spacing and weld messages, in Greek or English. It then calls ShowInputErrors or
' HideInputErrors, which set ShowErrors and errorPanelWidth and start Timer1.
' SetGroupBoxesPosition sizes and places DrawForm, the load case grid, GroupBox2 and TabControl2
' from the split container's panels. Transform_x and Transform_y turn a point a quarter turn about
' a centre.
Imports EvlaVo
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Tao.OpenGl

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Connection As EvlaVo.BracingConnection
    ''' <summary>
    ''' Chooses Greek or English for each message and tab caption built here.
    ''' </summary>
    Dim LanguageIsGreek As Boolean
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGridN
    ''' <summary>
    ''' Start value for the panel width, set to 0 or 340 just before Timer1 starts.
    ''' </summary>
    Dim errorPanelWidth As Int32
    ''' <summary>
    ''' True while the error tab is open, so GetInputErrors toggles the tab only when the state
    ''' changes.
    ''' </summary>
    Dim ShowErrors As Boolean
    Dim DrawForm As TaoForm


    ''' <summary>
    ''' Gives x' = xc - (yp - yc). For point (3, 1) about centre (1, 1), x' = 1.
    ''' </summary>
    Private Function Transform_x(ByVal xp#, ByVal yp#, ByVal xc#, ByVal yc#) As Double
        Dim b As Double = yp - yc
        b = -b
        Return b + xc
    End Function


    ''' <summary>
    ''' Pairs with Transform_x as y' = yc + (xp - xc). For point (3, 1) about (1, 1), y' = 3, so the
    ''' point moves to (1, 3).
    ''' </summary>
    Private Function Transform_y(ByVal xp#, ByVal yp#, ByVal xc#, ByVal yc#) As Double
        Return xp - xc + yc
    End Function


    Private Sub GetInputErrors()
        Dim IE As EvlaVo.BracingData
        Dim s As String
        Dim BoltOnPlateErrors As New ArrayList
        Dim tw As Double
        Dim tp As Double
        Dim dv As Double
        Dim dh As Double

        Dim t As Double

        IE = Me.Connection.Data

        ' A new list is made on each call, so messages from earlier input never persist.
        Me.InputErrors1.Lines = New ArrayList
        Me.InputErrors1.Lines.Clear()

        BoltOnPlateErrors = New ArrayList

        dv = 0
        dh = 0
        ' Pitch is the plate size less both edge distances, spread over the gaps between bolt
        ' lines. Width 300, e1 and e1tonos of 50 each, and 3 columns give dh = 100. A single
        ' column or row leaves the pitch at 0.
        If IE.Plate.Columns > 1 Then
            dh = (IE.Plate.width - IE.Plate.e1 - IE.Plate.e1tonos) / (IE.Plate.Columns - 1)
        End If
        If IE.Plate.Rows > 1 Then
            dv = (IE.Plate.height - IE.Plate.e2 - IE.Plate.e2tonos) / (IE.Plate.Rows - 1)
        End If
        ' The last two comparisons pass whether each pitch was computed, matching the 0 left above
        ' for a single line.
        BoltOnPlateErrors = GeneralMethods.GetErrors_BoltsOnPlate(IE.Plate.e1, IE.Plate.e1tonos, IE.Plate.e2, IE.Plate.e2tonos, dh, dv, _
            IE.Bolts.d, IE.Bolts.d0, IE.Plate.thickness, Me.LanguageIsGreek, (IE.Plate.Columns > 1), (IE.Plate.Rows > 1), True)

        For Each s In BoltOnPlateErrors
            Me.InputErrors1.Lines.Add(s)

        Next

        ' A beam height under 1 sets tw to 1000, so Math.Min below picks IE.Thickness. If no type
        ' flag is set, tp and tw stay 0.
        If IE.Type1 Or IE.Type1b Then
            tp = IE.Column.tf
            tw = IE.Beam.tf
            If IE.Beam.h < 1 Then
                tw = 1000
            End If

        ElseIf IE.Type2 Then
            ' Type2 sets tp to 1000 in both branches, so the column weld is checked against the
            ' plate thickness alone.
            If IE.Beam.h < 1 Then
                tw = 1000
                tp = 1000
            Else
                tp = 1000
                tw = IE.Beam.tf
            End If
        End If

        'Weld errors
        If Not IE.Type3 Then
            ' Type3 skips both plate welds. Each weld is checked against the thinner of the plate
            ' and the part it joins, and the suffix names the joint.
            s = GeneralMethods.Check_weld(IE.a2, Math.Min(tw, IE.Thickness), Me.LanguageIsGreek)
            If Not s Is Nothing Then
                If Me.LanguageIsGreek Then
                    Me.InputErrors1.Lines.Add(s & "[μεταξύ κομβοελάσματος και δοκού]")
                Else
                    Me.InputErrors1.Lines.Add(s & "[between steel plate and beam]")
                End If
            End If
            s = GeneralMethods.Check_weld(IE.a, Math.Min(tp, IE.Thickness), Me.LanguageIsGreek)
            If Not s Is Nothing Then
                If Me.LanguageIsGreek Then
                    Me.InputErrors1.Lines.Add(s & "[μεταξύ κομβοελάσματος και υποστυλώματος]")
                Else
                    Me.InputErrors1.Lines.Add(s & "[between steel plate and column]")
                End If
            End If
        End If

        ' t is the thinner brace wall: t for angles and CHS, the smaller of tf and tw for channels
        ' and RHS. It stays 0 if no section flag is set.
        If IE.WeldedConnection Then
            If IE.Brace.L Or IE.Brace.L2 Then
                t = IE.Brace.t
            ElseIf IE.Brace.U Or IE.Brace.U2 Then
                t = Math.Min(IE.Brace.tf, IE.Brace.tw)
            ElseIf IE.Brace.RHS Then
                t = Math.Min(IE.Brace.tf, IE.Brace.tw)
            ElseIf IE.Brace.CHS Then
                t = IE.Brace.t
            End If
            s = GeneralMethods.Check_weld(IE.aMember, Math.Min(t, IE.Thickness), Me.LanguageIsGreek)
            If Not s Is Nothing Then
                If Me.LanguageIsGreek Then
                    Me.InputErrors1.Lines.Add(s & "[μεταξύ κομβοελάσματος και συνδέσμου]")
                Else
                    Me.InputErrors1.Lines.Add(s & "[between steel plate and brace]")
                End If
            End If
        End If

        IE = Nothing


        ' The panel is shown only when errors appear and hidden only when they clear, so Timer1 is
        ' not restarted on every call.
        If Me.InputErrors1.Lines.Count > 0 Then
            If Not Me.ShowErrors Then
                Me.ShowInputErrors()
            End If
        Else
            If Me.ShowErrors Then
                Me.HideInputErrors()
            End If
        End If

        ' Runs after Lines is complete and the panel state is set.
        Me.InputErrors1.LoadValues()

    End Sub


    Private Sub SetGroupBoxesPosition()
        Me.DrawForm.Size = New Size(Me.SplitContainer1.Panel2.Width - 30, Me.SplitContainer1.Panel2.Height - Me.LoadCasesGrid1.Height - 20)
        ' Placed in screen terms from the form's Location, offset past the grid, menu and toolbar
        ' heights.
        Me.DrawForm.Location = New Point(Me.Location.X + Me.SplitContainer1.Panel1.Width + 20, Me.Location.Y + Me.LoadCasesGrid1.Location.Y + Me.LoadCasesGrid1.Height + Me.MainMenu1.Height + Me.toolbar1.Height + 39)
        Dim GapWidth As Int32
        ' The spare width is split by three to give the gap. With Panel2 at 800, the grid at 400
        ' and GroupBox2 at 250, GapWidth = 50. GapWidth never drops below 5.
        GapWidth = CInt((Me.SplitContainer1.Panel2.Width - Me.LoadCasesGrid1.Width - Me.GroupBox2.Width) / 3)
        If GapWidth < 5 Then
            GapWidth = 5
        End If
        Me.LoadCasesGrid1.Location = New Point(GapWidth, Me.GroupBox1.Location.Y)
        Me.GroupBox2.Location = New Point(Me.LoadCasesGrid1.Location.X + Me.LoadCasesGrid1.Width + GapWidth, Me.LoadCasesGrid1.Location.Y)
        ' Puts TabControl2 flush against the right side, using the form width less Panel1 and its
        ' own width.
        Me.TabControl2.Location = New Point(Me.Width - Me.SplitContainer1.Panel1.Width - Me.TabControl2.Width, Me.GroupBox2.Location.Y)
        Me.GroupBox4.Height = Me.TabPage1.ClientSize.Height - Me.GroupBox3.Height - 20

    End Sub


    ''' <summary>
    ''' ShowErrors and errorPanelWidth are set before Timer1 starts.
    ''' </summary>
    Private Sub HideInputErrors()
        Me.ShowErrors = False
        ' Hiding and showing start errorPanelWidth from opposite ends, 340 and 0, before Timer1 runs.
        Me.errorPanelWidth = 340
        Me.Timer1.Start()

        If Me.LanguageIsGreek Then
            Me.TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Else
            Me.TabControl2.TabPages.Item(0).Text = "Input errors"
        End If

        Me.TabControl2.BringToFront()

    End Sub


    ''' <summary>
    ''' Mirrors HideInputErrors, but the caption becomes X in either language.
    ''' </summary>
    Private Sub ShowInputErrors()
        Me.ShowErrors = True
        Me.errorPanelWidth = 0
        Me.Timer1.Start()
        Me.TabControl2.TabPages.Item(0).Text = "X"
        Me.TabControl2.BringToFront()

    End Sub


End Class
