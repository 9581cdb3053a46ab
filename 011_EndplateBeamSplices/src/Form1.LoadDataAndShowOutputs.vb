' Loads a beam-splice connection into the form and shows its computed results. CheckHasp checks a
' licence file found two folders above the startup folder and returns False, optionally with a
' demo-mode message, when that check fails. LoadData fills the project and connection names and
' commits pending binding edits. It then reloads the member, bolt, endplate, haunch and load case
' controls from Connection, swaps the weld sketch to match the member shape, and lists the failing
' load cases before calling ShowOutputs. ShowOutputs reads the output at the 1-based
' SelectedLoadCaseRow, whose position must match Connection.LoadCases, and fills the result boxes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EvlaVo.EndPlateBeamSplicesConnection
Imports DXFExport.DXF
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Connection"

#End Region

#Region "Controls"
    ''' <summary>
    ''' PictureBox2 holds the weld sketch that LoadData swaps by member shape, and the weld size
    ''' boxes and labels below are moved over it to match.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents aflTextBox As System.Windows.Forms.TextBox
    Friend WithEvents awTextBox As System.Windows.Forms.TextBox
    Friend WithEvents h_haunchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThetaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ah_fcolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bst_beamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tst_beamTextBox As System.Windows.Forms.TextBox
#End Region

#Region "Solver Functions"
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try
            Dim aa = Application.StartupPath
            ' Two trailing path segments are stripped from the startup path, so a startup folder
            ' root\bin\Release gives root\data.lic; a path with too few separators makes Substring
            ' throw and ends in the Catch.
            Dim szBaseDir = aa.Substring(0, aa.LastIndexOf(IO.Path.DirectorySeparatorChar))
            Dim strLicense As String = szBaseDir.Substring(0, szBaseDir.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\data.lic"
            Dim bLocalValidation As Boolean
            Dim mValidator As New LicenseValidator.Validator
            ' Validate gives the file check, which is combined with a flag read from the same
            ' validator.
            bLocalValidation = mValidator.Validate(strLicense)
            ' Both a valid file and the RennoNix3JSTD flag are required. A valid licence without
            ' that flag still falls back to demo mode.
            If bLocalValidation And mValidator.RennoNix3JSTD Then
                Return True
            Else
                ' ShowMessages lets callers test the licence silently and still get the False
                ' result.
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
            ' Any exception, such as a path that is too short or a validator error, gives the same
            ' False result and message as an invalid licence.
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

    Private Sub LoadData()
        ProjectTextBox.Text = Connection.ProjectName
        ConnectionTextBox.Text = Connection.ConnectionName

        ' Each guarded block commits any pending edit held by the control's binding manager before
        ' the controls are reloaded; the Count check skips controls that have no bindings.
        If Me.UseOfHaunchCheckBox.DataBindings.Count > 0 Then
            Me.UseOfHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If Me.h_haunchTextBox.DataBindings.Count > 0 Then
            Me.h_haunchTextBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If Me.ah_fcolTextBox.DataBindings.Count > 0 Then
            Me.ah_fcolTextBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If Me.ThetaTextBox.DataBindings.Count > 0 Then
            Me.ThetaTextBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If

        If Me.fy_stiff_beamComboBox.DataBindings.Count > 0 Then
            Me.fy_stiff_beamComboBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Me.UseBeamStiffenerCheckBox.DataBindings.Count > 0 Then
            Me.UseBeamStiffenerCheckBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If Me.tst_beamTextBox.DataBindings.Count > 0 Then
            Me.tst_beamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Me.bst_beamTextBox.DataBindings.Count > 0 Then
            Me.bst_beamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        ' Every sub-control is refilled from the current Connection, so values typed but not
        ' stored there are replaced.
        MemberControl1.LoadValues(Connection.Data.Beam)
        BoltsControl1.LoadValues(Connection.Data.Bolts)
        EndplateBolts1.LoadValues(Connection.Data.EndPlate)
        LoadCasesGrid1.LoadValues(Connection.LoadCases)
        haunchControl.LoadValues(Connection.Data.Haunch)

        'Change picture if member type changes
        Dim values As New UILibrary.EndplateBoltsvalues
        ' The endplate values are copied, given the member-shape flags from MemberControl1 and
        ' loaded back, so the endplate control follows the current member type.
        EndplateBolts1.values.CopyTo(values)
        values.isI = MemberControl1.values.isI
        values.isH = MemberControl1.values.isH
        values.isO = MemberControl1.values.isO
        values.isO2 = MemberControl1.values.isO2
        EndplateBolts1.LoadValues(values)
        If values.isI Or values.isH Then
            Me.PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "diplo_taf_welds.jpg"))
            aflTextBox.Location = New System.Drawing.Point(192, 32)
            awTextBox.Location = New System.Drawing.Point(144, 120)
            Label22.Location = New System.Drawing.Point(224, 40)
            Label23.Location = New System.Drawing.Point(176, 128)
        ElseIf values.isO Then
            Me.PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "rectangular_taf_welds.jpg"))
            aflTextBox.Location = New System.Drawing.Point(160, 248)
            awTextBox.Location = New System.Drawing.Point(200, 64)
            Label22.Location = New System.Drawing.Point(232, 72)
            Label23.Location = New System.Drawing.Point(192, 256)
        End If

        ' counter walks Connection.LoadCases in step with Connection.Outputs, so the n-th output
        ' is assumed to belong to the n-th load case.
        Dim counter As Integer = 0

        FailComboBox.Items.Clear()

        If Not Connection Is Nothing Then

            If Not Connection.Outputs Is Nothing Then
                For Each output As EvlaVo.EndPlateBeamSplicesOutputs In Connection.Outputs
                    ' Only combinations flagged as failing are listed, by their load case ID, so
                    ' the combo box can be empty.
                    If output.ComboFails = True Then
                        FailComboBox.Items.Add(CType(Connection.LoadCases(counter), UILibrary.LoadCaseMNV).ID)
                    End If
                    counter += 1
                Next

                ' With failures the first failing case is selected; otherwise row 1 is selected,
                ' which is 1-based and maps to Outputs(0).
                If FailComboBox.Items.Count >= 1 Then
                    FailComboBox.SelectedIndex = 0
                Else
                    SelectedLoadCaseRow = 1
                End If
                ShowOutputs()
            End If

        End If

    End Sub
    Private Sub ShowOutputs()
        ' Before any calculation has stored outputs, the result boxes are left as they are.
        If Connection.Outputs Is Nothing Then
            Exit Sub
        End If
        ' The grid row is highlighted using the same 1-based index that picks the output below.
        LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)
        Dim AnyComboFails As Boolean = False
        For Each output As EvlaVo.EndPlateBeamSplicesOutputs In Connection.Outputs
            If output.ComboFails = True Then
                AnyComboFails = True
                Exit For
            End If
        Next
        ' FailureLabel is shown only when no output at all has ComboFails set.
        FailureLabel.Visible = Not (AnyComboFails)

        Dim SelectedOutput As EvlaVo.EndPlateBeamSplicesOutputs
        ' A row outside the outputs list throws here and the method quits silently, keeping the
        ' values shown before.
        Try
            SelectedOutput = Connection.Outputs(SelectedLoadCaseRow - 1)
        Catch
            Exit Sub
        End Try

        SelectedLoadCaseLabel.Text = CType(Connection.LoadCases(SelectedLoadCaseRow - 1), UILibrary.LoadCaseMNV).ID

        With SelectedOutput
            ' Values are shown rounded to three decimals, while the colour checks below use the
            ' unrounded values.
            TextBox1.Text = Math.Round(.Mrd, 3)
            TextBox2.Text = Math.Round(.MomentCapacity, 3)
            TextBox8.Text = Math.Round(.InteractionCapacity, 3)
            TextBox7.Text = Math.Round(.Vrd, 3)
            TextBox6.Text = Math.Round(.ShearCapacity, 3)
            TextBox10.Text = CStr(Math.Round(.WeldCapacity, 3))
            TextBox9.Text = Math.Round(.Sj, 3)

            ' A ratio above 1.0 is painted red; for example 1.0004 displays as 1 yet is still red,
            ' while exactly 1.0 stays black. Mrd, Vrd and Sj are never coloured.
            If .MomentCapacity > 1.0 Then
                TextBox2.ForeColor = Color.Red
            Else
                TextBox2.ForeColor = Color.Black
            End If
            If .InteractionCapacity > 1.0 Then
                TextBox8.ForeColor = Color.Red
            Else
                TextBox8.ForeColor = Color.Black
            End If
            If .ShearCapacity > 1.0 Then
                TextBox6.ForeColor = Color.Red
            Else
                TextBox6.ForeColor = Color.Black
            End If
            If .WeldCapacity > 1.0 Then
                TextBox10.ForeColor = Color.Red
            Else
                TextBox10.ForeColor = Color.Black
            End If
            ' Only the output's flag picks the message; the 5% limit itself is not computed in
            ' this form, and the text follows LanguageIsGreek.
            If SelectedOutput.AxialExceedsUpperBound Then
                If LanguageIsGreek Then
                    Me.Label10.Text = "Η αξονική δύναμη υπερβαίνει το 5% της πλαστικής αντοχής της δοκού!"
                Else
                    Me.Label10.Text = "Axial force exceeds 5% of plastic beam resistance!"
                End If
                Me.Label10.ForeColor = Color.Red
            Else
                If LanguageIsGreek Then
                    Me.Label10.Text = "Η αξονική δύναμη δεν υπερβαίνει το 5% της πλαστικής αντοχής της δοκού"
                Else
                    Me.Label10.Text = "Axial force does not exceed 5% of plastic beam resistance"
                End If
                Me.Label10.ForeColor = Color.Black
            End If
        End With
    End Sub
#End Region

End Class
