' Keeps Connection.Data in step with the connection-editing controls on Form1 and refreshes the
' form after each edit. Bound text boxes commit their value when they lose focus, and check boxes
' and combo boxes commit when their state changes. Each accepted change sets the form's
' DataChanged flag and calls GetInputErrors, and most handlers then call ExecuteCommand("Draw").
' Several check box handlers also enable, disable, show or hide the inputs that depend on them.
' RemoveDataBindings detaches the bound controls so the handlers' "DataBindings.Count > 0" guards
' then skip committing.
Imports UILibrary.Forms
Imports EndPlateBeamColumn.ConnectionDB

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Clearing datbindings "
    ''' <summary>
    ''' Clears the bindings of every data-bound input so that new bindings can be added without a
    ''' duplicate-binding error for the same property. After this runs, each handler below finds
    ''' DataBindings.Count = 0 and skips EndCurrentEdit. It does not touch ConnectionTextBox or
    ''' ProjectTextBox, which are copied by hand instead.
    ''' </summary>
    Private Sub RemoveDataBindings()
        Extend_col_over_fbeamTextBox.DataBindings.Clear()
        bstTextBox.DataBindings.Clear()
        tstTextBox.DataBindings.Clear()
        dist_stiffenersTextBox.DataBindings.Clear()
        ast_web_colTextBox.DataBindings.Clear()
        dist_st_fbeamTextBox.DataBindings.Clear()

        'Design check data bindings
        Lateral_Unbraced_FrameCheckBox.DataBindings.Clear()
        NoupperfloorCheckBox.DataBindings.Clear()
        CheckrotationalcapacityCheckBox.DataBindings.Clear()
        Stiffener_overCheckBox.DataBindings.Clear()
        Stiffener_belowCheckBox.DataBindings.Clear()
        fystiffComboBox.DataBindings.Clear()

        'Column web connection data bindings
        Left_ConnectionCheckBox.DataBindings.Clear()
        UseOfColumnWebPlatesCheckBox.DataBindings.Clear()
        lsTextBox.DataBindings.Clear()
        bsTextBox.DataBindings.Clear()
        tsTextBox.DataBindings.Clear()
        dist_webplate_over_endplateTextBox.DataBindings.Clear()
        aColumnWebPlatesTextBox.DataBindings.Clear()

        'Backing plate data bindings
        BackingPlatesSteelQualityComboBox.DataBindings.Clear()
        hbpTextBox.DataBindings.Clear()
        bbpTextBox.DataBindings.Clear()
        tbpTextBox.DataBindings.Clear()
        ebpTextBox.DataBindings.Clear()

        ' Left beam inputs, including the left haunch and left backing plates. These are the same
        ' controls that Left_ConnectionCheckBox_CheckedChanged enables, clears or unchecks.
        degrees_leftTextBox.DataBindings.Clear()
        bst_beam_leftTextBox.DataBindings.Clear()
        tst_beam_leftTextBox.DataBindings.Clear()
        LeftHaunchCheckBox.DataBindings.Clear()
        Stiffener_beam_leftCheckBox.DataBindings.Clear()
        fy_stiff_beam_leftComboBox.DataBindings.Clear()
        ah_fcol_leftTextBox.DataBindings.Clear()
        Lb_leftTextBox.DataBindings.Clear()
        abp1_leftTextBox.DataBindings.Clear()
        abp2_leftTextBox.DataBindings.Clear()
        Theta_leftTextBox.DataBindings.Clear()
        h_haunch_leftTextBox.DataBindings.Clear()
        BackingPlateDown_leftCheckBox.DataBindings.Clear()
        BackingPlateUp_leftCheckBox.DataBindings.Clear()


        ' Right beam inputs, which mirror the left group one for one.
        degrees_rightTextBox.DataBindings.Clear()
        bst_beam_rightTextBox.DataBindings.Clear()
        tst_beam_rightTextBox.DataBindings.Clear()
        RightHaunchCheckBox.DataBindings.Clear()
        Stiffener_beam_rightCheckBox.DataBindings.Clear()
        fy_stiff_beam_rightComboBox.DataBindings.Clear()
        ah_fcol_rightTextBox.DataBindings.Clear()
        Lb_rightTextBox.DataBindings.Clear()
        abp1_rightTextBox.DataBindings.Clear()
        abp2_rightTextBox.DataBindings.Clear()
        Theta_rightTextBox.DataBindings.Clear()
        h_haunch_rightTextBox.DataBindings.Clear()
        BackingPlateDown_rightCheckBox.DataBindings.Clear()
        BackingPlateUp_rightCheckBox.DataBindings.Clear()

    End Sub

