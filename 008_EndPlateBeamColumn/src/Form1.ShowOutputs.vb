' Fills the form's result controls for the load case picked in LoadCasesGrid1, reading the
' matching EndPlateBeamColumnOutputs from Connection.Outputs. The row number is 1-based, and
' Connection.Outputs and Connection.LoadCases are both read at SelectedLoadCaseRow - 1, so the
' code relies on the two lists staying aligned. The method first scans every output for a failing
' combination, then shows the global checks, then the right connection, and then the left
' connection only when Connection.Data.Left_Connection is set. Utilisation ratios above 1 turn
' their text box red, and each message is chosen in Greek or English from LanguageIsGreek. Option
' Strict Off lets Double results be assigned straight to Text properties.
Option Strict Off
Option Explicit On
Imports UILibrary
Imports EvlaVo
Imports System.Math
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Outputs Methods"


    ''' <summary>
    ''' Refreshes the results panel. It runs the layout step first, then stops early if nothing has
    ''' been computed or if the selected row has no output.
    ''' </summary>
    Private Sub ShowOutputs()
        ' Runs before the Outputs check, so the group boxes are laid out even when no results
        ' exist yet.
        SetGroupBoxesPosition()
        ' With no outputs, the buttons, grid selection and result controls are left exactly as
        ' they were.
        If Connection.Outputs Is Nothing Then Return
        Button6.Enabled = True
        Button7.Enabled = True
        ' Keeps the grid highlight on the same row whose results are about to be shown.
        LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)

        ' The failure flag covers all load cases, not just the selected one. The loop stops at the
        ' first output whose ComboFails is set.
        Dim failure As Boolean = False
        For Each temp As EndPlateBeamColumnOutputs In Connection.Outputs
            If temp.ComboFails Then
                failure = True
                Exit For
            End If
        Next
        ' FailureLabel is visible only when no output fails. For example, with three load cases
        ' where the second fails, the label is hidden whichever row is selected.
        FailureLabel.Visible = Not (failure)
        Dim Output As EndPlateBeamColumnOutputs
        ' Any exception while fetching the output ends the method quietly and leaves the previous
        ' values on screen. For example, a SelectedLoadCaseRow of 0 gives index -1, which an array
        ' or list rejects.
        Try
            Output = Connection.Outputs(SelectedLoadCaseRow - 1)
        Catch
            Return
        End Try


        ' The cast sits outside the Try above, so the load case at this index must be a
        ' LoadCase_10 for the method to go on.
        SelectedLoadCaseLabel.Text = CType(Connection.LoadCases(SelectedLoadCaseRow - 1), LoadCase_10).ID

        With Output


            ' An empty first dimension means no bolt row in tension on that side. Because of the
            ' ElseIf, at most one modal warning appears per call, and the left side is only
            ' checked when the right side has rows.
            If (.V_F_final_right.GetLength(0) = 0) Then
                If (LanguageIsGreek) Then
                    System.Windows.Forms.MessageBox.Show("Προσοχή! Η πλαστική ανάλυση δεν εντόπισε καμία εφελκυόμενη σειρά κοχλιών στη δεξιά σύνδεση, ελέγξτε τη γεωμετρία της σύνδεσης.", "Προειδοποίηση", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Else
                    System.Windows.Forms.MessageBox.Show("Warning! Plastic analysis did not find any bolt row under tension in right connection, please check connection's geometry.", "Warning", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                End If
            ElseIf (Connection.Data.Left_Connection) AndAlso (.V_F_final_left.GetLength(0) = 0) Then
                If (LanguageIsGreek) Then
                    System.Windows.Forms.MessageBox.Show("Προσοχή! Η πλαστική ανάλυση δεν εντόπισε καμία εφελκυόμενη σειρά κοχλιών στην αριστερή σύνδεση, ελέγξτε τη γεωμετρία της σύνδεσης.", "Προειδοποίηση", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Else
                    System.Windows.Forms.MessageBox.Show("Warning! Plastic analysis did not find any bolt row under tension in left connection, please check connection's geometry.", "Warning", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                End If
            End If

            ' Rounding to three places happens before the implicit conversion to text. The colour
            ' test below uses the unrounded value, so 1.0004 is displayed as 1 but still shown in
            ' red, while exactly 1 stays black.
            TextBox2.Text = System.Math.Round(.Moment_Capacity_Total, 3)
            If .Moment_Capacity_Total > 1 Then
                TextBox2.ForeColor = Drawing.Color.Red
            Else
                TextBox2.ForeColor = Drawing.Color.Black
            End If


            ' The weld-to-column-plates ratio follows the same rule: above 1 is red, 1 or below is
            ' black.
            TextBox11.Text = System.Math.Round(.WeldColumnPlatesCapacity, 3)
            If .WeldColumnPlatesCapacity > 1 Then
                TextBox11.ForeColor = Drawing.Color.Red
            Else
                TextBox11.ForeColor = Drawing.Color.Black
            End If

            ' Label85 is always rewritten, in red with a pointer to the calculation sheet when the
            ' web plate distances fail, and in black otherwise.
            If (Output.FailColumnWebPlate_distances) Then
                Label85.ForeColor = System.Drawing.Color.Red
                If Me.LanguageIsGreek Then
                    Label85.Text = "Οι διαστάσεις των ελασμάτων κορμού υποστυλώματος δεν επαρκούν, δείτε το τεύχος για λεπτομέρειες"
                Else
                    Label85.Text = "Column web plates dimensions are not sufficient, check calculation sheet for details"
                End If
            Else
                Label85.ForeColor = System.Drawing.Color.Black
                If Me.LanguageIsGreek Then
                    Label85.Text = "Οι διαστάσεις των ελασμάτων κορμού υποστυλώματος επαρκούν"
                Else
                    Label85.Text = "Column web plates dimensions are sufficient"
                End If
            End If

            'Right Connection Output Presentation


            TextBox22.Text = Round(.MRd_right, 3)

            ' The right-side values are written in pairs: resistance then ratio for moment
            ' (TextBox22/21) and shear (TextBox20/19), then rotation, weld ratio and bolt
            ' interaction ratio. The ratio boxes are coloured further down.
            TextBox21.Text = System.Math.Round(.Moment_Capacity_right, 3)

            TextBox20.Text = System.Math.Round(.VRd_right, 3)

            TextBox19.Text = System.Math.Round(.Shear_Capacity_right, 3)

            ' Rotation keeps six decimal places instead of three. For example, 0.0001234567 is
            ' shown as 0.000123.
            TextBox18.Text = System.Math.Round(.Rotation_right, 6)

            TextBox17.Text = System.Math.Round(.Weld_Capacity_right, 3)

            TextBox8.Text = System.Math.Round(.InteractionBoltsCapacity_right, 3)


            ' TextBox9 reports the AxialExceedsUpperBound_right flag as a red "yes" or a black
            ' "no" in the chosen language.
            If .AxialExceedsUpperBound_right Then
                TextBox9.ForeColor = Drawing.Color.Red
                If Me.LanguageIsGreek Then
                    TextBox9.Text = "NAI!"
                Else
                    TextBox9.Text = "YES!"
                End If
            Else
                TextBox9.ForeColor = Drawing.Color.Black
                If Me.LanguageIsGreek Then
                    TextBox9.Text = "Όχι"
                Else
                    TextBox9.Text = "No"
                End If
            End If

            ' Label82 is only updated when the right side has a backing plate above or below.
            ' Otherwise it keeps whatever text and colour it had from an earlier call.
            If (Connection.Data.BackingPlateDown_right) Or (Connection.Data.BackingPlateUp_right) Then
                ' The plate fails if either its height hbp is below minhb_right or its extension
                ' over the first bolt row is below the required minimum. The same hbp value is
                ' also tested for the left side.
                If (Connection.Data.hbp < .minhb_right) Or (Output.Extend_BP_over_FirstRow_right < .MinimumDistance_of_bp_over_first_bolt_row_right) Then
                    Label82.ForeColor = Drawing.Color.Red
                    If Me.LanguageIsGreek Then
                        Label82.Text = "Οι διαστάσεις του ελάσματος όπισθεν πέλματος υποστυλώματος δεν επαρκούν, δείτε το τεύχος για λεπτομέρειες"
                    Else
                        Label82.Text = "Backing plates dimensions are not sufficient, check calculation sheet for details"
                    End If
                Else
                    Label82.ForeColor = Drawing.Color.Black
                    If Me.LanguageIsGreek Then
                        Label82.Text = "Οι διαστάσεις του ελάσματος όπισθεν πέλματος υποστυλώματος επαρκούν"
                    Else
                        Label82.Text = "Backing plates dimensions are sufficient"
                    End If
                End If
            End If

            If LanguageIsGreek Then
                ' There is no Case Else, so a StiffnessZone value other than these three leaves
                ' TextBox3 showing its previous text.
                Select Case .StiffnessZone_right
                    Case StiffnessZone.NominallyPinned
                        TextBox3.Text = "Ονομαστικά αρθρωτός"
                    Case StiffnessZone.Rigid
                        TextBox3.Text = "Άκαμπτος"
                    Case StiffnessZone.Semirigid
                        TextBox3.Text = "Ημιάκαμπτος"
                End Select
            Else
                Select Case .StiffnessZone_right
                    Case StiffnessZone.NominallyPinned
                        TextBox3.Text = "Nominally pinned"
                    Case StiffnessZone.Rigid
                        TextBox3.Text = "Rigid"
                    Case StiffnessZone.Semirigid
                        TextBox3.Text = "Semi rigid"
                End Select
            End If

            If LanguageIsGreek Then
                ' As with stiffness, an unlisted StrengthClass value leaves TextBox4 unchanged.
                Select Case .StrengthClass_right
                    Case StrengthClass.FullStrength
                        TextBox4.Text = "Πλήρους αντοχής"
                    Case StrengthClass.NominallyPinned
                        TextBox4.Text = "Ονομαστικά αρθρωτός"
                    Case StrengthClass.[Partial]
                        TextBox4.Text = "Μερικής αντοχής"
                End Select
            Else
                Select Case .StrengthClass_right
                    Case StrengthClass.FullStrength
                        TextBox4.Text = "Full strength"
                    Case StrengthClass.NominallyPinned
                        TextBox4.Text = "Nominally pinned"
                    Case StrengthClass.[Partial]
                        TextBox4.Text = "Partial strength"
                End Select
            End If

            ' The checks run in priority order. "No need to check" wins even if the sufficiency
            ' flag is false. Only when neither flag is set does the label turn red.
            If Output.NoNeedToCheckRotationCapacity_right Then
                Label21.ForeColor = Drawing.Color.Black
                If LanguageIsGreek Then
                    Label21.Text = "Δε χρειάζεται να πραγματοποιηθεί ο έλεγχος στροφικής ικανότητας σύμφωνα με την παράγραφο 6.4.1 του EΚ3 (1-8)"
                Else
                    Label21.Text = "No need to check rotation capacity according to paragraph 6.4.1 of EC3 (1-8)"
                End If
            ElseIf Output.SufficientRotationCapacityEC_right = True Then
                Label21.ForeColor = Drawing.Color.Black
                If LanguageIsGreek Then
                    Label21.Text = "Ο κόμβος έχει επαρκή στροφική ικανότητα για πλαστική ανάλυση του φορέα σύμφωνα με την παράγραφο 6.4.2 του EΚ3 (1-8)"
                Else
                    Label21.Text = "Joint has sufficient rotation capacity for plastic global analysis according to paragraph 6.4.2 of EC3 (1-8)"
                End If
            Else
                Label21.ForeColor = Drawing.Color.Red
                If LanguageIsGreek Then
                    Label21.Text = "Ο κόμβος ΔΕΝ έχει επαρκή στροφική ικανότητα για πλαστική ανάλυση του φορέα σύμφωνα με την παράγραφο 6.4.2 του EΚ3 (1-8)"
                Else
                    Label21.Text = "Joint has ΝΟΤ sufficient rotation capacity for plastic global analysis according to paragraph 6.4.2 of EC3 (1-8)"
                End If
            End If

            ' Colouring is done after all texts are set. Each of the four right-side ratios uses
            ' the strict "greater than 1" test.
            If .Moment_Capacity_right > 1 Then
                TextBox21.ForeColor = Drawing.Color.Red
            Else
                TextBox21.ForeColor = Drawing.Color.Black
            End If

            ' The shear ratio in TextBox19 uses the same threshold, so exactly 1 stays black.
            If .Shear_Capacity_right > 1 Then
                TextBox19.ForeColor = Drawing.Color.Red
            Else
                TextBox19.ForeColor = Drawing.Color.Black
            End If

            ' The weld ratio in TextBox17 is coloured the same way.
            If .Weld_Capacity_right > 1 Then
                TextBox17.ForeColor = Drawing.Color.Red
            Else
                TextBox17.ForeColor = Drawing.Color.Black
            End If


            ' The bolt interaction ratio in TextBox8 is the last right-side check.
            If .InteractionBoltsCapacity_right > 1 Then
                TextBox8.ForeColor = Drawing.Color.Red
            Else
                TextBox8.ForeColor = Drawing.Color.Black
            End If

            'End Of Right

            'Left Connection (if LeftConnection=True) Output Presentation

            If Connection.Data.Left_Connection Then

                ' When Left_Connection is false, none of the left-side controls below are touched
                ' and they keep their earlier contents.
                TextBox1.Text = Round(.MRd_left, 3)

                TextBox12.Text = System.Math.Round(.Moment_Capacity_left, 3)

                TextBox14.Text = System.Math.Round(.VRd_left, 3)

                TextBox13.Text = System.Math.Round(.Shear_Capacity_left, 3)

                ' As on the right side, rotation is shown to six decimals while the other left
                ' values use three.
                TextBox16.Text = System.Math.Round(.Rotation_left, 6)

                TextBox15.Text = System.Math.Round(.Weld_Capacity_left, 3)

                TextBox7.Text = System.Math.Round(.InteractionBoltsCapacity_left, 3)

                ' TextBox10 mirrors TextBox9, using the left-side axial flag.
                If .AxialExceedsUpperBound_left Then
                    TextBox10.ForeColor = System.Drawing.Color.Red
                    If Me.LanguageIsGreek Then
                        TextBox10.Text = "NAI!"
                    Else
                        TextBox10.Text = "YES!"
                    End If
                Else
                    TextBox10.ForeColor = System.Drawing.Color.Black
                    If Me.LanguageIsGreek Then
                        TextBox10.Text = "Όχι"
                    Else
                        TextBox10.Text = "No"
                    End If
                End If


                ' Label83 is updated only when a left backing plate exists, otherwise it keeps
                ' stale text.
                If (Connection.Data.BackingPlateDown_left) Or (Connection.Data.BackingPlateUp_left) Then
                    ' The left test uses the shared hbp against minhb_left, plus the left
                    ' extension over the first bolt row against its minimum.
                    If (Connection.Data.hbp < .minhb_left) Or (Output.Extend_BP_over_FirstRow_left < .MinimumDistance_of_bp_over_first_bolt_row_left) Then
                        Label83.ForeColor = System.Drawing.Color.Red
                        If Me.LanguageIsGreek Then
                            Label83.Text = "Οι διαστάσεις του ελάσματος όπισθεν πέλματος υποστυλώματος δεν επαρκούν, δείτε το τεύχος για λεπτομέρειες"
                        Else
                            Label83.Text = "Backing plates dimensions are not sufficient, check calculation sheet for details"
                        End If
                    Else
                        Label83.ForeColor = System.Drawing.Color.Black
                        If Me.LanguageIsGreek Then
                            Label83.Text = "Οι διαστάσεις του ελάσματος όπισθεν πέλματος υποστυλώματος επαρκούν"
                        Else
                            Label83.Text = "Backing plates dimensions are sufficient"
                        End If
                    End If
                End If

                If LanguageIsGreek Then
                    ' An unlisted stiffness value leaves TextBox6 unchanged.
                    Select Case .StiffnessZone_left
                        Case StiffnessZone.NominallyPinned
                            TextBox6.Text = "Ονομαστικά αρθρωτός"
                        Case StiffnessZone.Rigid
                            TextBox6.Text = "Άκαμπτος"
                        Case StiffnessZone.Semirigid
                            TextBox6.Text = "Ημιάκαμπτος"
                    End Select
                Else
                    Select Case .StiffnessZone_left
                        Case StiffnessZone.NominallyPinned
                            TextBox6.Text = "Nominally pinned"
                        Case StiffnessZone.Rigid
                            TextBox6.Text = "Rigid"
                        Case StiffnessZone.Semirigid
                            TextBox6.Text = "Semi rigid"
                    End Select
                End If

                If LanguageIsGreek Then
                    ' An unlisted strength class leaves TextBox5 unchanged.
                    Select Case .StrengthClass_left
                        Case StrengthClass.FullStrength
                            TextBox5.Text = "Πλήρους αντοχής"
                        Case StrengthClass.NominallyPinned
                            TextBox5.Text = "Ονομαστικά αρθρωτός"
                        Case StrengthClass.[Partial]
                            TextBox5.Text = "Μερικής αντοχής"
                    End Select
                Else
                    Select Case .StrengthClass_left
                        Case StrengthClass.FullStrength
                            TextBox5.Text = "Full strength"
                        Case StrengthClass.NominallyPinned
                            TextBox5.Text = "Nominally pinned"
                        Case StrengthClass.[Partial]
                            TextBox5.Text = "Partial strength"
                    End Select
                End If

                ' Same priority as the right side: the no-need flag first, then sufficiency, and
                ' red only when both are false.
                If Output.NoNeedToCheckRotationCapacity_left Then
                    Label23.ForeColor = Drawing.Color.Black
                    If LanguageIsGreek Then
                        Label23.Text = "Δε χρειάζεται να πραγματοποιηθεί ο έλεγχος στροφικής ικανότητας σύμφωνα με την παράγραφο 6.4.1 του EΚ3 (1-8)"
                    Else
                        Label23.Text = "No need to check rotation capacity according to paragraph 6.4.1 of EC3 (1-8)"
                    End If
                ElseIf Output.SufficientRotationCapacityEC_left Then
                    Label23.ForeColor = Drawing.Color.Black
                    If LanguageIsGreek Then
                        Label23.Text = "Ο κόμβος έχει επαρκή στροφική ικανότητα για πλαστική ανάλυση του φορέα σύμφωνα με την παράγραφο 6.4.2 του EΚ3 (1-8)"
                    Else
                        Label23.Text = "Joint has sufficient rotation capacity for plastic global analysis according to paragraph 6.4.2 of EC3 (1-8)"
                    End If
                Else
                    Label23.ForeColor = Drawing.Color.Red
                    If LanguageIsGreek Then
                        Label23.Text = "Ο κόμβος ΔΕΝ έχει επαρκή στροφική ικανότητα για πλαστική ανάλυση του φορέα σύμφωνα με την παράγραφο 6.4.2 του EΚ3 (1-8)"
                    Else
                        Label23.Text = "Joint has ΝΟΤ sufficient rotation capacity for plastic global analysis according to paragraph 6.4.2 of EC3 (1-8)"
                    End If
                End If

                ' The left ratios in TextBox12, 13, 15 and 7 turn red only when strictly greater
                ' than 1.
                If .Moment_Capacity_left > 1 Then
                    TextBox12.ForeColor = Drawing.Color.Red
                Else
                    TextBox12.ForeColor = Drawing.Color.Black
                End If

                If .Shear_Capacity_left > 1 Then
                    TextBox13.ForeColor = Drawing.Color.Red
                Else
                    TextBox13.ForeColor = Drawing.Color.Black
                End If

                If .Weld_Capacity_left > 1 Then
                    TextBox15.ForeColor = Drawing.Color.Red
                Else
                    TextBox15.ForeColor = Drawing.Color.Black
                End If

                ' The bolt interaction ratio is the final left-side check. After it, the left
                ' presentation is complete.
                If .InteractionBoltsCapacity_left > 1 Then
                    TextBox7.ForeColor = Drawing.Color.Red
                Else
                    TextBox7.ForeColor = Drawing.Color.Black
                End If
            End If


            'End of Left
        End With
    End Sub

#End Region
End Class
