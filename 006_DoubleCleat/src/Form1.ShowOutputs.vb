' Fills the output panel of Form1 with the results for the load case the user has selected.
' ShowOutputs reads Connection.Outputs, which holds one BeamColumnDoubleCleatOutputs per entry,
' and picks the entry at SelectedLoadCaseRow. It takes that case's ID from the same position in
' Connection.LoadCases, so the two lists must stay in step. It first scans every output to set the
' failure label. It then writes each strength and its capacity ratio, rounded to three decimals,
' into paired text boxes, and colours each ratio red when it exceeds 1.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Grid Events"
#End Region

#Region "UI"
    Private Sub ShowOutputs()

        If Connection.Outputs Is Nothing Then Exit Sub 'sometimes with grid row events, this can get called before output is generated, no need for show outputs here: will be called in next step with output anyway

        ' Keeps the grid's highlighted row in line with the case whose values are about to be
        ' shown.
        Me.LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)

        'criteria fail text box
        Dim comboFails As Boolean = False

        ' Checks every load case, not just the selected one, and stops at the first output whose
        ' ComboFails is set.
        For Each Output1 As EvlaVo.BeamColumnDoubleCleatOutputs In Connection.Outputs
            If Output1.ComboFails Then
                comboFails = True
                Exit For
            End If
        Next

        ' The label is shown only when no output reports ComboFails. It is set before the lookup
        ' below, so it is updated even if that lookup fails.
        FailureLabel.Visible = Not comboFails

        'output
        Dim Output As EvlaVo.BeamColumnDoubleCleatOutputs

        Try
            ' SelectedLoadCaseRow counts from 1, so row 1 maps to item 0. If the index is out of
            ' range or the cast fails, the method exits and the text boxes keep their previous
            ' values.
            Output = CType(Connection.Outputs.Item(SelectedLoadCaseRow - 1), EvlaVo.BeamColumnDoubleCleatOutputs)

        Catch
            Exit Sub
        End Try

        ' Uses the same zero-based index into LoadCases, so the ID shown belongs to the output
        ' displayed.
        Me.SelectedLoadCaseLabel.Text = CType(Connection.LoadCases.Item(SelectedLoadCaseRow - 1), UILibrary.LoadCaseV).ID


        With Output
            ' Only the moment strength is divided by 1000 before rounding. For example, 12345.6789
            ' displays as 12.346.
            Me.TextBox10.Text = CStr(System.Math.Round(.MomentStrengthAngle / 1000, 3))
            Me.TextBox7.Text = CStr(System.Math.Round(.MomentAngleCapacity, 3))

            Me.TextBox13.Text = CStr(System.Math.Round(.ShearStrengthAngle, 3))
            Me.TextBox14.Text = CStr(System.Math.Round(.ShearAngleCapacity, 3))

            Me.TextBox6.Text = CStr(System.Math.Round(.ShearStrengthColumn, 3))
            Me.TextBox5.Text = CStr(System.Math.Round(.ShearColumnCapacity, 3))

            Me.TextBox11.Text = CStr(System.Math.Round(.BearingStrengthColumn, 3))
            Me.TextBox15.Text = CStr(System.Math.Round(.BearingColumnCapacity, 3))

            Me.TextBox16.Text = CStr(System.Math.Round(.DivulsionStrengthColumnLegChannel, 3))
            Me.TextBox17.Text = CStr(System.Math.Round(.DivulsionColumnLegChannelCapacity, 3))

            Me.TextBox22.Text = CStr(System.Math.Round(.ShearStrengthBeam, 3))
            Me.TextBox21.Text = CStr(System.Math.Round(.ShearBeamCapacity, 3))
            Me.TextBox23.Text = CStr(System.Math.Round(.BearingStrengthBeam, 3))
            Me.TextBox20.Text = CStr(System.Math.Round(.BearingBeamCapacity, 3))
            Me.TextBox19.Text = CStr(System.Math.Round(.DivulsionStrengthBeamLegChannel, 3))
            Me.TextBox18.Text = CStr(System.Math.Round(.DivulsionBeamLegChannelCapacity, 3))

            Me.TextBox25.Text = CStr(System.Math.Round(.DivulsionStrengthBeam, 3))
            Me.TextBox24.Text = CStr(System.Math.Round(.DivulsionBeamCapacity, 3))

            Me.TextBox32.Text = CStr(System.Math.Round(.WeldStrength, 3))
            Me.TextBox31.Text = CStr(System.Math.Round(.WeldCapacity, 3))

            ' A ratio above 1 turns red, and exactly 1 stays black. The test uses the unrounded
            ' value, so 1.0004 displays as 1 but is still red.
            If .MomentAngleCapacity > 1 Then
                Me.TextBox7.ForeColor = Color.Red
            Else
                Me.TextBox7.ForeColor = Color.Black
            End If

            If .ShearAngleCapacity > 1 Then
                Me.TextBox14.ForeColor = Color.Red
            Else
                Me.TextBox14.ForeColor = Color.Black
            End If

            If .ShearColumnCapacity > 1 Then
                Me.TextBox5.ForeColor = Color.Red
            Else
                Me.TextBox5.ForeColor = Color.Black
            End If

            If .BearingColumnCapacity > 1 Then
                Me.TextBox15.ForeColor = Color.Red
            Else
                Me.TextBox15.ForeColor = Color.Black
            End If

            If .DivulsionColumnLegChannelCapacity > 1 Then
                Me.TextBox17.ForeColor = Color.Red
            Else
                Me.TextBox17.ForeColor = Color.Black
            End If

            If .ShearBeamCapacity > 1 Then
                Me.TextBox21.ForeColor = Color.Red
            Else
                Me.TextBox21.ForeColor = Color.Black
            End If

            If .BearingBeamCapacity > 1 Then
                Me.TextBox20.ForeColor = Color.Red
            Else
                Me.TextBox20.ForeColor = Color.Black
            End If

            If .DivulsionBeamLegChannelCapacity > 1 Then
                Me.TextBox18.ForeColor = Color.Red
            Else
                Me.TextBox18.ForeColor = Color.Black
            End If

            If .DivulsionBeamCapacity > 1 Then
                Me.TextBox24.ForeColor = Color.Red
            Else
                Me.TextBox24.ForeColor = Color.Black
            End If

            If .WeldCapacity > 1 Then
                Me.TextBox31.ForeColor = Color.Red
            Else
                Me.TextBox31.ForeColor = Color.Black
            End If
        End With


    End Sub
#End Region

End Class
