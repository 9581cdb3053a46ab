' Keeps the bracing connection data in Connection.Data in step with the form's controls, and shows
' the computed results. Change handlers from the composite input controls copy their values into
' Connection.Data, mark DataChanged, re-check input with GetInputErrors and redraw. ChangeType
' lays out the form for the connection type chosen by radio button and sets the matching type
' flag. LoadData works the other way: it fills the controls from Connection.Data, calls
' ChangeType, derives the plate height and steel strengths, lists failing load cases and ends with
' ShowOutputs. ShowOutputs writes the selected load case's results into the output boxes.
Imports UILibrary
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Rebuilds the layout for the checked radio button. All four type flags are cleared and all
    ''' type pictures hidden first, so exactly one flag and one picture set end up active. If no
    ''' radio button is checked, every flag stays False. Types 1 and 3 give the load case grid 2
    ''' columns, while 1b and 2 give it 3.
    ''' </summary>
    Private Sub ChangeType()
        Connection.Data.Type1 = False
        Connection.Data.Type1b = False
        Connection.Data.Type2 = False
        Connection.Data.Type3 = False
        PictureBox2.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = False
        PictureBox6.Visible = False
        PictureBox7.Visible = False
        PictureBox8.Visible = False
        PictureBox15.Visible = False
        PictureBox14.Visible = False
        PictureBox13.Visible = False
        PictureBox12.Visible = False

        ' s1TextBox is shown by default and hidden again by every branch except Type3, so only
        ' Type3 leaves it visible.
        s1TextBox.Visible = True

        If RadioButton1.Checked Then
            Label47.Location = New Point(Label47.Location.X, 557)
            Label48.Location = New Point(Label48.Location.X, 569)
            widthTextBox.Location = New Point(widthTextBox.Location.X, 563)

            LoadCasesGrid1.ChangeColNr(2)


            Connection.Data.Type1 = True
            PictureBox2.Visible = True
            aTextBox.Location = New Point(115, 99)
            a2TextBox.Visible = True
            a2TextBox.Location = New Point(182, 175)
            TabPage2.Enabled = True
            TabPage7.Enabled = True
            PictureBox7.Visible = True
            s1TextBox.Visible = False
            s2TextBox.Location = New Point(164, 184)
            tTextBox.Location = New Point(159, 75)
            ' The type-specific overlay picture (15, 14, 13 or 12 per branch) is shown only for
            ' bolted connections, that is, when WeldedConnection is False.
            If Connection.Data.WeldedConnection = False Then
                PictureBox15.Visible = True
            Else
                PictureBox15.Visible = False
            End If

            ' These labels and TextBox15–TextBox18 hold the second pair of weld results.
            ' ShowOutputs fills them only for Type1 and Type1b, so they are enabled only in those
            ' two branches.
            Label39.Enabled = True
            Label38.Enabled = True
            Label17.Enabled = True
            Label15.Enabled = True
            Label4.Enabled = True
            Label7.Enabled = True
            Label42.Enabled = True
            Label43.Enabled = True
            TextBox15.Enabled = True
            TextBox16.Enabled = True
            TextBox17.Enabled = True
            TextBox18.Enabled = True

        ElseIf RadioButton1b.Checked Then

            Label47.Location = New Point(Label47.Location.X, 557)
            Label48.Location = New Point(Label48.Location.X, 569)
            widthTextBox.Location = New Point(widthTextBox.Location.X, 563)

            LoadCasesGrid1.ChangeColNr(3)

            Connection.Data.Type1b = True
            PictureBox2.Visible = True
            aTextBox.Location = New Point(115, 99)
            a2TextBox.Visible = True
            a2TextBox.Location = New Point(182, 175)
            TabPage2.Enabled = True
            TabPage7.Enabled = True
            PictureBox7.Visible = True
            s1TextBox.Visible = False
            s2TextBox.Location = New Point(164, 184)
            tTextBox.Location = New Point(159, 75)
            If Connection.Data.WeldedConnection = False Then
                PictureBox14.Visible = True
            Else
                PictureBox14.Visible = False
            End If

            Label39.Enabled = True
            Label38.Enabled = True
            Label17.Enabled = True
            Label15.Enabled = True
            Label4.Enabled = True
            Label7.Enabled = True
            Label42.Enabled = True
            Label43.Enabled = True
            TextBox15.Enabled = True
            TextBox16.Enabled = True
            TextBox17.Enabled = True
            TextBox18.Enabled = True

        ElseIf RadioButton2.Checked Then
            Label47.Location = New Point(Label47.Location.X, 557)
            Label48.Location = New Point(Label48.Location.X, 569)
            widthTextBox.Location = New Point(widthTextBox.Location.X, 563)

            LoadCasesGrid1.ChangeColNr(3)

            Connection.Data.Type2 = True
            PictureBox9.Visible = True
            aTextBox.Location = New Point(120, 83)
            a2TextBox.Visible = False
            TabPage2.Enabled = True
            ' Type2 keeps TabPage2 but disables TabPage7. Type3 disables both.
            TabPage7.Enabled = False
            PictureBox8.Visible = True
            s1TextBox.Location = New Point(160, 72)
            ' The s1 position is set here, but the box stays hidden for Type2. It becomes visible
            ' only in the Type3 branch.
            s1TextBox.Visible = False
            s2TextBox.Location = New Point(246, 152)
            tTextBox.Location = New Point(65, 154)
            If Connection.Data.WeldedConnection = False Then
                PictureBox13.Visible = True
            Else
                PictureBox13.Visible = False
            End If

            Label39.Enabled = False
            Label38.Enabled = False
            Label17.Enabled = False
            Label15.Enabled = False
            Label4.Enabled = False
            Label7.Enabled = False
            Label42.Enabled = False
            Label43.Enabled = False
            TextBox15.Enabled = False
            TextBox16.Enabled = False
            TextBox17.Enabled = False
            TextBox18.Enabled = False

        ElseIf RadioButton3.Checked Then
            Label47.Location = New Point(Label47.Location.X, 557)
            Label48.Location = New Point(Label48.Location.X, 569)
            widthTextBox.Location = New Point(widthTextBox.Location.X, 563)

            LoadCasesGrid1.ChangeColNr(2)

            Connection.Data.Type3 = True
            PictureBox10.Visible = True
            aTextBox.Location = New Point(169, 50)
            a2TextBox.Visible = False
            TabPage2.Enabled = False
            TabPage7.Enabled = False
            PictureBox6.Visible = True
            s1TextBox.Location = New Point(158, 241)
            s2TextBox.Location = New Point(42, 207)
            tTextBox.Location = New Point(37, 166)
            If Connection.Data.WeldedConnection = False Then
                PictureBox12.Visible = True
            Else
                PictureBox12.Visible = False
            End If

            Label39.Enabled = False
            Label38.Enabled = False
            Label17.Enabled = False
            Label15.Enabled = False
            Label4.Enabled = False
            Label7.Enabled = False
            Label42.Enabled = False
            Label43.Enabled = False
            TextBox15.Enabled = False
            TextBox16.Enabled = False
            TextBox17.Enabled = False
            TextBox18.Enabled = False

        End If
        ' The language routine runs again after the visibility and position changes, so the texts
        ' are applied to the layout that is now in force.
        If LanguageIsGreek Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If

        ' Marks the data dirty and redraws, because changing the type changes both the stored
        ' flags and the drawing.
        DataChanged = True
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Replaces the connection's load case list with a copy of the grid's list. This handler has no
    ''' bOpening guard, so it also runs while a file is loading.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        DataChanged = True

        ' The old list is emptied before Connection.LoadCases is pointed at the new one, so any
        ' other holder of the old list also sees it empty.
        Connection.LoadCases.Clear()

        ' ArrayList.Clone is shallow. Connection.LoadCases becomes a separate list, but it holds
        ' the same load case objects as the grid, so edits to those objects are shared.
        Connection.LoadCases = CType(LoadCasesGrid1.al.Clone, Collections.ArrayList)

    End Sub

    ''' <summary>
    ''' Every control change handler follows the same order: skip while bOpening is set, so that
    ''' loading controls does not write back half-loaded values, then mark dirty, copy the values,
    ''' validate and redraw.
    ''' </summary>
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            MemberControl1.values.CopyTo(.Beam)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub MemberControl2_Changes() Handles MemberControl2.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            MemberControl2.values.CopyTo(.Column)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' When the brace section changes, the plate height is derived from the section shape and the
    ''' plate control is updated to match. Rectangular and circular hollow sections also force a
    ''' welded connection.
    ''' </summary>
    Private Sub SectionControl1_Changes() Handles SectionsControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            SectionsControl1.values.CopyTo(.Brace)
            ' Examples of the rounded height: angle with d=100, t=10 gives 90; channel with d=200,
            ' tf=11.5 gives 177; RHS with h=150, tf=8 gives 134. CHS uses d unchanged. If no shape
            ' flag is set, the height is left as it was.
            If .Brace.L = True Or .Brace.L2 Then
                hTextBox.Text = CStr(Math.Round(.Brace.d - .Brace.t, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d - .Brace.t, 1)

            ElseIf .Brace.U = True Or .Brace.U2 Then
                hTextBox.Text = CStr(Math.Round(.Brace.d - 2 * .Brace.tf, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d - 2 * .Brace.tf, 1)
            ElseIf .Brace.RHS Then
                hTextBox.Text = CStr(Math.Round(.Brace.h - 2 * .Brace.tf, 1))
                PlateBolts1.values.height = Math.Round(.Brace.h - 2 * .Brace.tf, 1)
                Connection.Data.WeldedConnection = True
                WeldedConnectionCheckBox.Checked = True

            ElseIf .Brace.CHS Then
                hTextBox.Text = CStr(Math.Round(.Brace.d, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d, 1)
                Connection.Data.WeldedConnection = True
                WeldedConnectionCheckBox.Checked = True
            End If

            ' Distances are validated after the new height is set, and only then copied into
            ' Connection.Data.Plate, so the stored plate reflects the corrected values.
            PlateBolts1.ValidateDistances()
            PlateBolts1.values.CopyTo(Connection.Data.Plate)

        End With
        GetInputErrors()
        ExecuteCommand("Draw")

    End Sub

    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            BoltsControl1.values.CopyTo(.Bolts)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub PlateBolts1_Changes() Handles PlateBolts1.Changes
        If bOpening Then Exit Sub
        DataChanged = True

        With Connection.Data
            PlateBolts1.values.CopyTo(.Plate)
        End With

        ' The plate width is mirrored into Connection.Data.Width and widthTextBox, keeping the
        ' separate width field equal to the plate control's width.
        Connection.Data.Width = PlateBolts1.values.width
        widthTextBox.Text = Connection.Data.Width.ToString

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

#Region " Mouse Enter Events"

    ''' <summary>
    ''' Each MouseEnter handler in this region moves keyboard focus to the form whenever the pointer
    ''' enters one of these text boxes, so focus leaves whichever control held it.
    ''' </summary>
    Private Sub AngleTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AngleTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub aTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles aTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub a2TextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2TextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ThicknessTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThicknessTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub s1TextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles s1TextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub s2TextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles s2TextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub aMemberTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles aMemberTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub acdTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles acdTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub widthTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles widthTextBox.MouseEnter
        Me.Focus()
    End Sub

#End Region

#End Region

#Region " File Operations"

    ''' <summary>
    ''' Returns True only when the license file validates and the feature flag is set. Any other
    ''' outcome, including an exception, returns False and, if ShowMessages is True, shows the
    ''' demo-mode message in the current language.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try

            ' The license path is two directory levels above the startup folder. For a startup
            ' path A\B\C, s becomes A\B and the file is A\data.lic. A path with too few separators
            ' makes Substring throw, which ends in the Catch and returns False.
            Dim s As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            Dim licfile As String = s.Substring(0, s.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\data.lic"

            Dim bValid As Boolean
            Dim HaspValidator As New LicenseValidator.Validator

            bValid = HaspValidator.Validate(licfile)
            ' Both a valid file and the RennoNix3JSTD flag are required. Failing either returns
            ' False, which the message describes as demo mode.
            If bValid = True And HaspValidator.RennoNix3JSTD = True Then
                Return True
            Else
                If ShowMessages Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Return False
            End If
        Catch ex As Exception
            ' Exceptions get the same message and result as a failed validation, so a missing or
            ' unreadable file cannot be told apart from an invalid license.
            If ShowMessages Then
                If LanguageIsGreek Then
                    MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills every control from Connection.Data after a load and then shows the stored outputs. The
    ''' order matters: the radio button is set from the type flags before ChangeType runs, and
    ''' ChangeType then rewrites the flags from the radio buttons.
    ''' </summary>
    Private Sub LoadData()
        ProjectTextBox.Text = Connection.ProjectName
        ConnectionTextBox.Text = Connection.ConnectionName

        ' Each bound control's binding manager commits any pending edit, so the bound values are
        ' flushed before the composite controls are reloaded. Controls without bindings are
        ' skipped.
        If widthTextBox.DataBindings.Count > 0 Then
            widthTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If


        If aTextBox.DataBindings.Count > 0 Then
            aTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If a2TextBox.DataBindings.Count > 0 Then
            a2TextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If AngleTextBox.DataBindings.Count > 0 Then
            AngleTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ThicknessTextBox.DataBindings.Count > 0 Then
            ThicknessTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If s1TextBox.DataBindings.Count > 0 Then
            s1TextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If s2TextBox.DataBindings.Count > 0 Then
            s2TextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tTextBox.DataBindings.Count > 0 Then
            tTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If aMemberTextBox.DataBindings.Count > 0 Then
            aMemberTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If acdTextBox.DataBindings.Count > 0 Then
            acdTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton1.DataBindings.Count > 0 Then
            RadioButton1.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton1b.DataBindings.Count > 0 Then
            RadioButton1b.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton2.DataBindings.Count > 0 Then
            RadioButton2.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton3.DataBindings.Count > 0 Then
            RadioButton3.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If

        If PlateSteelQualityCombobox.DataBindings.Count > 0 Then
            PlateSteelQualityCombobox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If WeldedConnectionCheckBox.DataBindings.Count > 0 Then
            WeldedConnectionCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If DuctilityDesignCheckBox.DataBindings.Count > 0 Then
            DuctilityDesignCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If

        MemberControl1.LoadValues(Connection.Data.Beam)

        MemberControl2.LoadValues(Connection.Data.Column)
        BoltsControl1.LoadValues(Connection.Data.Bolts)
        PlateBolts1.LoadValues(Connection.Data.Plate)
        SectionsControl1.LoadValues(Connection.Data.Brace)

        ' Type3 is the fallback: if none of Type1, Type1b or Type2 is set, RadioButton3 is
        ' checked.
        If Connection.Data.Type1 Then
            RadioButton1.Checked = True
        ElseIf Connection.Data.Type1b Then
            RadioButton1b.Checked = True
        ElseIf Connection.Data.Type2 Then
            RadioButton2.Checked = True
        Else
            RadioButton3.Checked = True
        End If
        ChangeType()
        ' The stored thickness is pushed into the plate control and copied straight back to
        ' Connection.Data.Plate, so both hold the same thickness.
        tPlateTextBox.Text = Connection.Data.Thickness
        PlateBolts1.values.thickness = Connection.Data.Thickness
        PlateBolts1.values.CopyTo(Connection.Data.Plate)

        ' A welded connection hides the bolted plate inputs and TabPage3, and shows GroupBox6
        ' together with the weld-only result boxes TextBox10 and TextBox11. A bolted connection
        ' does the reverse.
        If Connection.Data.WeldedConnection = True Then
            TabPage3.Enabled = False
            PlateBolts1.Visible = False
            hTextBox.Visible = False
            tPlateTextBox.Visible = False
            GroupBox6.Visible = True
            Label26.Enabled = True
            Label28.Enabled = True
            Label44.Enabled = True
            Label45.Enabled = True
            TextBox10.Enabled = True
            TextBox11.Enabled = True
        Else
            TabPage3.Enabled = True
            PlateBolts1.Visible = True
            hTextBox.Visible = True
            tPlateTextBox.Visible = True
            GroupBox6.Visible = False
            Label26.Enabled = False
            Label28.Enabled = False
            Label44.Enabled = False
            Label45.Enabled = False
            TextBox10.Enabled = False
            TextBox11.Enabled = False
        End If

        ' Ductility design shows acdTextBox and enables the ductility result boxes TextBox7 and
        ' TextBox8.
        If Connection.Data.DuctilityDesign = True Then
            acdTextBox.Visible = True
            Label37.Visible = True
            Label20.Enabled = True
            Label18.Enabled = True
            TextBox7.Enabled = True
            TextBox8.Enabled = True
        Else
            acdTextBox.Visible = False
            Label37.Visible = False
            Label20.Enabled = False
            Label18.Enabled = False
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        End If

        ' fy and fu are the yield and ultimate strengths for the stored plate grade. A grade not
        ' in the list leaves both at 0.
        Dim fy, fu As Double
        PlateSteelQualityCombobox.Text = Connection.Data.PlateSteelQuality
        Select Case PlateSteelQualityCombobox.Text
            Case "S235"
                fy = 235
                fu = 360
            Case "S275"
                fy = 275
                fu = 430
            Case "S355"
                fy = 355
                fu = 510
            Case "S420"
                fy = 420
                fu = 520
            Case "S460"
                fy = 460
                fu = 540
        End Select
        ' fy and fu come from Connection.Data.PlateSteelQuality, but the combo box is then set to
        ' the plate control's own SteelQuality.
        PlateSteelQualityCombobox.Text = PlateBolts1.values.SteelQuality
        PlateBolts1.values.fy = fy
        PlateBolts1.values.fu = fu

        With Connection.Data
            SectionsControl1.LoadValues(.Brace)

            ' Same shape-based height rule as SectionControl1_Changes, repeated here because the
            ' handler returns early while bOpening is set. RHS and CHS braces again force welding.
            If .Brace.L = True Or .Brace.L2 Then
                hTextBox.Text = CStr(Math.Round(.Brace.d - .Brace.t, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d - .Brace.t, 1)
            ElseIf .Brace.U = True Or .Brace.U2 Then
                hTextBox.Text = CStr(Math.Round(.Brace.d - 2 * .Brace.tf, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d - 2 * .Brace.tf, 1)
            ElseIf .Brace.RHS Then
                hTextBox.Text = CStr(Math.Round(.Brace.h - 2 * .Brace.tf, 1))
                PlateBolts1.values.height = Math.Round(.Brace.h - 2 * .Brace.tf, 1)
                Connection.Data.WeldedConnection = True
                WeldedConnectionCheckBox.Checked = True

            ElseIf .Brace.CHS Then
                hTextBox.Text = CStr(Math.Round(.Brace.d, 1))
                PlateBolts1.values.height = Math.Round(.Brace.d, 1)
                Connection.Data.WeldedConnection = True
                WeldedConnectionCheckBox.Checked = True
            End If

            PlateBolts1.values.CopyTo(Connection.Data.Plate)
        End With

        GetInputErrors()

        'grids
        LoadCasesGrid1.LoadValues(Connection.LoadCases)


        ' Repeats the ductility enabling from above, after the grids have loaded.
        If Connection.Data.DuctilityDesign = True Then
            Label20.Enabled = True
            Label18.Enabled = True
            TextBox7.Enabled = True
            TextBox8.Enabled = True
        Else
            Label20.Enabled = False
            Label18.Enabled = False
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        End If

        ' Builds the list of failing load cases. Outputs and LoadCases are walked in parallel by
        ' index i, which assumes the two lists share the same order and that LoadCases is at least
        ' as long as Outputs.
        Dim i As Integer = 0
        FailComboBox.Items.Clear()
        If Connection Is Nothing Then Exit Sub
        If Connection.Outputs Is Nothing Then Exit Sub
        Dim oOutput As BracingOutputs
        For Each oOutput In Connection.Outputs
            If oOutput.ComboFails Then
                FailComboBox.Items.Add(CType(Connection.LoadCases(i), LoadCaseN).ID)
            End If
            i += 1
        Next
        ' When at least one combination fails, the first one is selected. Otherwise the selected
        ' row falls back to 1, which is the first load case, because rows are 1-based.
        If FailComboBox.Items.Count >= 1 Then
            FailComboBox.SelectedIndex = 0
        Else
            SelectedLoadCaseRow = 1
        End If

        ShowOutputs()

    End Sub

    ''' <summary>
    ''' Shows the results of the load case at the 1-based SelectedLoadCaseRow. It exits early when
    ''' there are no outputs or the row has no matching output.
    ''' </summary>
    Private Sub ShowOutputs()

        If Connection.Outputs Is Nothing Then Exit Sub

        LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)
        Dim bFound As Boolean = False
        Dim oOutput As BracingOutputs
        For Each oOutput In Connection.Outputs
            If oOutput.ComboFails Then
                bFound = True
                Exit For
            End If
        Next

        ' FailureLabel is visible only when no combination fails at all.
        FailureLabel.Visible = Not bFound

        Try
            ' Row n maps to index n-1. An out-of-range row throws, is caught, and leaves the
            ' output boxes unchanged.
            oOutput = CType(Connection.Outputs.Item(SelectedLoadCaseRow - 1), BracingOutputs)

        Catch
            Exit Sub
        End Try

        SelectedLoadCaseLabel.Text = CType(Connection.LoadCases.Item(SelectedLoadCaseRow - 1), LoadCaseN).ID

        ' Label46 appears only for Type1 or Type1b with a2 equal to 0.
        If Connection.Data.a2 = 0 And (Connection.Data.Type1 Or Connection.Data.Type1b) Then
            Label46.Visible = True
        Else
            Label46.Visible = False
        End If

        Dim sYes, sNo As String
        With oOutput
            TextBox1.Text = CStr(Math.Round(.BoltsShearStrength, 3))
            TextBox2.Text = CStr(Math.Round(.BoltsShearCapacity, 3))
            ' Each capacity is a ratio shown in red above 1 and in black otherwise. For example,
            ' 1.05 is red and 0.98 is black.
            If .BoltsShearCapacity > 1 Then
                TextBox2.ForeColor = Color.Red
            Else
                TextBox2.ForeColor = Color.Black
            End If

            TextBox3.Text = CStr(Math.Round(.BearingStrength, 3))
            TextBox4.Text = CStr(Math.Round(.BearingCapacity, 3))
            If .BearingCapacity > 1 Then
                TextBox4.ForeColor = Color.Red
            Else
                TextBox4.ForeColor = Color.Black
            End If

            If LanguageIsGreek Then sYes = "Ναι" Else sYes = "Yes"
            If LanguageIsGreek Then sNo = "ΟΧΙ!" Else sNo = "ΝΟ!"
            ' True ductile-failure flags show the localized "yes" in black. False shows the "no"
            ' text in red.
            If .DuctileTensionFailure = True Then
                TextBox8.Text = sYes
                TextBox8.ForeColor = Color.Black
            Else
                TextBox8.Text = sNo
                TextBox8.ForeColor = Color.Red
            End If

            If .DuctileBoltsFailure = True Then
                TextBox7.Text = sYes
                TextBox7.ForeColor = Color.Black
            Else
                TextBox7.Text = sNo
                TextBox7.ForeColor = Color.Red
            End If

            TextBox14.Text = CStr(Math.Round(.BraceTensionStrength, 3))
            TextBox13.Text = CStr(Math.Round(.BraceTensionCapacity, 3))
            If .BraceTensionCapacity > 1 Then
                TextBox13.ForeColor = Color.Red
            Else
                TextBox13.ForeColor = Color.Black
            End If

            Dim strength1 As Double
            Dim strength2 As Double
            Dim strength3 As Double
            Dim strength4 As Double
            Dim Capacity1 As Double
            Dim Capacity2 As Double
            Dim Capacity3 As Double
            Dim Capacity4 As Double
            ' The four strength and capacity slots are chosen by type. Type2 and Type3 fill only
            ' slots 1 and 3, so slots 2 and 4 stay 0 and TextBox15–TextBox18 show 0 in black.
            ' ChangeType disables those boxes for those types. If no type flag is set, every slot
            ' stays 0.
            If Connection.Data.Type1 Or Connection.Data.Type1b Then
                strength1 = .EqualStressWeldStrength_1_beam
                Capacity1 = .EqualStressWeldCapacity_1_beam
                strength2 = .EqualStressWeldStrength_1_col
                Capacity2 = .EqualStressWeldCapacity_1_col

                strength3 = .NormalStressWeldStrength_1_beam
                Capacity3 = .NormalStressWeldCapacity_1_beam
                strength4 = .NormalStressWeldStrength_1_col
                Capacity4 = .NormalStressWeldCapacity_1_col

            ElseIf Connection.Data.Type2 Then
                strength1 = .EqualStressWeldStrength_2
                Capacity1 = .EqualStressWeldCapacity_2

                strength3 = .NormalStressWeldStrength_2
                Capacity3 = .NormalStressWeldCapacity_2

            ElseIf Connection.Data.Type3 Then
                strength1 = .EqualStressWeldStrength_3
                Capacity1 = .EqualStressWeldCapacity_3

                strength3 = .NormalStressWeldStrength_3
                Capacity3 = .NormalStressWeldCapacity_3

            End If

            ' Weld strengths are multiplied by 100 before rounding to three decimals. For example,
            ' 0.01234 is shown as 1.234. Capacities are shown unscaled.
            TextBox18.Text = CStr(Math.Round(100 * strength2, 3))
            TextBox17.Text = CStr(Math.Round(Capacity2, 3))
            If Capacity2 > 1 Then
                TextBox17.ForeColor = Color.Red
            Else
                TextBox17.ForeColor = Color.Black
            End If
            TextBox16.Text = CStr(Math.Round(100 * strength4, 3))
            TextBox15.Text = CStr(Math.Round(Capacity4, 3))
            If Capacity4 > 1 Then
                TextBox15.ForeColor = Color.Red
            Else
                TextBox15.ForeColor = Color.Black
            End If

            TextBox6.Text = CStr(Math.Round(100 * strength1, 3))
            TextBox5.Text = CStr(Math.Round(Capacity1, 3))
            If Capacity1 > 1 Then
                TextBox5.ForeColor = Color.Red
            Else
                TextBox5.ForeColor = Color.Black
            End If

            TextBox12.Text = CStr(Math.Round(100 * strength3, 3))
            TextBox9.Text = CStr(Math.Round(Capacity3, 3))
            If Capacity3 > 1 Then
                TextBox9.ForeColor = Color.Red
            Else
                TextBox9.ForeColor = Color.Black
            End If

            ' The results for the weld without bolts are shown whatever the connection type. Their
            ' boxes are enabled by LoadData only for welded connections.
            TextBox11.Text = CStr(Math.Round(100 * .WeldStrength_nobolts, 3))
            TextBox10.Text = CStr(Math.Round(.WeldCapacity_nobolts, 3))
            If .WeldCapacity_nobolts > 1 Then
                TextBox10.ForeColor = Color.Red
            Else
                TextBox10.ForeColor = Color.Black
            End If


        End With
    End Sub

#End Region

End Class
