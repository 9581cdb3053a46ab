' Connects the form's buttons, menu items, timers and closing event to the connection model in
' Connection and to ExecuteCommand, which takes string commands such as "Draw", "Calculate",
' "Predesign", "SaveFile" and "OpenFile". Results are read from Connection.Outputs, one entry per
' load case. The entry is picked by the 1-based SelectedLoadCaseRow, which the two stepping
' buttons move and ShowOutputs displays. Timer1 widens or narrows the error panel in steps,
' following ShowErrors. Timer2 refreshes DEMO from CheckHasp and loads fixed sample load cases
' while DEMO is set. The closing handler offers to save unsaved changes and then closes DrawForm.
Imports UILibrary
Imports System.ComponentModel
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form"

#End Region

#Region "Form events"

    ''' <summary>
    ''' Makes the left beam connection a mirror of the right one by copying every right-side value
    ''' to the left. Scalar fields are assigned directly, and the beam, haunch, bolt and end-plate
    ''' objects are passed the matching left object as the CopyTo target.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        With Connection.Data
            .abp1_left = .abp1_right
            .abp2_left = .abp2_right
            .ah_fcol_left = .ah_fcol_right
            .BeamRight.CopyTo(.BeamLeft)
            .HaunchRight.CopyTo(.HaunchLeft)
            .BoltsRight.CopyTo(.BoltsLeft)
            .bst_beam_left = .bst_beam_right
            .degrees_left = .degrees_right
            .EndPlateRight.CopyTo(.EndPlateLeft)
            .fy_stiff_beam_left = .fy_stiff_beam_right
            .h_haunch_left = .h_haunch_right
            .Haunch_left = .Haunch_right
            .Lb_left = .Lb_right
            .Stiffener_beam_left = .Stiffener_beam_right
            .Theta_left = .Theta_right
            .tst_beam_left = .tst_beam_right
            .BackingPlateDown_left = .BackingPlateDown_right
            .BackingPlateUp_left = .BackingPlateUp_right
            ' Validation runs after the copy and before the redraw, so the error list and the
            ' drawing both reflect the copied left-side values.
            GetInputErrors()
            ExecuteCommand("Draw")
        End With
    End Sub

    ''' <summary>
    ''' Opens the critical-mechanism dialog for the left side of the selected load case. It does
    ''' nothing when there are no outputs, when Left_Connection is off, or when the first output has
    ''' no left mechanism list.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If (Connection.Outputs.Count = 0) Or (Not Connection.Data.Left_Connection) Then Exit Sub
        If (CType(Connection.Outputs(0), EndPlateBeamColumnOutputs).CriticalMechanisms_left Is Nothing) Then Exit Sub
        Dim critMech As New CriticalMechanisms
        critMech.LanguageIsGreek = Me.LanguageIsGreek
        ' SelectedLoadCaseRow is 1-based, so row 2 reads Outputs(1). The list and the row forces
        ' come from the same output entry, so the dialog shows a matching pair.
        critMech.List = CType(Connection.Outputs(SelectedLoadCaseRow - 1), EndPlateBeamColumnOutputs).CriticalMechanisms_left
        critMech.RowForces = CType(Connection.Outputs(SelectedLoadCaseRow - 1), EndPlateBeamColumnOutputs).V_F_final_left
        critMech.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same dialog for the right side; here the only guard is an empty Outputs collection.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If (Connection.Outputs.Count = 0) Then Exit Sub
        Dim critMech As New CriticalMechanisms
        critMech.LanguageIsGreek = Me.LanguageIsGreek
        critMech.List = CType(Connection.Outputs(SelectedLoadCaseRow - 1), EndPlateBeamColumnOutputs).CriticalMechanisms_right
        critMech.RowForces = CType(Connection.Outputs(SelectedLoadCaseRow - 1), EndPlateBeamColumnOutputs).V_F_final_right
        critMech.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Steps to the next load case, bounded by the number of grid rows in al. With 3 load cases the
    ''' row moves 1→2→3, and further clicks leave it at 3 without refreshing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SelectedLoadCaseRow >= Me.LoadCasesGrid1.al.Count Then Exit Sub
        SelectedLoadCaseRow += 1
        ShowOutputs()
    End Sub

    ''' <summary>
    ''' Steps to the previous load case; the row never goes below 1, the first load case.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If SelectedLoadCaseRow <= 1 Then Exit Sub
        SelectedLoadCaseRow -= 1
        ShowOutputs()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwitchToGreek()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwitchToEnglish()
    End Sub

    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes, so the About form is disposed
    ''' here once the dialog returns.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim About As New AboutForm
        About.LanguageIsGreek = Me.LanguageIsGreek
        About.ShowDialog()
        About.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the error tab strip toggles the panel: it hides the input errors when ShowErrors is
    ''' set and shows them otherwise.
    ''' </summary>
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors Then HideInputErrors() Else ShowInputErrors()
    End Sub

    ''' <summary>
    ''' Keeps TabControl1 15 pixels narrower than its group box. It also brings the group box above
    ''' overlapping controls and lays out the group boxes again for the new size.
    ''' </summary>
    Private Sub GroupBox1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        Me.TabControl1.Width = Me.GroupBox1.Width - 15
        Me.GroupBox1.BringToFront()
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Animates the error panel: each tick changes errorPanelWidth by 40 pixels and pins the right
    ''' edge to Panel2 at a fixed height of 160. Width is clamped to 30..340, and the timer stops at
    ''' the clamp. Expanding from 30 goes 70, 110, …, 310, then 350 is clamped to 340, which takes 8
    ''' ticks.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.ShowErrors Then
            Me.errorPanelWidth += 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Me.Timer1.Stop()
            End If
            ' Setting X to Panel2.Width - errorPanelWidth keeps the panel's right edge flush with Panel2
            ' while its width changes.
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)
        Else
            ' Collapsing mirrors expanding. From 340 the width goes 300, 260, …, 60, then 20 is
            ' clamped to 30 and the timer stops, leaving a 30-pixel strip visible to click.
            Me.errorPanelWidth -= 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Me.Timer1.Stop()
            End If
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes DEMO on every tick from CheckHasp(False). While DEMO holds, each tick replaces
    ''' the load cases with two fixed samples and locks the grid so they cannot be edited.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        DEMO = Not CheckHasp(False)

        If DEMO Then
            Dim lcs As New ArrayList
            lcs.Add(New LoadCase_10("lc1", 500, 120, 80, 60, 50, 40, 20, 70, 30))
            lcs.Add(New LoadCase_10("lc2", 700, 40, 40, 100, 60, 70, 40, 80, 50))
            ' Loading an empty list first clears whatever rows the grid held before the sample
            ' cases are loaded.
            Me.LoadCasesGrid1.LoadValues(New ArrayList)
            Me.LoadCasesGrid1.LoadValues(lcs)
            ' Clone gives Connection an ArrayList separate from lcs. The clone is shallow, so the
            ' LoadCase_10 objects themselves are shared.
            Me.Connection.LoadCases = CType(lcs.Clone, ArrayList)
            Me.LoadCasesGrid1.Enabled = False
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExecuteCommand("OpenFile")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ExecuteCommand("SaveFileAs")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExecuteCommand("SaveFile")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ExecuteCommand("DXF")
    End Sub

    ''' <summary>
    ''' Closing the form raises Form1_Closing, so the unsaved-changes prompts below also apply to
    ''' this menu item.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ExecuteCommand("ShowResults")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

    ''' <summary>
    ''' Moves focus to the form when the pointer enters this text box. The same one-line handler
    ''' repeats for each input text box that follows.
    ''' </summary>
    Private Sub projectTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub connectionTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub hbpTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hbpTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bbpTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbpTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tbpTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbpTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ebpTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ebpTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub abp1_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abp1_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub abp1_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abp1_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub abp2_leftTextBoxTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abp2_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub abp2_rightTextBoxTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abp2_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ah_fcol_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ah_fcol_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ah_fcol_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ah_fcol_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ast_web_colTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ast_web_colTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bst_beam_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bst_beam_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bst_beam_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bst_beam_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bstTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bstTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub degrees_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles degrees_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub degrees_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles degrees_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub dist_st_fbeamTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dist_st_fbeamTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub dist_stiffenersTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dist_stiffenersTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub Extend_col_over_fbeamTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extend_col_over_fbeamTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub Lb_leftTextBoxTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lb_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub Lb_rightTextBoxTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lb_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub Theta_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Theta_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub Theta_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Theta_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tst_beam_leftTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tst_beam_leftTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tst_beam_rightTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tst_beam_rightTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tstTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bsTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tsTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub dist_webplate_over_endplateTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dist_webplate_over_endplateTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub lsTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub aColumnWebPlatesTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aColumnWebPlatesTextBox.MouseEnter
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Runs only when HaspOK is set; otherwise the form closes without prompting and without
    ''' closing DrawForm. Focus moves to GroupBox1 before DataChanged is read.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        If Not HaspOK Then Exit Sub
        Me.GroupBox1.Focus()
        ' The Greek and English branches follow the same logic and differ only in prompt text.
        ' With an opened file the Yes answer runs SaveFile; for a model not yet tied to a file it
        ' runs SaveFileAs. Answering No leaves e.Cancel False, so the form closes without saving.
        If LanguageIsGreek Then
            If bModelOpened And DataChanged Then
                Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            If Not bModelOpened And DataChanged Then
                Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        ' After SaveFileAs, the close is cancelled if DataChanged is still True,
                        ' so the form stays open rather than discarding data that did not get
                        ' saved.
                        e.Cancel = DataChanged
                    Case DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Else
            If bModelOpened And DataChanged Then
                Select Case MessageBox.Show("Do you want to save the changes you made to your project?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            If Not bModelOpened And DataChanged Then
                Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        ' Same rule as the Greek branch: if SaveFileAs leaves DataChanged set,
                        ' closing is cancelled.
                        e.Cancel = DataChanged
                    Case DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If
        ' DrawForm is closed only when no prompt cancelled the close, so a cancelled close leaves
        ' the drawing window open alongside the form.
        If Not e.Cancel Then
            DrawForm.close_me()
        End If
    End Sub

#End Region

End Class
