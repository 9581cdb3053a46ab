' Fills the results panel of the column base plate form with the checks computed for one load
' case. ShowOutputs reads the shared Connection object and the form's SelectedLoadCaseRow, which
' is one-based and, after subtracting one, indexes both Connection.Outputs and
' Connection.LoadCases, so those two lists must stay in the same order. It first highlights the
' grid row and scans every output for a failing combination. It then writes each strength and
' utilisation value into its text box, colouring utilisations above 1 red. Stiffener and plate
' anchorage sections are enabled or disabled from Connection.Data flags, and the concrete stress
' section depends on that anchorage choice.
Imports System.Math
Imports EvlaVo
Imports UILibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These controls are declared WithEvents so Handles clauses can bind to them; ShowOutputs
    ''' writes their Text, ForeColor and Enabled properties.
    ''' </summary>
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label

#Region " Show outputs "

    ''' <summary>
    ''' Does nothing when Connection.Outputs is Nothing, so calling it before any results exist
    ''' leaves the panel unchanged. Doubles are assigned to Text and converted implicitly, so the
    ''' decimal separator follows the current culture.
    ''' </summary>
    Private Sub ShowOutputs()
        'grid control

        If Connection.Outputs Is Nothing = False Then
            ' Row numbers are one-based here; row 1 maps to Outputs(0) and LoadCases(0) below.
            LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)
            ' The scan stops at the first output whose ComboFails is set. The label is shown only
            ' when no output in the whole list has it set, whichever row is selected.
            Dim FailCombo As Boolean = False
            For Each o As ColumnBasePlateOutputs In Connection.Outputs
                If o.ComboFails = True Then
                    FailCombo = True
                    Exit For
                End If
            Next
            FailureLabel.Visible = Not FailCombo

            Dim Outputs As ColumnBasePlateOutputs = Nothing
            ' An out-of-range row, for example 0 or a row past the last output, throws here and
            ' the method returns quietly. By then the grid selection and FailureLabel have already
            ' changed, but no value box has been updated, so those boxes keep the previous case's
            ' numbers.
            Try
                Outputs = Connection.Outputs(SelectedLoadCaseRow - 1)

            Catch
                Exit Sub
            End Try
            ' The cast assumes the selected load case is a LoadCase_biaxial; any other type would
            ' throw here, outside the Try.
            SelectedLoadCaseLabel.Text = CType(Connection.LoadCases(SelectedLoadCaseRow - 1), LoadCase_biaxial).ID

            Dim strPass As String
            Dim strFail As String
            ' Only TextBox20 uses these two strings; the anchorage length box further down builds
            ' its own wording.
            If LanguageIsGreek = True Then
                strPass = "ΝΑΙ!"
                strFail = "ΟΧΙ"
            Else
                strPass = "YES!"
                strFail = "NO"
            End If

            'yy axis stuff
            With Outputs
                ' When bending about this axis is ignored, both boxes are disabled, the strength
                ' is cleared and the utilisation is forced to 0. ForeColor is left as it was, so
                ' an earlier red stays set even though the disabled box greys it out.
                If Outputs.NeglectBendingAroundY = True Then
                    TextBox1.Enabled = False
                    TextBox2.Enabled = False
                    TextBox1.Text = ""
                    TextBox2.Text = "0"
                Else
                    TextBox1.Enabled = True
                    TextBox2.Enabled = True
                    ' Abs drops the sign of the moment, so -12.3456 is shown as 12.346. Math.Round
                    ' rounds half to even by default.
                    TextBox1.Text = Abs(Math.Round(.MomentyStrength, 3))
                    TextBox2.Text = Abs(Math.Round(.MomentyCapacity, 3))
                    ' The test uses the unrounded value. A ratio of 1.0004 displays as 1 yet turns
                    ' red, while 0.9996 also displays as 1 but stays black.
                    If .MomentyCapacity > 1 Then
                        TextBox2.ForeColor = Color.Red

                    Else : TextBox2.ForeColor = Color.Black
                    End If
                End If

                ' Same rule as the y axis, applied to the z moment values in TextBox3 and
                ' TextBox4.
                If Outputs.NeglectBendingAroundZ = True Then
                    TextBox3.Enabled = False
                    TextBox4.Enabled = False
                    TextBox3.Text = ""
                    TextBox4.Text = "0"
                Else
                    TextBox3.Enabled = True
                    TextBox4.Enabled = True
                    TextBox3.Text = Abs(Math.Round(.MomentzStrength, 3))
                    TextBox4.Text = Abs(Math.Round(.MomentzCapacity, 3))
                    If .MomentzCapacity > 1 Then
                        TextBox4.ForeColor = Color.Red

                    Else : TextBox4.ForeColor = Color.Black
                    End If
                End If
                ' Bolt tension, bearing, weld and bolt interaction results are always written.
                ' They are not passed through Abs, so a negative value keeps its minus sign.
                TextBox5.Text = Math.Round(.BoltTensionStrength, 3)
                TextBox6.Text = Math.Round(.BoltTensionCapacity, 3)
                If .BoltTensionCapacity > 1 Then
                    TextBox6.ForeColor = Color.Red

                Else : TextBox6.ForeColor = Color.Black
                End If

                TextBox7.Text = Math.Round(.BearingStrength, 3)
                TextBox8.Text = Math.Round(.BearingCapacity, 3)
                If .BearingCapacity > 1 Then
                    TextBox8.ForeColor = Color.Red

                Else : TextBox8.ForeColor = Color.Black
                End If

                ' The weld value is multiplied by 100 before rounding, so 0.0425 shows as 4.25.
                ' The same Welds_Strength figure is repeated in TextBox11, TextBox13, TextBox17
                ' and TextBox27 for the stiffener welds.
                TextBox15.Text = Math.Round(.Welds_Strength * 100, 3)
                TextBox16.Text = Math.Round(.WeldsBetweenPlateAndColumn_Capacity, 3)
                If .WeldsBetweenPlateAndColumn_Capacity > 1 Then
                    TextBox16.ForeColor = Color.Red

                Else : TextBox16.ForeColor = Color.Black
                End If

                TextBox29.Text = Math.Round(.BoltInteractionCapacity, 3)
                If .BoltInteractionCapacity > 1 Then
                    TextBox29.ForeColor = Color.Red

                Else : TextBox29.ForeColor = Color.Black
                End If

                ' The colour follows FailBoltInteraction: when it is set the box shows strPass in
                ' red, otherwise strFail in black.
                If Outputs.FailBoltInteraction = True Then
                    TextBox20.ForeColor = Color.Red
                    TextBox20.Text = strPass

                Else : TextBox20.ForeColor = Color.Black
                    TextBox20.Text = strFail
                End If


                'rotations

                TextBox30.Text = Math.Round(.Rotation_yy, 6).ToString
                ' Rotations are rounded to six decimals rather than the three used for the other
                ' results.
                TextBox31.Text = Math.Round(.Rotation_zz, 6).ToString

                '-----------------
                If Connection.Data.UseOfStiffeners_yy = True Then
                    ' Disabling the group box also disables every control inside it. In that case
                    ' these boxes are not rewritten and still hold whatever the last case with yy
                    ' stiffeners put there.
                    GroupBox7.Enabled = True
                    ' The stiffener moment is divided by 1000 before display, so 12345.6 shows as
                    ' 12.346. Its capacity ratio is shown unscaled.
                    TextBox9.Text = Math.Round(.StiffeneryyMomentStrength / 1000, 3)
                    TextBox10.Text = Math.Round(.StiffeneryyMomentCapacity, 3)
                    If .StiffeneryyMomentCapacity > 1 Then
                        TextBox10.ForeColor = Color.Red
                    Else : TextBox10.ForeColor = Color.Black
                    End If

                    TextBox11.Text = Math.Round(.Welds_Strength * 100, 3)
                    TextBox12.Text = Math.Round(.WeldsBetweenStiffeneryyAndColumnCapacity, 3)

                    If .WeldsBetweenStiffeneryyAndColumnCapacity > 1 Then
                        TextBox12.ForeColor = Color.Red
                    Else : TextBox12.ForeColor = Color.Black
                    End If

                    TextBox13.Text = Math.Round(.Welds_Strength * 100, 3)
                    TextBox14.Text = Math.Round(.WeldsBetweenPlateAndStiffenersy_Capacity, 3)

                    If .WeldsBetweenPlateAndStiffenersy_Capacity > 1 Then
                        TextBox14.ForeColor = Color.Red
                    Else : TextBox14.ForeColor = Color.Black
                    End If
                Else : GroupBox7.Enabled = False
                End If
                '-----------------
                If Connection.Data.UseOfStiffeners_zz = True Then
                    ' Mirrors the yy stiffener block for the zz direction and reports into
                    ' GroupBox14, with the same divide-by-1000 and times-100 scaling.
                    GroupBox14.Enabled = True
                    TextBox18.Text = Math.Round(.StiffenerzzMomentStrength / 1000, 3)
                    TextBox23.Text = Math.Round(.StiffenerzzMomentCapacity, 3)
                    If .StiffenerzzMomentCapacity > 1 Then
                        TextBox23.ForeColor = Color.Red
                    Else : TextBox23.ForeColor = Color.Black
                    End If

                    TextBox27.Text = Math.Round(.Welds_Strength * 100, 3)
                    TextBox28.Text = Math.Round(.WeldsBetweenStiffenerzzAndColumnCapacity, 3)

                    If .WeldsBetweenStiffenerzzAndColumnCapacity > 1 Then
                        TextBox28.ForeColor = Color.Red
                    Else : TextBox28.ForeColor = Color.Black
                    End If

                    TextBox17.Text = Math.Round(.Welds_Strength * 100, 3)
                    TextBox24.Text = Math.Round(.WeldsBetweenPlateAndStiffenersz_Capacity, 3)

                    If .WeldsBetweenPlateAndStiffenersz_Capacity > 1 Then
                        TextBox24.ForeColor = Color.Red
                    Else : TextBox24.ForeColor = Color.Black
                    End If
                Else : GroupBox14.Enabled = False
                End If

                '-----Anchorage stuff-------

                TextBox19.Text = Math.Round(.Lbt, 3)

                ' Circular plate anchorage is tested first, so if both plate flags are set the
                ' square plate values are never shown.
                If Connection.Data.CircPlateAnchorage Then
                    Label69.Enabled = True
                    TextBox25.Enabled = True
                    TextBox26.Enabled = True
                    Label63.Enabled = True

                    Label105.Enabled = True
                    Label106.Enabled = True
                    TextBox41.Enabled = True
                    TextBox42.Enabled = True
                    TextBox25.Text = Math.Round(.CircPlateAnchorageStrength, 3)
                    TextBox26.Text = Math.Round(.CircPlateAnchorageCapacity, 3)
                    If .CircPlateAnchorageCapacity > 1 Then
                        TextBox26.ForeColor = Color.Red
                    Else : TextBox26.ForeColor = Color.Black
                    End If
                ElseIf Connection.Data.SquarePlateAnchorage Then
                    Label69.Enabled = True
                    TextBox25.Enabled = True
                    TextBox26.Enabled = True
                    Label63.Enabled = True

                    Label105.Enabled = True
                    Label106.Enabled = True
                    TextBox41.Enabled = True
                    TextBox42.Enabled = True
                    TextBox25.Text = Math.Round(.SquarePlateAnchorageStrength, 3)
                    TextBox26.Text = Math.Round(.SquarePlateAnchorageCapacity, 3)
                    If .SquarePlateAnchorageCapacity > 1 Then
                        TextBox26.ForeColor = Color.Red
                    Else : TextBox26.ForeColor = Color.Black
                    End If
                Else
                    ' With no plate anchorage, the concrete stress controls are disabled here too.
                    ' The next block re-enables them for nut anchorage, so it must stay after this
                    ' one or nut anchorage would leave them disabled.
                    Label69.Enabled = False
                    TextBox25.Enabled = False
                    TextBox26.Enabled = False
                    Label63.Enabled = False

                    Label105.Enabled = False
                    Label106.Enabled = False
                    TextBox41.Enabled = False
                    TextBox42.Enabled = False
                End If
                '--------------------------------
                '------Check concrete stress------
                If Connection.Data.NutAnchorage = True Or Connection.Data.CircPlateAnchorage = True Or Connection.Data.SquarePlateAnchorage = True Then
                    Label105.Enabled = True
                    Label106.Enabled = True
                    TextBox41.Enabled = True
                    TextBox42.Enabled = True

                    ' When none of the three anchorage types is set, this block is skipped and
                    ' TextBox41 and TextBox42 keep their previous text and colour.
                    TextBox41.Text = Math.Round(.ConcreteInCompressionStressResistance, 3)
                    TextBox42.Text = Math.Round(.ConcreteInCompressionStressCapacity, 3)

                    If Outputs.ConcreteInCompressionStressCapacity > 1 Then
                        TextBox42.ForeColor = Color.Red
                    Else : TextBox42.ForeColor = Color.Black
                    End If
                End If
                '--------------------------------
                If Outputs.FailAnchorageLength = True Then
                    ' A set FailAnchorageLength shows a red negative answer, otherwise a black
                    ' affirmative one. The wording is Greek or English depending on
                    ' LanguageIsGreek.
                    TextBox21.ForeColor = Color.Red
                    If LanguageIsGreek = True Then
                        TextBox21.Text = "ΟΧΙ!"
                    Else : TextBox21.Text = "NO!"
                    End If
                Else : TextBox21.ForeColor = Color.Black
                    If LanguageIsGreek = True Then
                        TextBox21.Text = "Ναι"
                    Else : TextBox21.Text = "Yes"
                    End If
                End If
                ' Cone, splitting, pryout and edge results are filled for every case regardless of
                ' anchorage type. Each follows the same rule: red when the unrounded capacity is
                ' above 1.
                TextBox32.Text = Math.Round(.ConeStrength, 3)
                TextBox22.Text = Math.Round(.ConeCapacity, 3)
                If Outputs.ConeCapacity > 1 Then
                    TextBox22.ForeColor = Color.Red

                Else : TextBox22.ForeColor = Color.Black
                End If

                TextBox33.Text = Math.Round(.SplittingStrength, 3)
                TextBox34.Text = Math.Round(.SplittingCapacity, 3)
                If Outputs.SplittingCapacity > 1 Then
                    TextBox34.ForeColor = Color.Red

                Else : TextBox34.ForeColor = Color.Black
                End If

                TextBox35.Text = Math.Round(.PryoutStrength, 3)
                TextBox36.Text = Math.Round(.PryoutCapacity, 3)
                If Outputs.PryoutCapacity > 1 Then
                    TextBox36.ForeColor = Color.Red

                Else : TextBox36.ForeColor = Color.Black
                End If

                ' Edge results are reported separately for the Vyy and Vzz values, in TextBox37
                ' and TextBox38 and in TextBox39 and TextBox40.
                TextBox37.Text = Math.Round(.EdgeStrengthVyy, 3)
                TextBox38.Text = Math.Round(.EdgeCapacityVyy, 3)
                If Outputs.EdgeCapacityVyy > 1 Then
                    TextBox38.ForeColor = Color.Red

                Else : TextBox38.ForeColor = Color.Black
                End If

                TextBox39.Text = Math.Round(.EdgeStrengthVzz, 3)
                TextBox40.Text = Math.Round(.EdgeCapacityVzz, 3)
                If Outputs.EdgeCapacityVzz > 1 Then
                    TextBox40.ForeColor = Color.Red

                Else : TextBox40.ForeColor = Color.Black
                End If

            End With
        End If
    End Sub

#End Region

End Class