#End Region

#Region " Data Validation "

    ''' <summary>
    ''' The name is not data-bound and is copied into Connection by hand.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.LostFocus
        ' Modified is True only after the user has edited the text since it was last reset.
        ' Tabbing through the box without typing leaves Connection and DataChanged untouched.
        If ConnectionTextBox.Modified = True Then
            'sender.modified = true indicates that the user has changed
            'the contents of the textbox  
            ConnectionTextBox.Modified = False
            ' Set before GetInputErrors runs, so the flag is already raised whatever the error
            ' check finds.
            DataChanged = True
            ' With no binding, this assignment is the only way the typed name reaches Connection.
            Connection.ConnectionName = ConnectionTextBox.Text

            ' Re-runs the error check with the new name. Unlike the numeric handlers, no redraw is
            ' requested.
            GetInputErrors()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as ConnectionTextBox_LostFocus, but for Connection.ProjectName.
    ''' </summary>
    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.LostFocus
        If ProjectTextBox.Modified = True Then
            'sender.modified = true indicates that the user has changed
            'the contents of the textbox  
            ProjectTextBox.Modified = False
            DataChanged = True
            Connection.ProjectName = ProjectTextBox.Text

            GetInputErrors()
        End If
    End Sub
   
    ''' <summary>
    ''' Pattern shared by every numeric LostFocus handler below: snapshot the stored value, commit
    ''' the text through its binding, then act if the value changed or the user typed anything.
    ''' </summary>
    Private Sub Theta_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Theta_rightTextBox.LostFocus
        ' Must be read before EndCurrentEdit, because the commit overwrites the stored value that
        ' is compared below.
        Dim s As Double = Connection.Data.Theta_right
        ' Pushes the text box contents into the bound source now instead of waiting for the
        ' binding's own update. The guard skips this after RemoveDataBindings has run.
        If Theta_rightTextBox.DataBindings.Count > 0 Then Theta_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' VB evaluates this as (Theta_right = s) = False, that is, "the value changed". For
        ' example, s = 10 and the user types 12: (12 = 10) = False gives True. The Or Modified
        ' part also accepts an edit that leaves the value equal, such as retyping 10.
        If Connection.Data.Theta_right = s = False Or Theta_rightTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            Theta_rightTextBox.Modified = False
            DataChanged = True

            ' Errors are recomputed before the drawing is refreshed, so both use the value just
            ' committed.
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Left-side twin of Theta_rightTextBox_LostFocus. The box is only visible while
    ''' LeftHaunchCheckBox is checked.
    ''' </summary>
    Private Sub Theta_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Theta_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.Theta_left
        If Theta_leftTextBox.DataBindings.Count > 0 Then Theta_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' For example, Theta_left stored as 5 and the user types 7.5: (7.5 = 5) = False gives
        ' True, so the form is marked changed and redrawn.
        If Connection.Data.Theta_left = s = False Or Theta_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            Theta_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' bs is one of the five column web plate inputs, which are enabled only while
    ''' UseOfColumnWebPlatesCheckBox is checked.
    ''' </summary>
    Private Sub bsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsTextBox.LostFocus
        Dim s As Double = Connection.Data.bs
        If bsTextBox.DataBindings.Count > 0 Then bsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' The comparison is an exact Double equality, so any committed difference, however small,
        ' counts as a change.
        If Connection.Data.bs = s = False Or bsTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            bsTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same commit-and-compare pattern for ts, another column web plate input.
    ''' </summary>
    Private Sub tsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsTextBox.LostFocus
        Dim s As Double = Connection.Data.ts
        If tsTextBox.DataBindings.Count > 0 Then tsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.ts = s = False Or tsTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            tsTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
   
    ''' <summary>
    ''' Same pattern for dist_webplate_over_endplate, enabled together with the other web plate
    ''' inputs.
    ''' </summary>
    Private Sub dist_webplate_over_endplateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dist_webplate_over_endplateTextBox.LostFocus
        Dim s As Double = Connection.Data.dist_webplate_over_endplate
        If dist_webplate_over_endplateTextBox.DataBindings.Count > 0 Then dist_webplate_over_endplateTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' If the commit stores the same number as before and the user never typed, both sides are
        ' False and the handler does nothing.
        If Connection.Data.dist_webplate_over_endplate = s = False Or dist_webplate_over_endplateTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            dist_webplate_over_endplateTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for ls, a column web plate input.
    ''' </summary>
    Private Sub lsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsTextBox.LostFocus
        Dim s As Double = Connection.Data.ls
        If lsTextBox.DataBindings.Count > 0 Then lsTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.ls = s = False Or lsTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            lsTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for aColumnWebPlates, the last of the five web plate inputs toggled by
    ''' UseOfColumnWebPlatesCheckBox.
    ''' </summary>
    Private Sub aColumnWebPlatesTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aColumnWebPlatesTextBox.LostFocus
        Dim s As Double = Connection.Data.aColumnWebPlates
        If aColumnWebPlatesTextBox.DataBindings.Count > 0 Then aColumnWebPlatesTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.aColumnWebPlates = s = False Or aColumnWebPlatesTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            aColumnWebPlatesTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Backing plate dimension. These inputs sit in GroupBox11, which is enabled while any of the
    ''' four backing plate check boxes is set.
    ''' </summary>
    Private Sub hbpTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles hbpTextBox.LostFocus
        Dim s As Double = Connection.Data.Hbp
        If hbpTextBox.DataBindings.Count > 0 Then hbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' Reads Connection.Data.Hbp, so the Text binding of hbpTextBox must write to that property
        ' for the change test to see the edit.
        If Connection.Data.Hbp = s = False Or hbpTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            hbpTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the backing plate value bbp.
    ''' </summary>
    Private Sub bbpTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bbpTextBox.LostFocus
        Dim s As Double = Connection.Data.bbp
        If bbpTextBox.DataBindings.Count > 0 Then bbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.bbp = s = False Or bbpTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            bbpTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the backing plate value Tbp.
    ''' </summary>
    Private Sub tbpTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpTextBox.LostFocus
        Dim s As Double = Connection.Data.Tbp
        If tbpTextBox.DataBindings.Count > 0 Then tbpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.Tbp = s = False Or tbpTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            tbpTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the backing plate value ebp.
    ''' </summary>
    Private Sub ebpTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ebpTextBox.LostFocus
        Dim s As Double = Connection.Data.ebp
        If ebpTextBox.DataBindings.Count > 0 Then ebpTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.ebp = s = False Or ebpTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            ebpTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Right-side backing plate value abp1_right, with the same snapshot, commit and compare steps.
    ''' </summary>
    Private Sub abp1_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles abp1_rightTextBox.LostFocus
        Dim s As Double = Connection.Data.abp1_right
        If abp1_rightTextBox.DataBindings.Count > 0 Then abp1_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.abp1_right = s = False Or abp1_rightTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            abp1_rightTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for abp2_right.
    ''' </summary>
    Private Sub abp2_rightTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles abp2_rightTextBox.LostFocus
        Dim s As Double = Connection.Data.abp2_right
        If abp2_rightTextBox.DataBindings.Count > 0 Then abp2_rightTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.abp2_right = s = False Or abp2_rightTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            abp2_rightTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Left-side counterpart of abp1_rightTextBox_LostFocus.
    ''' </summary>
    Private Sub abp1_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles abp1_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.abp1_left
        If abp1_leftTextBox.DataBindings.Count > 0 Then abp1_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.abp1_left = s = False Or abp1_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            abp1_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Left-side counterpart of abp2_rightTextBox_LostFocus.
    ''' </summary>
    Private Sub abp2_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles abp2_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.abp2_left
        If abp2_leftTextBox.DataBindings.Count > 0 Then abp2_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.abp2_left = s = False Or abp2_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            abp2_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for Extend_col_over_fbeam, which is always enabled in this file.
    ''' </summary>
    Private Sub Extend_col_over_fbeamTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Extend_col_over_fbeamTextBox.LostFocus
        Dim s As Double = Connection.Data.Extend_col_over_fbeam
        If Extend_col_over_fbeamTextBox.DataBindings.Count > 0 Then Extend_col_over_fbeamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.Extend_col_over_fbeam = s = False Or Extend_col_over_fbeamTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            Extend_col_over_fbeamTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for bst. Its value is committed and redrawn even though no handler here enables
    ''' or disables this box.
    ''' </summary>
    Private Sub bstTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bstTextBox.LostFocus
        Dim s As Double = Connection.Data.bst
        If bstTextBox.DataBindings.Count > 0 Then bstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.bst = s = False Or bstTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            bstTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' tst is enabled only while Stiffener_over or Stiffener_below is set; see the stiffener
    ''' handlers below.
    ''' </summary>
    Private Sub tstTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstTextBox.LostFocus
        Dim s As Double = Connection.Data.tst
        If tstTextBox.DataBindings.Count > 0 Then tstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.tst = s = False Or tstTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            tstTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for dist_stiffeners, one of the four inputs tied to the stiffener check boxes.
    ''' </summary>
    Private Sub dist_stiffenersTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dist_stiffenersTextBox.LostFocus
        Dim s As Double = Connection.Data.dist_stiffeners
        If dist_stiffenersTextBox.DataBindings.Count > 0 Then dist_stiffenersTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.dist_stiffeners = s = False Or dist_stiffenersTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            dist_stiffenersTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for ast_web_col, another stiffener-dependent input.
    ''' </summary>
    Private Sub ast_web_colTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ast_web_colTextBox.LostFocus
        Dim s As Double = Connection.Data.ast_web_col
        If ast_web_colTextBox.DataBindings.Count > 0 Then ast_web_colTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.ast_web_col = s = False Or ast_web_colTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            ast_web_colTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for dist_st_fbeam, the last stiffener-dependent input.
    ''' </summary>
    Private Sub dist_st_fbeamTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dist_st_fbeamTextBox.LostFocus
        Dim s As Double = Connection.Data.dist_st_fbeam
        If dist_st_fbeamTextBox.DataBindings.Count > 0 Then dist_st_fbeamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.dist_st_fbeam = s = False Or dist_st_fbeamTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            dist_st_fbeamTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Check box pattern: commit Checked through the binding, repaint, raise DataChanged, then
    ''' re-check errors. No explicit Connection.Data assignment and no redraw happen here, so the
    ''' stored value comes only through the binding.
    ''' </summary>
    Private Sub Lateral_Unbraced_FrameCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lateral_Unbraced_FrameCheckBox.CheckedChanged
        If Lateral_Unbraced_FrameCheckBox.DataBindings.Count > 0 Then Lateral_Unbraced_FrameCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        Lateral_Unbraced_FrameCheckBox.Invalidate()
        DataChanged = True

        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Stores the flag directly as well as through the binding, so Connection.Data stays correct
    ''' after RemoveDataBindings. The stored flag then drives the enabled state of the web plate
    ''' inputs.
    ''' </summary>
    Private Sub UseOfColumnWebPlatesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                        UseOfColumnWebPlatesCheckBox.CheckedChanged
        If UseOfColumnWebPlatesCheckBox.DataBindings.Count > 0 Then UseOfColumnWebPlatesCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        ' Assigning after EndCurrentEdit means the explicit value wins if the two ever differ.
        If UseOfColumnWebPlatesCheckBox.Checked = True Then
            Connection.Data.UseOfColumnWebPlates = True
        Else
            Connection.Data.UseOfColumnWebPlates = False
        End If

        UseOfColumnWebPlatesCheckBox.Invalidate()
        DataChanged = True

        ' Reads the stored flag rather than the check box, so the enabled state always follows
        ' what was just written.
        If Connection.Data.UseOfColumnWebPlates = True Then
            bsTextBox.Enabled = True
            tsTextBox.Enabled = True
            dist_webplate_over_endplateTextBox.Enabled = True
            lsTextBox.Enabled = True
            aColumnWebPlatesTextBox.Enabled = True

            Label74.Visible = True
            Label85.Visible = True
            TextBox11.Visible = True
        Else
            ' Disabled boxes keep their last values in Connection.Data. Only editing is blocked.
            bsTextBox.Enabled = False
            tsTextBox.Enabled = False
            dist_webplate_over_endplateTextBox.Enabled = False
            lsTextBox.Enabled = False
            aColumnWebPlatesTextBox.Enabled = False

            Label74.Visible = False
            Label85.Visible = False
            TextBox11.Visible = False
        End If
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Stiffener_over and Stiffener_below share one rule: the stiffener inputs are enabled when
    ''' either flag is True. Both handlers recompute it from Connection.Data, so the result does not
    ''' depend on which box changed last.
    ''' </summary>
    Private Sub Stiffener_overCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stiffener_overCheckBox.CheckedChanged
        If Stiffener_overCheckBox.DataBindings.Count > 0 Then Stiffener_overCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_overCheckBox.Checked = True Then
            Connection.Data.Stiffener_over = True
        Else
            Connection.Data.Stiffener_over = False
        End If

        Stiffener_overCheckBox.Invalidate()
        DataChanged = True

        ' For example, Stiffener_over unchecked while Stiffener_below is True: False Or True gives
        ' True, so GroupBox9 and the four inputs stay enabled.
        If Connection.Data.Stiffener_over = True Or Connection.Data.Stiffener_below = True Then
            GroupBox9.Enabled = True

            tstTextBox.Enabled = True
            ast_web_colTextBox.Enabled = True
            dist_st_fbeamTextBox.Enabled = True
            dist_stiffenersTextBox.Enabled = True
        Else
            GroupBox9.Enabled = False

            tstTextBox.Enabled = False
            ast_web_colTextBox.Enabled = False
            dist_st_fbeamTextBox.Enabled = False
            dist_stiffenersTextBox.Enabled = False
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Mirror of Stiffener_overCheckBox_CheckedChanged, writing Stiffener_below instead.
    ''' </summary>
    Private Sub Stiffener_belowCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stiffener_belowCheckBox.CheckedChanged
        If Stiffener_belowCheckBox.DataBindings.Count > 0 Then Stiffener_belowCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Stiffener_belowCheckBox.Checked = True Then
            Connection.Data.Stiffener_below = True
        Else
            Connection.Data.Stiffener_below = False
        End If

        Stiffener_belowCheckBox.Invalidate()
        DataChanged = True

        ' For example, both boxes now unchecked: False Or False gives False, so tst, ast_web_col,
        ' dist_st_fbeam and dist_stiffeners are disabled.
        If Connection.Data.Stiffener_over = True Or Connection.Data.Stiffener_below = True Then
            GroupBox9.Enabled = True

            tstTextBox.Enabled = True
            ast_web_colTextBox.Enabled = True
            dist_st_fbeamTextBox.Enabled = True
            dist_stiffenersTextBox.Enabled = True
        Else
            GroupBox9.Enabled = False

            tstTextBox.Enabled = False
            ast_web_colTextBox.Enabled = False
            dist_st_fbeamTextBox.Enabled = False
            dist_stiffenersTextBox.Enabled = False
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Relies on the binding alone to store the flag, then redraws.
    ''' </summary>
    Private Sub NoupperfloorCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoupperfloorCheckBox.CheckedChanged
        If NoupperfloorCheckBox.DataBindings.Count > 0 Then NoupperfloorCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        NoupperfloorCheckBox.Invalidate()
        DataChanged = True

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Stores CheckRotationalCapacity directly and shows Label21 and Label23 only while it is set.
    ''' </summary>
    Private Sub CheckrotationalcapacityCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckrotationalcapacityCheckBox.CheckedChanged
        If CheckrotationalcapacityCheckBox.DataBindings.Count > 0 Then CheckrotationalcapacityCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        CheckrotationalcapacityCheckBox.Invalidate()

        If CheckrotationalcapacityCheckBox.Checked = True Then
            Connection.Data.CheckRotationalCapacity = True
            Label21.Visible = True
            Label23.Visible = True

        Else
            Connection.Data.CheckRotationalCapacity = False
            Label21.Visible = False
            Label23.Visible = False
        End If

        DataChanged = True

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Each backing plate check box sets its own flag and picture, then recomputes two shared
    ''' states. GroupBox11 is enabled if any of the four flags is set. Label83 (left) or Label82
    ''' (right) is visible if either box on that side is checked.
    ''' </summary>
    Private Sub BackingPlateDown_leftCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackingPlateDown_leftCheckBox.CheckedChanged
        If BackingPlateDown_leftCheckBox.DataBindings.Count > 0 Then BackingPlateDown_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        BackingPlateDown_leftCheckBox.Invalidate()
        DataChanged = True
        ' DataChanged is raised before the flag is written, which is harmless because nothing
        ' reads it in between.
        If BackingPlateDown_leftCheckBox.Checked = True Then
            Connection.Data.BackingPlateDown_left = True
            PictureBox16.Visible = True
        Else
            Connection.Data.BackingPlateDown_left = False
            PictureBox16.Visible = False
        End If

        ' All four flags come from Connection.Data, so a right-side flag still set keeps
        ' GroupBox11 enabled when both left boxes are cleared.
        If Connection.Data.BackingPlateDown_left = True Or Connection.Data.BackingPlateUp_left = True Or Connection.Data.BackingPlateDown_right = True Or Connection.Data.BackingPlateUp_right = True Then
            GroupBox11.Enabled = True
        Else
            GroupBox11.Enabled = False
        End If

        ' The side label reads the check boxes, not Connection.Data, and covers only the left
        ' pair.
        If BackingPlateDown_leftCheckBox.Checked = True Or BackingPlateUp_leftCheckBox.Checked = True Then
            Label83.Visible = True
        Else
            Label83.Visible = False
        End If
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Same as the Down_left handler, but for BackingPlateUp_left and PictureBox15.
    ''' </summary>
    Private Sub BackingPlateUp_leftCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackingPlateUp_leftCheckBox.CheckedChanged
        If BackingPlateUp_leftCheckBox.DataBindings.Count > 0 Then BackingPlateUp_leftCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        BackingPlateUp_leftCheckBox.Invalidate()

        DataChanged = True
        If BackingPlateUp_leftCheckBox.Checked = True Then
            Connection.Data.BackingPlateUp_left = True
            PictureBox15.Visible = True
        Else
            Connection.Data.BackingPlateUp_left = False
            PictureBox15.Visible = False
        End If

        ' For example, Up_left True and the other three False: the Or chain is True and GroupBox11
        ' is enabled.
        If Connection.Data.BackingPlateDown_left = True Or Connection.Data.BackingPlateUp_left = True Or Connection.Data.BackingPlateDown_right = True Or Connection.Data.BackingPlateUp_right = True Then
            GroupBox11.Enabled = True
        Else
            GroupBox11.Enabled = False
        End If

        If BackingPlateDown_leftCheckBox.Checked = True Or BackingPlateUp_leftCheckBox.Checked = True Then
            Label83.Visible = True
        Else
            Label83.Visible = False
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Right-side counterpart, writing BackingPlateDown_right and toggling PictureBox14. The side
    ''' label is Label82.
    ''' </summary>
    Private Sub BackingPlateDown_rightCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackingPlateDown_rightCheckBox.CheckedChanged
        If BackingPlateDown_rightCheckBox.DataBindings.Count > 0 Then BackingPlateDown_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        BackingPlateDown_rightCheckBox.Invalidate()
        DataChanged = True

        If BackingPlateDown_rightCheckBox.Checked = True Then
            Connection.Data.BackingPlateDown_right = True
            PictureBox14.Visible = True
        Else
            Connection.Data.BackingPlateDown_right = False
            PictureBox14.Visible = False
        End If

        If Connection.Data.BackingPlateDown_left = True Or Connection.Data.BackingPlateUp_left = True Or Connection.Data.BackingPlateDown_right = True Or Connection.Data.BackingPlateUp_right = True Then
            GroupBox11.Enabled = True
        Else
            GroupBox11.Enabled = False
        End If

        If BackingPlateDown_rightCheckBox.Checked = True Or BackingPlateUp_rightCheckBox.Checked = True Then
            Label82.Visible = True
        Else
            Label82.Visible = False
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Right-side counterpart, writing BackingPlateUp_right and toggling PictureBox13.
    ''' </summary>
    Private Sub BackingPlateUp_rightCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackingPlateUp_rightCheckBox.CheckedChanged
        If BackingPlateUp_rightCheckBox.DataBindings.Count > 0 Then BackingPlateUp_rightCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        BackingPlateUp_rightCheckBox.Invalidate()
        DataChanged = True

        If BackingPlateUp_rightCheckBox.Checked = True Then
            Connection.Data.BackingPlateUp_right = True
            PictureBox13.Visible = True
        Else
            Connection.Data.BackingPlateUp_right = False
            PictureBox13.Visible = False
        End If

        If Connection.Data.BackingPlateDown_left = True Or Connection.Data.BackingPlateUp_left = True Or Connection.Data.BackingPlateDown_right = True Or Connection.Data.BackingPlateUp_right = True Then
            GroupBox11.Enabled = True
        Else
            GroupBox11.Enabled = False
        End If

        ' For example, Down_right checked and Up_right unchecked: True Or False gives True, so
        ' Label82 stays visible.
        If BackingPlateDown_rightCheckBox.Checked = True Or BackingPlateUp_rightCheckBox.Checked = True Then
            Label82.Visible = True
        Else
            Label82.Visible = False
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Maps a grade name to the number in it, for example "S355" sets fy_stiff = 355. Any other
    ''' text leaves fy_stiff unchanged but still raises DataChanged. No redraw is requested.
    ''' </summary>
    Private Sub fystiffComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fystiffComboBox.SelectedIndexChanged
        Select Case fystiffComboBox.Text
            Case "S235"
                Connection.Data.fy_stiff = 235
            Case "S275"
                Connection.Data.fy_stiff = 275
            Case "S355"
                Connection.Data.fy_stiff = 355
            Case "S420"
                Connection.Data.fy_stiff = 420
            Case "S460"
                Connection.Data.fy_stiff = 460



        End Select
        DataChanged = True
        GetInputErrors()

    End Sub


    ''' <summary>
    ''' Stores the selected text itself, with no mapping and no redraw.
    ''' </summary>
    Private Sub BackingPlatesSteelQualityComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackingPlatesSteelQualityComboBox.SelectedIndexChanged
        Connection.Data.BackingPlateSteelQuality = BackingPlatesSteelQualityComboBox.Text
        DataChanged = True
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' While bOpening is True, ChangeColNr is skipped, so the load-case grid is only adjusted for
    ''' user-driven changes.
    ''' </summary>
    Private Sub Left_ConnectionCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Left_ConnectionCheckBox.CheckedChanged

        If Not bOpening Then
            LoadCasesGrid1.ChangeColNr(Left_ConnectionCheckBox.Checked)
        End If

        If Left_ConnectionCheckBox.DataBindings.Count > 0 Then Left_ConnectionCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        DataChanged = True

        ' The previous picture is kept so it can be disposed only after PictureBox2 holds the new
        ' one. The box therefore never shows a disposed image, and the file handle FromFile keeps
        ' open is released.
        Dim oldImage As System.Drawing.Image = PictureBox2.Image
        If Left_ConnectionCheckBox.Checked = True Then
            Connection.Data.Left_Connection = True
            ' The image path is built from the application folder. If the file is missing,
            ' FromFile throws and the rest of the handler, including the dispose, does not run.
            PictureBox2.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "leftconnection.jpg"))
            TabPage2.Enabled = True
            TabPage3.Enabled = True
            TabPage4.Enabled = True
            TabPage5.Enabled = True
            GroupBox5.Visible = True
            Button8.Enabled = True
            BackingPlateDown_leftCheckBox.Enabled = True
            BackingPlateUp_leftCheckBox.Enabled = True
        Else
            ' The left haunch and left beam stiffener flags are cleared in the data first, before
            ' the matching check boxes are unchecked.
            Connection.Data.Left_Connection = False
            Connection.Data.Haunch_left = False
            Connection.Data.Stiffener_beam_left = False
            PictureBox2.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "noleftconnection.jpg"))
            TabPage2.Enabled = False
            TabPage3.Enabled = False
            TabPage4.Enabled = False
            TabPage5.Enabled = False
            GroupBox5.Visible = False
            Left_ConnectionCheckBox.Invalidate()
            ' Unchecking fires LeftHaunchCheckBox_CheckedChanged if the box was checked. That
            ' handler hides the haunch inputs and itself calls GetInputErrors and Draw.
            LeftHaunchCheckBox.Checked = False
            GetInputErrors()
            Stiffener_beam_leftCheckBox.Checked = False
            Button8.Enabled = False
            ' Unchecking these fires the backing plate handlers, which clear the left flags, hide
            ' the pictures and recompute GroupBox11 and Label83. They are disabled only
            ' afterwards.
            BackingPlateDown_leftCheckBox.Checked = False
            BackingPlateUp_leftCheckBox.Checked = False
            BackingPlateDown_leftCheckBox.Enabled = False
            BackingPlateUp_leftCheckBox.Enabled = False
        End If
        ' Disposes the replaced picture now that PictureBox2 no longer references it.
        If oldImage IsNot Nothing Then oldImage.Dispose()

        Left_ConnectionCheckBox.Invalidate()

        ' Runs again after all dependent boxes have been reset, so the final error list reflects
        ' the cleared left side.
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Same commit-and-compare pattern as Theta_rightTextBox_LostFocus, for degrees_left.
    ''' </summary>
    Private Sub degrees_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles degrees_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.degrees_left
        If degrees_leftTextBox.DataBindings.Count > 0 Then degrees_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.degrees_left = s = False Or degrees_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            degrees_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for bst_beam_left.
    ''' </summary>
    Private Sub bst_beam_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bst_beam_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.bst_beam_left
        If bst_beam_leftTextBox.DataBindings.Count > 0 Then bst_beam_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' For example, s = 120 and the user types 150: (150 = 120) = False gives True, so errors
        ' are recomputed and the drawing refreshed.
        If Connection.Data.bst_beam_left = s = False Or bst_beam_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            bst_beam_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for tst_beam_left.
    ''' </summary>
    Private Sub tst_beam_leftTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tst_beam_leftTextBox.LostFocus
        Dim s As Double = Connection.Data.tst_beam_left
        If tst_beam_leftTextBox.DataBindings.Count > 0 Then tst_beam_leftTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.tst_beam_left = s = False Or tst_beam_leftTextBox.Modified = True Then
            'if s not equal to the contents of the textbox then
            'the user has changed the contents of the texbox.
            tst_beam_leftTextBox.Modified = False
            DataChanged = True

            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Stores Haunch_left directly and shows the haunch inputs (ah_fcol_left, Theta_left,
    ''' h_haunch_left with their labels and picture) only while it is set. Hidden inputs keep their
    ''' values in Connection.Data.
    ''' </summary>
    Private Sub LeftHaunchCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftHaunchCheckBox.CheckedChanged

        If LeftHaunchCheckBox.DataBindings.Count > 0 Then LeftHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        DataChanged = True

        If LeftHaunchCheckBox.Checked = True Then
            Connection.Data.Haunch_left = True
            LeftHaunchControl.Visible = True
            Label46.Visible = True
            Label47.Visible = True
            ah_fcol_leftTextBox.Visible = True
            Label7.Visible = True
            Label9.Visible = True
            Theta_leftTextBox.Visible = True
            PictureBox10.Visible = True
            h_haunch_leftTextBox.Visible = True
            Label14.Visible = True
        Else
            Connection.Data.Haunch_left = False
            LeftHaunchControl.Visible = False
            Label46.Visible = False
            Label47.Visible = False
            ah_fcol_leftTextBox.Visible = False
            Label7.Visible = False
            Label9.Visible = False
            Theta_leftTextBox.Visible = False
            PictureBox10.Visible = False
            h_haunch_leftTextBox.Visible = False
            Label14.Visible = False
        End If

        ' Errors and drawing are refreshed after the visibility change, so both see the new
        ' Haunch_left value.
        LeftHaunchCheckBox.Invalidate()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

#End Region


End Class
