' Fills the splice form from the current Connection and shows the check results for one load case.
' LoadData copies the project and connection names and commits pending edits on the bound input
' controls. It then loads the beam, bolt, plate and load-case controls, lists the IDs of failing
' load cases and picks a row before calling ShowOutputs. ShowOutputs reads the output row at the
' 1-based SelectedLoadCaseRow, writes rounded strengths and ratios, colors ratios above 1 red and
' enables the weld fields only when left welds are on. Both methods treat Connection.Outputs and
' Connection.LoadCases as parallel lists in the same order.
Imports System.Math
Imports System.Drawing.Printing
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Tools "

    ''' <summary>
    ''' Rebuilds the whole form from Connection, so it can be called again after the data or the
    ''' outputs change.
    ''' </summary>
    Private Sub LoadData()

        ProjectTextBox.Text = Connection.ProjectName
        ConnectionTextBox.Text = Connection.ConnectionName

        ' EndCurrentEdit pushes whatever is still being typed in a bound box into its data source,
        ' so Connection.Data holds the user's latest values. The Count check skips a box with no
        ' bindings, where Item("Text") would give Nothing and the call would fail.
        If gapTextBox.DataBindings.Count > 0 Then
            gapTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If awTextBox.DataBindings.Count > 0 Then
            awTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If aflTextBox.DataBindings.Count > 0 Then
            aflTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If aplate_webTextBox.DataBindings.Count > 0 Then
            aplate_webTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If bplate_webTextBox.DataBindings.Count > 0 Then
            bplate_webTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tplate_webTextBox.DataBindings.Count > 0 Then
            tplate_webTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If aplate_flangeTextBox.DataBindings.Count > 0 Then
            aplate_flangeTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If bplate_flangeTextBox.DataBindings.Count > 0 Then
            bplate_flangeTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tplate_flangeTextBox.DataBindings.Count > 0 Then
            tplate_flangeTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        ' The check box is bound on its Checked property, not Text, so its binding is looked up
        ' under that name.
        If LeftWeldsCheckBox.DataBindings.Count > 0 Then
            LeftWeldsCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        ' Each user control gets only its own part of Connection: the beam, the web and flange
        ' bolt groups, the load cases, and the web and flange plates.
        MemberControl1.LoadValues(Connection.Data.Beam)
        BoltsControl1.LoadValues(Connection.Data.WebBolts)
        BoltsControl2.LoadValues(Connection.Data.FlangeBolts)
        LoadCasesGrid1.LoadValues(Connection.LoadCases)
        PlateBolts1.LoadValues(Connection.Data.WebPlate)
        PlateBolts2.LoadValues(Connection.Data.FlangePlate)

        ' The counter i keeps step with the Outputs loop so that the load case at the same
        ' position supplies the ID of a failing row.
        Dim i As Integer = 0
        FailComboBox.Items.Clear()

        ' Outputs exist only after a calculation. Without them the failure list stays empty and
        ' nothing is shown.
        If (Not Connection Is Nothing) AndAlso (Not Connection.Outputs Is Nothing) Then

            Dim row As FlangeWebPlatesBeamsOutputs
            For Each row In Connection.Outputs
                If row.ComboFails Then
                    ' For example, with three outputs where only the second fails, the list gets
                    ' the ID of LoadCases(1).
                    FailComboBox.Items.Add(CType(Connection.LoadCases(i), UILibrary.LoadCaseMNV).ID)
                End If
                i = i + 1
            Next

            ' The first failing case is selected when there is one. Otherwise the first load case
            ' (row 1) becomes the shown one.
            If FailComboBox.Items.Count >= 1 Then
                FailComboBox.SelectedIndex = 0
            Else
                SelectedLoadCaseRow = 1
            End If

            ShowOutputs()
        End If
    End Sub

    ''' <summary>
    ''' Shows the results for the load case at SelectedLoadCaseRow. The row number is 1-based, so
    ''' output and load case are read at SelectedLoadCaseRow - 1.
    ''' </summary>
    Private Sub ShowOutputs()

        If (Connection.Outputs Is Nothing) Then Return
        ' Highlights the same row in the load-case grid, so the grid and the result boxes match.
        LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)

        ' The label is visible only when no output row has ComboFails set. The loop stops at the
        ' first failing row.
        Dim anyComboFails As Boolean = False
        Dim row As FlangeWebPlatesBeamsOutputs
        For Each row In Connection.Outputs
            If row.ComboFails Then
                anyComboFails = True
                Exit For
            End If
        Next
        FailureLabel.Visible = Not anyComboFails

        ' If the row number is out of range (for example 0, or larger than the output count), the
        ' exception is swallowed. The method then returns and the boxes keep their previous
        ' values.
        Try
            row = CType(Connection.Outputs(SelectedLoadCaseRow - 1), FlangeWebPlatesBeamsOutputs)
        Catch e As Exception
            Return
        End Try

        SelectedLoadCaseLabel.Text = CType(Connection.LoadCases(SelectedLoadCaseRow - 1), UILibrary.LoadCaseMNV).ID

        With row
            ' Moment strength is divided by 1000 before rounding to 3 decimals, so 123456.7 is
            ' shown as 123.457. The other strengths are shown as stored. Each Double is converted
            ' to text implicitly.
            TextBox1.Text = Math.Round(.MomentDesignStrength / 1000, 3)
            TextBox2.Text = Math.Round(.MomentDesignCapacity, 3)
            TextBox3.Text = Math.Round(.ShearDesignStrength, 3)
            TextBox4.Text = Math.Round(.ShearDesignCapacity, 3)

            TextBox8.Text = Math.Round(.FlangeBoltsShearStrength, 3)
            TextBox7.Text = Math.Round(.FlangeBoltsShearCapacity, 3)
            TextBox6.Text = Math.Round(.FlangeBearingStrength, 3)
            TextBox5.Text = Math.Round(.FlangeBearingCapacity, 3)

            TextBox11.Text = Math.Round(.FlangePlateAxialStrength, 3)
            TextBox10.Text = Math.Round(.FlangePlateAxialCapacity, 3)
            TextBox9.Text = Math.Round(.WebPlateAxialStrength, 3)
            TextBox12.Text = Math.Round(.WebPlateAxialCapacity, 3)

            TextBox13.Text = Math.Round(.WebBoltsShearStrength, 3)
            TextBox14.Text = Math.Round(.WebBoltsShearCapacity, 3)
            TextBox15.Text = Math.Round(.WebBearingStrength, 3)
            TextBox16.Text = Math.Round(.WebBearingCapacity, 3)

            ' Weld strengths are multiplied by 100 before rounding, so 0.45678 is shown as 45.678.
            ' Their capacities are not scaled.
            TextBox17.Text = Math.Round(.FlangeWeldStrength * 100, 3)
            TextBox18.Text = Math.Round(.FlangeWeldCapacity, 3)
            TextBox19.Text = Math.Round(.WebWeldStrength * 100, 3)
            TextBox20.Text = Math.Round(.WebWeldCapacity, 3)

            ' A capacity value above 1 turns its box red, and anything else turns it black. A
            ' ratio of exactly 1.0 stays black. Every ratio is set again each time, so no color
            ' carries over from the previously shown load case.
            If .MomentDesignCapacity > 1 Then
                TextBox2.ForeColor = System.Drawing.Color.Red
            Else
                TextBox2.ForeColor = System.Drawing.Color.Black
            End If

            If .ShearDesignCapacity > 1 Then
                TextBox4.ForeColor = System.Drawing.Color.Red
            Else
                TextBox4.ForeColor = System.Drawing.Color.Black
            End If

            If .FlangeBoltsShearCapacity > 1 Then
                TextBox7.ForeColor = System.Drawing.Color.Red
            Else
                TextBox7.ForeColor = System.Drawing.Color.Black
            End If

            If .FlangeBearingCapacity > 1 Then
                TextBox5.ForeColor = System.Drawing.Color.Red
            Else
                TextBox5.ForeColor = System.Drawing.Color.Black
            End If

            If .FlangePlateAxialCapacity > 1 Then
                TextBox10.ForeColor = System.Drawing.Color.Red
            Else
                TextBox10.ForeColor = System.Drawing.Color.Black
            End If

            If .WebPlateAxialCapacity > 1 Then
                TextBox12.ForeColor = System.Drawing.Color.Red
            Else
                TextBox12.ForeColor = System.Drawing.Color.Black
            End If

            If .WebBoltsShearCapacity > 1 Then
                TextBox14.ForeColor = System.Drawing.Color.Red
            Else
                TextBox14.ForeColor = System.Drawing.Color.Black
            End If

            If .WebBearingCapacity > 1 Then
                TextBox16.ForeColor = System.Drawing.Color.Red
            Else
                TextBox16.ForeColor = System.Drawing.Color.Black
            End If

            If .FlangeWeldCapacity > 1 Then
                TextBox18.ForeColor = System.Drawing.Color.Red
            Else
                TextBox18.ForeColor = System.Drawing.Color.Black
            End If

            If .WebWeldCapacity > 1 Then
                TextBox20.ForeColor = System.Drawing.Color.Red
            Else
                TextBox20.ForeColor = System.Drawing.Color.Black
            End If


        ' The weld boxes and their labels are enabled only when LeftWelds is set. Their values and
        ' colors are still written above either way, so disabled boxes show grayed numbers rather
        ' than blanks.
        If Connection.Data.LeftWelds Then
            Me.TextBox17.Enabled = True
            Me.TextBox18.Enabled = True
            Me.TextBox19.Enabled = True
            Me.TextBox20.Enabled = True
            Me.Label12.Enabled = True
            Me.Label14.Enabled = True
            Me.Label27.Enabled = True
            Me.Label51.Enabled = True
            Me.Label7.Enabled = True
            Me.Label52.Enabled = True
        Else
            Me.TextBox17.Enabled = False
            Me.TextBox18.Enabled = False
            Me.TextBox19.Enabled = False
            Me.TextBox20.Enabled = False
            Me.Label12.Enabled = False
            Me.Label14.Enabled = False
            Me.Label27.Enabled = False
            Me.Label51.Enabled = False
            Me.Label7.Enabled = False
            Me.Label52.Enabled = False
        End If

        End With

    End Sub

#End Region





#Region " Controls "

    ''' <summary>
    ''' Result controls filled by ShowOutputs. The capacity boxes are the ones recolored there, and
    ''' the weld boxes and labels are the ones enabled or disabled by LeftWelds.
    ''' </summary>
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label

#End Region

End Class
