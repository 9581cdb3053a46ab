' Keeps the connection model in Connection.Data in step with the form's beam-side inputs, and
' loads a saved model back into the form. Each input handler commits its data binding, writes or
' checks the value in Connection.Data, sets DataChanged, runs GetInputErrors and usually redraws
' with ExecuteCommand("Draw"). Handlers for the composite controls copy the control's values
' object into the matching Connection.Data member and return early while bOpening is set. LoadData
' works the other way: it commits the bindings, pushes each Connection.Data part into its control
' and fills the failed-load-case list from Connection.Outputs. CheckHasp decides between licensed
' and demo mode.
#Region "Imports"

Imports System.Xml.Serialization
Imports System.Globalization.CultureInfo
Imports System.Globalization.NumberStyles
Imports System.Management

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Event procedures"
    ''' <summary>
    ''' Shows or hides the left beam stiffener group and moves the controls below it so the gap
    ''' opens or closes. Checked puts GroupBox8 at y=320 and pushes LeftBeamControl 232 pixels lower
    ''' to y=552; unchecked hides the group and moves LeftBeamControl up into its place at y=320.
    ''' </summary>
    Private Sub Stiffener_beam_leftCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stiffener_beam_leftCheckBox.CheckedChanged
        ' Commits the bound Checked value to the binding source first, then the branches below
        ' also set Connection.Data.Stiffener_beam_left directly, so the model holds the new state
        ' either way.
        If Stiffener_beam_leftCheckBox.DataBindings.Count > 0 Then Stiffener_beam_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_beam_leftCheckBox.Checked Then
            Connection.Data.Stiffener_beam_left = True
            GroupBox8.Visible = True
            GroupBox8.Location = New Drawing.Point(25, 320)
            LeftBeamControl.Location = New Drawing.Point(25, 552)
        Else
            Connection.Data.Stiffener_beam_left = False
            GroupBox8.Visible = False
            LeftBeamControl.Location = New Drawing.Point(25, 320)
        End If
        ' Label40 follows LeftBeamControl at a fixed offset of (+72, +64), so after a check it
        ' lands at (97, 616) and after an uncheck at (97, 384).
        Label40.Location = New Drawing.Point(LeftBeamControl.Location.X + 72, LeftBeamControl.Location.Y + 64)
        Stiffener_beam_leftCheckBox.Invalidate()
        DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Maps the chosen steel grade text to its yield strength, for example "S355" gives 355. Text
    ''' matching no case leaves fy_stiff_beam_left unchanged, yet DataChanged is still set and
    ''' errors are rechecked. No redraw is requested.
    ''' </summary>
    Private Sub fy_stiff_beam_leftComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fy_stiff_beam_leftComboBox.SelectedIndexChanged
        Select Case fy_stiff_beam_leftComboBox.Text
            Case "S235" : Connection.Data.fy_stiff_beam_left = 235
            Case "S275" : Connection.Data.fy_stiff_beam_left = 275
            Case "S355" : Connection.Data.fy_stiff_beam_left = 355
            Case "S420" : Connection.Data.fy_stiff_beam_left = 420
            Case "S460" : Connection.Data.fy_stiff_beam_left = 460
        End Select

        DataChanged = True
        GetInputErrors()
    End Sub
    ''' <summary>
    ''' Follows the LostFocus pattern used by every text box handler here. The old model value is
    ''' saved, the binding is committed, and the form reacts only if the committed value differs or
    ''' the box was typed in.
    ''' </summary>
    Private Sub ah_fcol_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ah_fcol_leftTextBox.LostFocus
        Dim ah_fcol_left_old As Double = Connection.Data.ah_fcol_left
        If ah_fcol_leftTextBox.DataBindings.Count > 0 Then ah_fcol_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        ' Modified catches edits that leave the stored number unchanged, such as retyping the same
        ' value or typing text the binding cannot parse. Or evaluates both sides, which does no
        ' harm here because both are plain reads.
        If (Not (Connection.Data.ah_fcol_left = ah_fcol_left_old)) Or ah_fcol_leftTextBox.Modified Then
            ' Clearing Modified means a later focus loss with no new typing neither marks the data
            ' changed again nor triggers another redraw.
            ah_fcol_leftTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    ''' <summary>
    ''' Same LostFocus pattern as the other text boxes, except that no Draw command is issued, so a
    ''' change to Lb_left updates the error check but not the drawing.
    ''' </summary>
    Private Sub Lb_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lb_leftTextBox.LostFocus
        Dim Lb_left_old As Double = Connection.Data.Lb_left
        If Lb_leftTextBox.DataBindings.Count > 0 Then Lb_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.Lb_left = Lb_left_old)) Or Lb_leftTextBox.Modified Then
            Lb_leftTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If
    End Sub
    ''' <summary>
    ''' Commits the right beam angle. This value is not pushed into RightEndplateBolts here;
    ''' rightBeamControl_Changes reads degrees_right only when the right beam section changes.
    ''' </summary>
    Private Sub degrees_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles degrees_rightTextBox.LostFocus
        Dim degrees_right_old As Double = Connection.Data.degrees_right
        If degrees_rightTextBox.DataBindings.Count > 0 Then degrees_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.degrees_right = degrees_right_old)) Or degrees_rightTextBox.Modified Then
            degrees_rightTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    Private Sub bst_beam_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bst_beam_rightTextBox.LostFocus
        Dim bst_beam_right_old As Double = Connection.Data.bst_beam_right
        If bst_beam_rightTextBox.DataBindings.Count > 0 Then bst_beam_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.bst_beam_right = bst_beam_right_old)) Or bst_beam_rightTextBox.Modified Then
            bst_beam_rightTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    Private Sub tst_beam_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tst_beam_rightTextBox.LostFocus
        Dim tst_beam_right_old As Double = Connection.Data.tst_beam_right
        If tst_beam_rightTextBox.DataBindings.Count > 0 Then tst_beam_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.tst_beam_right = tst_beam_right_old)) Or tst_beam_rightTextBox.Modified Then
            tst_beam_rightTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Toggles the right haunch inputs as a group. Every control in the list gets the same Visible
    ''' value as the check box, so the haunch control, its labels, the angle and height boxes and
    ''' the picture appear and disappear together.
    ''' </summary>
    Private Sub rightHaunchCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightHaunchCheckBox.CheckedChanged
        ' The binding is committed and DataChanged is set before either branch. Both branches then
        ' set Haunch_right directly as well.
        If RightHaunchCheckBox.DataBindings.Count > 0 Then RightHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        DataChanged = True
        If RightHaunchCheckBox.Checked Then
            Connection.Data.Haunch_right = True
            RightHaunchControl.Visible = True
            Label44.Visible = True
            Label45.Visible = True
            ah_fcol_rightTextBox.Visible = True
            Label10.Visible = True
            Label11.Visible = True
            Theta_rightTextBox.Visible = True
            PictureBox9.Visible = True
            h_haunch_rightTextBox.Visible = True
            Label3.Visible = True
        Else
            Connection.Data.Haunch_right = False
            RightHaunchControl.Visible = False
            Label44.Visible = False
            Label45.Visible = False
            ah_fcol_rightTextBox.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Theta_rightTextBox.Visible = False
            PictureBox9.Visible = False
            h_haunch_rightTextBox.Visible = False
            Label3.Visible = False
        End If
        RightHaunchCheckBox.Invalidate()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Mirror of the left stiffener handler. GroupBox7 and RightBeamControl swap between y=320 and
    ''' y=552 in the same way, and Label42 follows RightBeamControl at (+72, +64).
    ''' </summary>
    Private Sub Stiffener_beam_rightCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stiffener_beam_rightCheckBox.CheckedChanged
        If Stiffener_beam_rightCheckBox.DataBindings.Count > 0 Then Stiffener_beam_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_beam_rightCheckBox.Checked Then
            Connection.Data.Stiffener_beam_right = True
            GroupBox7.Visible = True
            GroupBox7.Location = New Drawing.Point(25, 320)
            RightBeamControl.Location = New Drawing.Point(25, 552)
        Else
            Connection.Data.Stiffener_beam_right = False
            GroupBox7.Visible = False
            RightBeamControl.Location = New Drawing.Point(25, 320)
        End If
        Label42.Location = New Drawing.Point(RightBeamControl.Location.X + 72, RightBeamControl.Location.Y + 64)
        Stiffener_beam_rightCheckBox.Invalidate()
        DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Same grade-to-yield-strength mapping as on the left, for example "S460" gives 460. Unknown
    ''' text leaves fy_stiff_beam_right unchanged, and no redraw is requested.
    ''' </summary>
    Private Sub fy_stiff_beam_rightComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fy_stiff_beam_rightComboBox.SelectedIndexChanged
        Select Case fy_stiff_beam_rightComboBox.Text
            Case "S235" : Connection.Data.fy_stiff_beam_right = 235
            Case "S275" : Connection.Data.fy_stiff_beam_right = 275
            Case "S355" : Connection.Data.fy_stiff_beam_right = 355
            Case "S420" : Connection.Data.fy_stiff_beam_right = 420
            Case "S460" : Connection.Data.fy_stiff_beam_right = 460
        End Select
        DataChanged = True
        GetInputErrors()
    End Sub
    ''' <summary>
    ''' Right-side twin of ah_fcol_leftTextBox_LostFocus. It redraws only when the committed value
    ''' changed or the box was edited.
    ''' </summary>
    Private Sub ah_fcol_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ah_fcol_rightTextBox.LostFocus
        Dim ah_fcol_right_old As Double = Connection.Data.ah_fcol_right
        If ah_fcol_rightTextBox.DataBindings.Count > 0 Then ah_fcol_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.ah_fcol_right = ah_fcol_right_old)) Or ah_fcol_rightTextBox.Modified Then
            ah_fcol_rightTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    ''' <summary>
    ''' Like Lb_leftTextBox_LostFocus, this rechecks errors without redrawing.
    ''' </summary>
    Private Sub Lb_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lb_rightTextBox.LostFocus
        Dim Lb_right_old As Double = Connection.Data.Lb_right
        If Lb_rightTextBox.DataBindings.Count > 0 Then Lb_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If (Not (Connection.Data.Lb_right = Lb_right_old)) Or Lb_rightTextBox.Modified Then
            Lb_rightTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If
    End Sub

#End Region

#Region "General Routines"
    ''' <summary>
    ''' Runs whether or not bOpening is set, and does not call GetInputErrors or Draw. Clear empties
    ''' the list object Connection.LoadCases referred to before the reference is replaced.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        DataChanged = True
        Connection.LoadCases.Clear()
        ' ArrayList.Clone is a shallow copy. The grid's list and Connection.LoadCases are then
        ' separate lists, but they share the same load case objects, so editing an element through
        ' one is seen through the other.
        Connection.LoadCases = CType(LoadCasesGrid1.al.Clone(), ArrayList)
    End Sub
    ''' <summary>
    ''' While bOpening is set, LoadValues calls from LoadData can raise Changes, and this guard
    ''' keeps those calls from writing back into the model or marking it changed.
    ''' </summary>
    Private Sub ColumnControl_Changes() Handles ColumnControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            ColumnControl.values.CopyTo(.Column)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub LeftBoltsControl_Changes() Handles LeftBoltsControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            LeftBoltsControl.values.CopyTo(.BoltsLeft)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Besides storing the new left beam section, this recomputes the end plate's column-side
    ''' height and flange thickness from the beam, projected along the beam angle.
    ''' </summary>
    Private Sub LeftBeamControl_Changes() Handles LeftBeamControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            LeftBeamControl.values.CopyTo(.BeamLeft)
        End With
        Dim myEndplateBoltsControlValues As New UILibrary.EndplateBoltsvalues
        ' Starts from a copy of the end plate control's current values so that only hcolumn and
        ' tfcolumn change when they are reloaded.
        LeftEndplateBolts.values.CopyTo(myEndplateBoltsControlValues)
        ' Divides by the cosine of degrees_left converted to radians. For example, h=300 at 30°
        ' gives 300/0.866 ≈ 346.4, while 0° leaves h as it is. Near 90° the cosine approaches zero
        ' and the result grows without bound.
        myEndplateBoltsControlValues.hcolumn = LeftBeamControl.values.h / Math.Cos(Math.PI * Connection.Data.degrees_left / 180)
        myEndplateBoltsControlValues.tfcolumn = LeftBeamControl.values.tf / Math.Cos(Math.PI * Connection.Data.degrees_left / 180)
        ' LoadValues pushes the adjusted values into the control. Whether this raises
        ' LeftEndplateBolts.Changes and so updates EndPlateLeft depends on the control.
        LeftEndplateBolts.LoadValues(myEndplateBoltsControlValues)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Copies the haunch values and derives the haunch height shown in h_haunch_leftTextBox,
    ''' rounded to one decimal.
    ''' </summary>
    Private Sub LeftHaunchControl_Changes() Handles LeftHaunchControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            LeftHaunchControl.values.CopyTo(.HaunchLeft)
            ' A welded haunch subtracts its flange thickness and a non-welded one subtracts c. For
            ' example, h=400 and tf=12.7 gives 387.3.
            If .HaunchLeft.Welded Then
                h_haunch_leftTextBox.Text = Math.Round(Connection.Data.HaunchLeft.h - Connection.Data.HaunchLeft.tf, 1).ToString
            Else
                h_haunch_leftTextBox.Text = Math.Round(Connection.Data.HaunchLeft.h - Connection.Data.HaunchLeft.c, 1).ToString
            End If
        End With
        ' Setting Text alone does not update the bound source, so EndCurrentEdit commits the
        ' computed height into the model before errors are checked.
        If h_haunch_leftTextBox.DataBindings.Count > 0 Then h_haunch_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub LeftEndplateBolts_Changes() Handles LeftEndplateBolts.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            LeftEndplateBolts.values.CopyTo(.EndPlateLeft)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub rightBoltsControl_Changes() Handles RightBoltsControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            RightBoltsControl.values.CopyTo(.BoltsRight)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Right-side twin of LeftBeamControl_Changes. It uses degrees_right for the projection, so
    ''' h=300 at 45° gives 300/0.7071 ≈ 424.3.
    ''' </summary>
    Private Sub rightBeamControl_Changes() Handles RightBeamControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            RightBeamControl.values.CopyTo(.BeamRight)
        End With
        Dim myEndplateBoltsControlValues As New UILibrary.EndplateBoltsvalues
        RightEndplateBolts.values.CopyTo(myEndplateBoltsControlValues)
        myEndplateBoltsControlValues.hcolumn = RightBeamControl.values.h / Math.Cos(Math.PI * Connection.Data.degrees_right / 180)
        myEndplateBoltsControlValues.tfcolumn = RightBeamControl.values.tf / Math.Cos(Math.PI * Connection.Data.degrees_right / 180)
        RightEndplateBolts.LoadValues(myEndplateBoltsControlValues)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Right-side twin of LeftHaunchControl_Changes. It writes h−tf for a welded haunch and h−c
    ''' otherwise, then commits the text box binding.
    ''' </summary>
    Private Sub rightHaunchControl_Changes() Handles RightHaunchControl.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            RightHaunchControl.values.CopyTo(.HaunchRight)
            If .HaunchRight.Welded Then
                h_haunch_rightTextBox.Text = Math.Round(Connection.Data.HaunchRight.h - Connection.Data.HaunchRight.tf, 1).ToString
            Else
                h_haunch_rightTextBox.Text = Math.Round(Connection.Data.HaunchRight.h - Connection.Data.HaunchRight.c, 1).ToString
            End If
        End With
        If h_haunch_rightTextBox.DataBindings.Count > 0 Then h_haunch_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub rightEndplateBolts_Changes() Handles RightEndplateBolts.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            RightEndplateBolts.values.CopyTo(.EndPlateRight)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Returns True only in licensed mode. Every failure, including any exception, returns False,
    ''' and the demo-mode message is shown only when ShowMessages is True.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try
            ' Takes StartupPath up to its last separator, giving the parent folder. The next line
            ' strips one more level, so a startup path A\B\C looks for A\data.lic. With fewer than
            ' two separators LastIndexOf returns -1, Substring throws, and the Catch returns
            ' False.
            Dim tmp As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            ' The file name is joined with a literal backslash, not with DirectorySeparatorChar.
            Dim licensePath As String = tmp.Substring(0, tmp.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\data.lic"
            Dim blRet As Boolean
            Dim oValidator As New LicenseValidator.Validator
            blRet = oValidator.Validate(licensePath)
            ' True needs both a successful Validate and the RennoNix3JSTD flag. A file that
            ' validates without that flag still falls through to demo mode.
            If blRet And oValidator.RennoNix3JSTD Then Return True
            ' The message text follows LanguageIsGreek. The same two messages appear again in the
            ' Catch block, so both need changing together.
            If ShowMessages Then
                If LanguageIsGreek Then
                    MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Return False
        Catch ex As Exception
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
    ''' Refreshes the form from Connection after a model has been loaded or replaced. Bound text and
    ''' check boxes are committed, composite controls are reloaded, and the failed-combination list
    ''' and outputs are rebuilt.
    ''' </summary>
    Private Sub LoadData()
        ProjectTextBox.Text = Connection.ProjectName
        ConnectionTextBox.Text = Connection.ConnectionName
        ' Each EndCurrentEdit is guarded by a binding count, so controls without a binding are
        ' skipped and no missing binding key is looked up.
        If BackingPlatesSteelQualityComboBox.DataBindings.Count > 0 Then BackingPlatesSteelQualityComboBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If hbpTextBox.DataBindings.Count > 0 Then hbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If bbpTextBox.DataBindings.Count > 0 Then bbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If tbpTextBox.DataBindings.Count > 0 Then tbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If ebpTextBox.DataBindings.Count > 0 Then ebpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Extend_col_over_fbeamTextBox.DataBindings.Count > 0 Then Extend_col_over_fbeamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If bsTextBox.DataBindings.Count > 0 Then bsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If lsTextBox.DataBindings.Count > 0 Then lsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If tsTextBox.DataBindings.Count > 0 Then tsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If dist_webplate_over_endplateTextBox.DataBindings.Count > 0 Then dist_webplate_over_endplateTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If aColumnWebPlatesTextBox.DataBindings.Count > 0 Then aColumnWebPlatesTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If bstTextBox.DataBindings.Count > 0 Then bstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If tstTextBox.DataBindings.Count > 0 Then tstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If dist_stiffenersTextBox.DataBindings.Count > 0 Then dist_stiffenersTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If ast_web_colTextBox.DataBindings.Count > 0 Then ast_web_colTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If dist_st_fbeamTextBox.DataBindings.Count > 0 Then dist_st_fbeamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Lateral_Unbraced_FrameCheckBox.DataBindings.Count > 0 Then Lateral_Unbraced_FrameCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If NoupperfloorCheckBox.DataBindings.Count > 0 Then NoupperfloorCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If CheckrotationalcapacityCheckBox.DataBindings.Count > 0 Then CheckrotationalcapacityCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_overCheckBox.DataBindings.Count > 0 Then Stiffener_overCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_belowCheckBox.DataBindings.Count > 0 Then Stiffener_belowCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If fystiffComboBox.DataBindings.Count > 0 Then fystiffComboBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Left_ConnectionCheckBox.DataBindings.Count > 0 Then Left_ConnectionCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If BackingPlateDown_leftCheckBox.DataBindings.Count > 0 Then BackingPlateDown_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If BackingPlateUp_leftCheckBox.DataBindings.Count > 0 Then BackingPlateUp_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If BackingPlateDown_rightCheckBox.DataBindings.Count > 0 Then BackingPlateDown_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If BackingPlateUp_rightCheckBox.DataBindings.Count > 0 Then BackingPlateUp_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If bst_beam_leftTextBox.DataBindings.Count > 0 Then bst_beam_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If tst_beam_leftTextBox.DataBindings.Count > 0 Then tst_beam_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If degrees_leftTextBox.DataBindings.Count > 0 Then degrees_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If LeftHaunchCheckBox.DataBindings.Count > 0 Then LeftHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_beam_leftCheckBox.DataBindings.Count > 0 Then Stiffener_beam_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If fy_stiff_beam_leftComboBox.DataBindings.Count > 0 Then fy_stiff_beam_leftComboBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If ah_fcol_leftTextBox.DataBindings.Count > 0 Then ah_fcol_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Lb_leftTextBox.DataBindings.Count > 0 Then Lb_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If abp1_leftTextBox.DataBindings.Count > 0 Then abp1_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If abp2_leftTextBox.DataBindings.Count > 0 Then abp2_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Theta_leftTextBox.DataBindings.Count > 0 Then Theta_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If h_haunch_leftTextBox.DataBindings.Count > 0 Then h_haunch_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If degrees_rightTextBox.DataBindings.Count > 0 Then degrees_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If bst_beam_rightTextBox.DataBindings.Count > 0 Then bst_beam_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If tst_beam_rightTextBox.DataBindings.Count > 0 Then tst_beam_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If RightHaunchCheckBox.DataBindings.Count > 0 Then RightHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_beam_rightCheckBox.DataBindings.Count > 0 Then Stiffener_beam_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If fy_stiff_beam_rightComboBox.DataBindings.Count > 0 Then fy_stiff_beam_rightComboBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If ah_fcol_rightTextBox.DataBindings.Count > 0 Then ah_fcol_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Lb_rightTextBox.DataBindings.Count > 0 Then Lb_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If abp1_rightTextBox.DataBindings.Count > 0 Then abp1_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If abp2_rightTextBox.DataBindings.Count > 0 Then abp2_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Theta_rightTextBox.DataBindings.Count > 0 Then Theta_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If h_haunch_rightTextBox.DataBindings.Count > 0 Then h_haunch_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        ' Gives the load case grid the Left_Connection setting through ChangeColNr before its
        ' values are loaded below.
        LoadCasesGrid1.ChangeColNr(Connection.Data.Left_Connection)
        ColumnControl.LoadValues(Connection.Data.Column)
        LeftBoltsControl.LoadValues(Connection.Data.BoltsLeft)
        LeftBeamControl.LoadValues(Connection.Data.BeamLeft)
        LeftHaunchControl.LoadValues(Connection.Data.HaunchLeft)
        LeftEndplateBolts.LoadValues(Connection.Data.EndPlateLeft)
        RightBoltsControl.LoadValues(Connection.Data.BoltsRight)
        RightBeamControl.LoadValues(Connection.Data.BeamRight)
        RightHaunchControl.LoadValues(Connection.Data.HaunchRight)
        RightEndplateBolts.LoadValues(Connection.Data.EndPlateRight)
        ' The grid gets the LoadCases list itself, not a clone. LoadCasesGrid1_Changes later
        ' replaces Connection.LoadCases with a clone of the grid's list.
        LoadCasesGrid1.LoadValues(Connection.LoadCases)
        ' i walks Connection.LoadCases in step with Connection.Outputs, so output k must belong to
        ' load case k, and there must be at least as many load cases as outputs.
        Dim i As Integer = 0
        FailComboBox.Items.Clear()
        If Not Connection Is Nothing Then
            If Not Connection.Outputs Is Nothing Then
                For Each y As EvlaVo.EndPlateBeamColumnOutputs In Connection.Outputs
                    ' Only failing combinations are listed, by the ID of their LoadCase_10. For
                    ' example, with three outputs where only the second fails, i=1 adds
                    ' LoadCases(1).ID and the list holds one entry.
                    If y.ComboFails Then FailComboBox.Items.Add(CType(Connection.LoadCases(i), UILibrary.LoadCase_10).ID)
                    i += 1
                Next
                ' With at least one failure the first entry is selected. Otherwise
                ' SelectedLoadCaseRow is set to 1, and in both cases ShowOutputs then shows the
                ' results.
                If FailComboBox.Items.Count >= 1 Then
                    FailComboBox.SelectedIndex = 0
                Else : SelectedLoadCaseRow = 1
                End If
                ShowOutputs()
            End If
        End If

    End Sub

#End Region

End Class
