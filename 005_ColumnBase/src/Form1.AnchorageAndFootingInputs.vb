' Handles the anchorage, stiffener, material, soil and footing input controls of the main form,
' copying each choice into the shared Data object and setting DataChanged to mark the input as
' edited. Radio, check box and combo box handlers write Data directly. The soil text boxes instead
' rely on their data bindings, and commit the bound value and re-run GetInputErrors only when
' focus leaves an edited box. The member, bolt and base plate user controls raise Changes events
' whose handlers copy their values into Data.Column, Data.Bolts and Data.BasePlate, then call
' GetInputErrors before ExecuteCommand("Draw"). Those three handlers return at once while bOpening
' is set. The member handler also pushes the section's shape flags and angle-adjusted sizes into
' the base plate control before its values reach Data.BasePlate.
Imports System.Data.OleDb
Imports System.Math
Imports EvlaVo
Imports UILibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires when AnchorageΤype1 is checked or unchecked, but reads the checked state of all five
    ''' anchorage buttons instead of the sender, so the result depends only on the first checked
    ''' button in the order 0 to 4. The chosen branch enables only the inputs its anchorage needs:
    ''' the nut diameter for type 2, the circular plate fields for type 3 and the square plate
    ''' fields for type 4. It then sets one Data anchorage flag and shows the matching picture. With
    ''' no button checked, no branch runs.
    ''' </summary>
    Private Sub AnchorageΤype1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnchorageΤype1.CheckedChanged

        ' All seven optional inputs are disabled for the first two types. Disabling a box does not
        ' clear its text, so earlier entries remain in the disabled fields.
        If AnchorageΤype0.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            ' Every branch writes all five flags, so exactly one stays True. Leaving a write out
            ' would keep the previous anchorage flagged alongside the new one.
            Data.LinearAnchorage = True
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            ' Image.FromFile throws if the file is not found under Resources beside the
            ' executable, and the file stays open while the image is in use.
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "linear.jpg"))
        ElseIf AnchorageΤype1.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = False
            Data.HookedAnchorage = True
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "hooked.jpg"))
        ElseIf AnchorageΤype2.Checked = True Then
            ' Type 2 enables only the nut diameter box. Every plate field and both plate steel
            ' quality boxes are disabled.
            DNutAnchorageTextBox.Enabled = True
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = True
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "bybolt.jpg"))


        ElseIf AnchorageΤype3.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            ' Type 3 enables the circular plate size, thickness and steel quality together, and
            ' keeps the square plate fields disabled.
            DcircplateAnchorageTextbox.Enabled = True
            tcircplateanchoragetextbox.Enabled = True
            CircPlateSteelQualityCombobox.Enabled = True
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = True
            Data.SquarePlateAnchorage = False
            ' Types 3 and 4 show the same byplate.jpg picture, so only the enabled fields and the
            ' Data flag tell them apart.
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        ElseIf AnchorageΤype4.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ' Type 4 enables the three square plate inputs and leaves the circular plate ones
            ' disabled.
            ASquarePlateAnchorageTextBox.Enabled = True
            tSquarePlateAnchorageTextBox.Enabled = True
            SquarePlateSteelQualityComboBox.Enabled = True

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = True
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        End If

        ' This runs after the If chain, so the input is marked changed even when no anchorage
        ' button is checked.
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Has the same body as the AnchorageΤype1 handler. When one button is unchecked and another
    ''' checked, two of these handlers may run, but both read the same checked states and leave the
    ''' same result.
    ''' </summary>
    Private Sub AnchorageΤype2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnchorageΤype2.CheckedChanged

        If AnchorageΤype0.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = True
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "linear.jpg"))
        ElseIf AnchorageΤype1.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = False
            Data.HookedAnchorage = True
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "hooked.jpg"))
        ElseIf AnchorageΤype2.Checked = True Then
            DNutAnchorageTextBox.Enabled = True
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = True
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "bybolt.jpg"))


        ElseIf AnchorageΤype3.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = True
            tcircplateanchoragetextbox.Enabled = True
            CircPlateSteelQualityCombobox.Enabled = True
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = True
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        ElseIf AnchorageΤype4.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = True
            tSquarePlateAnchorageTextBox.Enabled = True
            SquarePlateSteelQualityComboBox.Enabled = True

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = True
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        End If

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Has the same body as the other anchorage handlers, raised here by AnchorageΤype3 changing
    ''' state.
    ''' </summary>
    Private Sub AnchorageΤype3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnchorageΤype3.CheckedChanged
        If AnchorageΤype0.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = True
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "linear.jpg"))
        ElseIf AnchorageΤype1.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = False
            Data.HookedAnchorage = True
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "hooked.jpg"))
        ElseIf AnchorageΤype2.Checked = True Then
            DNutAnchorageTextBox.Enabled = True
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = True
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "bybolt.jpg"))


        ElseIf AnchorageΤype3.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = True
            tcircplateanchoragetextbox.Enabled = True
            CircPlateSteelQualityCombobox.Enabled = True
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = True
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        ElseIf AnchorageΤype4.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = True
            tSquarePlateAnchorageTextBox.Enabled = True
            SquarePlateSteelQualityComboBox.Enabled = True

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = True
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        End If

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Has the same body as the other anchorage handlers, raised here by AnchorageΤype4 changing
    ''' state.
    ''' </summary>
    Private Sub AnchorageΤype4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnchorageΤype4.CheckedChanged

        If AnchorageΤype0.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = True
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "linear.jpg"))
        ElseIf AnchorageΤype1.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Data.LinearAnchorage = False
            Data.HookedAnchorage = True
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "hooked.jpg"))
        ElseIf AnchorageΤype2.Checked = True Then
            DNutAnchorageTextBox.Enabled = True
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = True
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "bybolt.jpg"))


        ElseIf AnchorageΤype3.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = True
            tcircplateanchoragetextbox.Enabled = True
            CircPlateSteelQualityCombobox.Enabled = True
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = True
            Data.SquarePlateAnchorage = False
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        ElseIf AnchorageΤype4.Checked = True Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = True
            tSquarePlateAnchorageTextBox.Enabled = True
            SquarePlateSteelQualityComboBox.Enabled = True

            Data.LinearAnchorage = False
            Data.HookedAnchorage = False
            Data.NutAnchorage = False
            Data.CircPlateAnchorage = False
            Data.SquarePlateAnchorage = True
            PictureBox4.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))

        End If

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Keeps Data.UseOfStiffeners_yy equal to the box. GroupBox6 stays visible while either the yy
    ''' or the zz box is ticked, so unticking one leaves the group shown if the other is still
    ''' ticked. GetInputErrors runs before ExecuteCommand("Draw"), the same order used by the
    ''' control Changes handlers below.
    ''' </summary>
    Private Sub UseOfStiffeners_yyCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseOfStiffeners_yyCheckBox.CheckedChanged
        If UseOfStiffeners_yyCheckBox.Checked = True Then Data.UseOfStiffeners_yy = True Else Data.UseOfStiffeners_yy = False
        If UseOfStiffeners_yyCheckBox.Checked = True Or UseOfStiffeners_zzCheckBox.Checked = True Then GroupBox6.Visible = True Else GroupBox6.Visible = False
        ' Invalidate makes the check box repaint itself with its new state.
        UseOfStiffeners_yyCheckBox.Invalidate()
        GetInputErrors()
        DataChanged = True
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Mirrors the yy handler for the zz box. The visibility test is identical in both handlers, so
    ''' either box can show or hide GroupBox6 according to the pair's combined state.
    ''' </summary>
    Private Sub UseOfStiffeners_zzCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseOfStiffeners_zzCheckBox.CheckedChanged
        If UseOfStiffeners_zzCheckBox.Checked = True Then Data.UseOfStiffeners_zz = True Else Data.UseOfStiffeners_zz = False
        If UseOfStiffeners_yyCheckBox.Checked = True Or UseOfStiffeners_zzCheckBox.Checked = True Then GroupBox6.Visible = True Else GroupBox6.Visible = False
        UseOfStiffeners_zzCheckBox.Invalidate()
        GetInputErrors()
        DataChanged = True
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Leaves all positioning to PlaceFooting and writes nothing to Data itself.
    ''' </summary>
    Private Sub CentralizePlateOnFootingCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentralizePlateOnFootingCheckBox.CheckedChanged
        PlaceFooting()
    End Sub

    ''' <summary>
    ''' Records the flag and marks the input changed. No error check or redraw follows.
    ''' </summary>
    Private Sub LateralUnbracedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LateralUnbracedCheckbox.CheckedChanged

        If LateralUnbracedCheckbox.Checked = True Then Data.LateralUnbraced = True Else Data.LateralUnbraced = False

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Stores the selected item's displayed text, not its index, in Data.StiffenersSteelQuality.
    ''' </summary>
    Private Sub StiffenersSteelQualityComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StiffenersSteelQualityComboBox.SelectedIndexChanged
        Data.StiffenersSteelQuality = StiffenersSteelQualityComboBox.Text

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Unlike the steel quality boxes, this also re-runs GetInputErrors, so the error state follows
    ''' a concrete grade change at once.
    ''' </summary>
    Private Sub ConcretegradeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConcretegradeComboBox.SelectedIndexChanged
        Data.ConcreteQuality = ConcretegradeComboBox.Text
        DataChanged = True
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Follows the same store-then-check pattern as the concrete grade box.
    ''' </summary>
    Private Sub groutqualityComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroutQualityComboBox.SelectedIndexChanged
        Data.GroutQuality = GroutQualityComboBox.Text
        DataChanged = True
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Stores the circular plate steel text even while the box is disabled for other anchorage
    ''' types.
    ''' </summary>
    Private Sub CircPlateSteelQualityCombobox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CircPlateSteelQualityCombobox.SelectedIndexChanged
        Data.CircPlateSteelQuality = CircPlateSteelQualityCombobox.Text

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Stores the square plate steel text whether or not square plate anchorage is selected.
    ''' </summary>
    Private Sub SquarePlateSteelQualityCombobox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SquarePlateSteelQualityComboBox.SelectedIndexChanged
        Data.SquarePlateSteelQuality = SquarePlateSteelQualityComboBox.Text

        DataChanged = True
    End Sub

    ''' <summary>
    ''' Stores the reinforcement steel text with no error check.
    ''' </summary>
    Private Sub ReinSteelQualityComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReinSteelQualityComboBox.SelectedIndexChanged
        Data.ReinSteelQuality = ReinSteelQualityComboBox.Text

        DataChanged = True
    End Sub
    ''' <summary>
    ''' When focus leaves, EndCurrentEdit pushes the box's text into its bound data source before
    ''' the Modified test runs, and the Count check skips this for an unbound box. Modified is
    ''' cleared once it has been used, so leaving the box again without typing neither marks the
    ''' input changed nor re-runs GetInputErrors.
    ''' </summary>
    Private Sub SoilDensityTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoilDensityTextBox.LostFocus
        If SoilDensityTextBox.DataBindings.Count > 0 Then SoilDensityTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If SoilDensityTextBox.Modified = True Then
            SoilDensityTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If

    End Sub
    ''' <summary>
    ''' Follows the same commit-then-check pattern as the soil density box, for the allowable stress
    ''' value.
    ''' </summary>
    Private Sub AllowableStressTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllowableStressTextBox.LostFocus
        If AllowableStressTextBox.DataBindings.Count > 0 Then AllowableStressTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If AllowableStressTextBox.Modified = True Then
            AllowableStressTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same commit-then-check pattern, for the soil shear capacity.
    ''' </summary>
    Private Sub SoilShearCapacityTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoilShearCapacityTextBox.LostFocus
        If SoilShearCapacityTextBox.DataBindings.Count > 0 Then SoilShearCapacityTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If SoilShearCapacityTextBox.Modified = True Then
            SoilShearCapacityTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same commit-then-check pattern, for the friction angle.
    ''' </summary>
    Private Sub FrictionAngleTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrictionAngleTextBox.LostFocus
        If FrictionAngleTextBox.DataBindings.Count > 0 Then FrictionAngleTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If FrictionAngleTextBox.Modified = True Then
            FrictionAngleTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same commit-then-check pattern, for the soil cohesion.
    ''' </summary>
    Private Sub SoilCohesionTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoilCohesionTextBox.LostFocus
        If SoilCohesionTextBox.DataBindings.Count > 0 Then SoilCohesionTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If SoilCohesionTextBox.Modified = True Then
            SoilCohesionTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same commit-then-check pattern, for the geotextile soil friction angle.
    ''' </summary>
    Private Sub GeotextileSoilFrictionAngleTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeotextileSoilFrictionAngleTextBox.LostFocus
        If GeotextileSoilFrictionAngleTextBox.DataBindings.Count > 0 Then GeotextileSoilFrictionAngleTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        If GeotextileSoilFrictionAngleTextBox.Modified = True Then
            GeotextileSoilFrictionAngleTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
        End If
    End Sub
    ''' <summary>
    ''' This handler and the ICSP, IGSEN, IPREC and IDGM handlers below only mark the input changed.
    ''' Their values are not copied into Data here.
    ''' </summary>
    Private Sub IFAXC0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFAXC0.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub IFAXC1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFAXC1.CheckedChanged
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Selecting IGNAT0 disables the cohesive parameter group and the ICSP0 option. A current ICSP0
    ''' selection is moved to ICSP1, so the disabled option does not stay selected. Those Checked
    ''' writes raise the ICSP handlers, which also set DataChanged. Clearing IGNAT0 enables both
    ''' controls again but does not restore ICSP0.
    ''' </summary>
    Private Sub IGNAT0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGNAT0.CheckedChanged
        If IGNAT0.Checked = True Then
            CohessiveParamsGB.Enabled = False
            ICSP0.Enabled = False
            If ICSP0.Checked = True Then
                ICSP0.Checked = False
                ICSP1.Checked = True
            End If
        Else
            CohessiveParamsGB.Enabled = True
            ICSP0.Enabled = True
        End If
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Mirrors the IGNAT0 handler: checking IGNAT1 enables the group and ICSP0, and unchecking it
    ''' applies the same disable and the same move to ICSP1. Whenever exactly one of IGNAT0 and
    ''' IGNAT1 is checked, both handlers reach the same state.
    ''' </summary>
    Private Sub IGNAT1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGNAT1.CheckedChanged
        If IGNAT1.Checked = True Then
            CohessiveParamsGB.Enabled = True
            ICSP0.Enabled = True
        Else
            CohessiveParamsGB.Enabled = False
            ICSP0.Enabled = False
            If ICSP0.Checked = True Then
                ICSP0.Checked = False
                ICSP1.Checked = True
            End If
        End If
        DataChanged = True
    End Sub

    Private Sub ICSP0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ICSP0.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub ICSP1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ICSP1.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub ICSP2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ICSP2.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub IGSEN_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGSEN_checkbox.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub IPREC_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPREC_checkbox.CheckedChanged
        DataChanged = True
    End Sub

    Private Sub IDGM_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDGM_checkbox.CheckedChanged
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Empties the current LoadCases list, then points LoadCases at the Clone of the grid's al
    ''' rather than at al itself.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        DataChanged = True
        LoadCases.Clear()
        LoadCases = LoadCasesGrid1.al.Clone()

    End Sub

    ''' <summary>
    ''' Copies the member control's section into Data.Column, and then hands the section shape and
    ''' angle-adjusted sizes to the base plate control. Validation and the copy into Data.BasePlate
    ''' follow, and the form's pictures and weld box positions switch to match the shape.
    ''' </summary>
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes

        ' The check runs first, so Changes raised while bOpening is set return before Data or the
        ' drawing are touched.
        If bOpening Then Exit Sub

        DataChanged = True
        MemberControl1.values.CopyTo(Data.Column)
        ' p starts as a copy of the base plate control's own values, so reloading it through
        ' LoadValues changes only the four shape flags taken from the member control.
        Dim p As New UILibrary.BaseplateBoltsvalues
        BaseplateBolts1.values.CopyTo(p)
        p.isI = MemberControl1.values.isI
        p.isH = MemberControl1.values.isH
        p.isO = MemberControl1.values.isO
        p.isO2 = MemberControl1.values.isO2
        BaseplateBolts1.LoadValues(p)

        ' The depth and flange thickness are divided by the sine of degreesxz, converted from
        ' degrees to radians. For h = 300 and degreesxz = 90 the sine is 1, so hcolumn is 300. At
        ' 60 degrees the sine is about 0.866, so hcolumn is about 346.4. An angle of 0 makes the
        ' sine 0.
        BaseplateBolts1.values.hcolumn = MemberControl1.values.h / Sin(PI * Data.degreesxz / 180)
        BaseplateBolts1.values.tfcolumn = MemberControl1.values.tf / Sin(PI * Data.degreesxz / 180)
        ' The width is divided by the sine of degreesxy instead, so the two angles scale the
        ' section independently.
        BaseplateBolts1.values.bcolumn = MemberControl1.values.b / Sin(PI * Data.degreesxy / 180)
        ' The derived sizes are set before ValidateDistances and before the copy into
        ' Data.BasePlate, so both work on the new column sizes rather than the previous ones.
        BaseplateBolts1.ValidateDistances()
        BaseplateBolts1.values.CopyTo(Data.BasePlate)
        ' isI and isH are tested first, so if several shape flags are true the I/H pictures and
        ' positions are used. The isO2 branch loads only two pictures and moves nothing, so
        ' PictureBox2 and the weld box positions keep what an earlier call set. When no flag is
        ' set, nothing here changes.
        If p.isI = True Or p.isH = True Then
            PictureBox1.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesTaf.jpg"))
            PictureBox3.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingTaf.jpg"))
            PictureBox2.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "diplo_taf_welds.jpg"))
            ' aflTextBox, awTextBox and their labels are placed at fixed pixel points that differ
            ' for each picture set. Changing a picture may need these points changed with it.
            aflTextBox.Location = New System.Drawing.Point(197, 28)
            Label23.Location = New System.Drawing.Point(234, 35)
            awTextBox.Location = New System.Drawing.Point(142, 69)
            Label22.Location = New System.Drawing.Point(174, 77)
        ElseIf p.isO = True Then
            PictureBox1.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesTubo.jpg"))
            PictureBox3.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingTubo.jpg"))
            PictureBox2.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "rectangular_taf_welds.jpg"))
            aflTextBox.Location = New System.Drawing.Point(146, 21)
            Label23.Location = New System.Drawing.Point(183, 28)
            awTextBox.Location = New System.Drawing.Point(226, 124)
            Label22.Location = New System.Drawing.Point(258, 132)
        ElseIf p.isO2 = True Then
            PictureBox3.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingCirc.jpg"))
            PictureBox1.Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesCirc.jpg"))
        End If
        ' Errors are refreshed before the redraw, as in the other control handlers.
        GetInputErrors()
        ExecuteCommand("Draw")

    End Sub

    ''' <summary>
    ''' Copies the bolt control's values into Data.Bolts. Like the other control handlers, it does
    ''' nothing while bOpening is set.
    ''' </summary>
    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        BoltsControl1.values.CopyTo(Data.Bolts)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Copies the base plate control's values into Data.BasePlate. When centring is on, it derives
    ''' the plate's edge distances on the footing and locks their boxes, then refreshes errors and
    ''' redraws.
    ''' </summary>
    Private Sub baseplateBolts1_Changes() Handles BaseplateBolts1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        BaseplateBolts1.values.CopyTo(Data.BasePlate)

        ' With centring on, each edge distance is half the footing size minus the plate size,
        ' rounded to one decimal. For example, af = 1500 and height = 400 give ar = 550, and bf =
        ' 1200 and width = 350 give br = 425. A plate larger than the footing gives a negative
        ' distance. Math.Round sends midpoint values to the even digit.
        If CentralizePlateOnFootingCheckBox.Checked = True Then

            arTextBox.Text = Round((Data.af - Data.BasePlate.height) / 2, 1)
            ' EndCurrentEdit commits the new text to the bound source now rather than on a later
            ' validation. This line expects arTextBox to have a Text binding.
            arTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
            brTextBox.Text = Round((Data.bf - Data.BasePlate.width) / 2, 1)
            ' br is committed in the same way, and expects brTextBox to have a Text binding.
            brTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

            ' The boxes stay disabled while their values are derived, so typed values cannot
            ' override them. Unchecking centring enables them again and leaves the last derived
            ' values in place.
            arTextBox.Enabled = False
            brTextBox.Enabled = False

        Else

            arTextBox.Enabled = True
            brTextBox.Enabled = True

        End If
        ' Errors are rechecked and the view redrawn after the copy, so both see the new plate and
        ' edge distances.
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
End Class
