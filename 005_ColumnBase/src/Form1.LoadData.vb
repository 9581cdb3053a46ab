' Loads a stored column base plate connection into the form and checks for a license file.
' CheckHasp looks for data.lic two folders above the startup folder, validates it, and on failure
' can warn about demo mode in Greek or English depending on LanguageIsGreek. LoadData first
' commits pending edits of every data-bound input control. It then fills the member, bolt and base
' plate sub-controls from Connection.Data, picks section-specific pictures and label positions,
' and loads the load cases. Last, it lists the IDs of failing load cases and calls ShowOutputs.
' MemberControl1 must be loaded before the base plate values are built, because those values read
' its section flags and dimensions.
Imports EvlaVo
Imports System.IO
Imports ColumnBase.LanguagePack
Imports ColumnBase.UIModule
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports UILibrary.UIModule
Imports DXFExport
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Devices
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports LicenseValidator
Imports FunctionPlotting

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection being edited. LoadData reads its names, Data, LoadCases and Outputs, and its
    ''' first lines dereference it, so it must be set before LoadData runs.
    ''' </summary>
    Public Connection As ColumnBasePlateConnection
    ''' <summary>
    ''' Chooses between the Greek and English texts of the message boxes in CheckHasp.
    ''' </summary>
    Private LanguageIsGreek As Boolean
    ''' <summary>
    ''' LoadData sets this to 1 when no output has ComboFails, just before it calls ShowOutputs.
    ''' </summary>
    Private SelectedLoadCaseRow As Integer

    Friend WithEvents LbTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CalcLbCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BaseplateBolts1 As UILibrary.BaseplateBolts
    Friend WithEvents GroutQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents tgTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGridBiaxial
    Friend WithEvents BoltsControl1 As UILibrary.BoltsControl
    Friend WithEvents MemberControl1 As UILibrary.MemberControl
    Friend WithEvents CentralizePlateOnFootingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HighBondSteelCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SquarePlateSteelQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CircPlateSteelQualityCombobox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The AnchorageΤype names contain a Greek capital Tau rather than a Latin T, so typing them
    ''' with a Latin T will not resolve.
    ''' </summary>
    Friend WithEvents AnchorageΤype4 As System.Windows.Forms.RadioButton
    Friend WithEvents AnchorageΤype0 As System.Windows.Forms.RadioButton
    Friend WithEvents AnchorageΤype3 As System.Windows.Forms.RadioButton
    Friend WithEvents AnchorageΤype2 As System.Windows.Forms.RadioButton
    Friend WithEvents AnchorageΤype1 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Returns True only when the license file validates and the validator's RennoNix3JSTD flag is
    ''' set. Any other result, including an exception, returns False, and the demo-mode warning is
    ''' shown only when ShowMessages is True.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try
            ' Strips the last folder from the startup path. If the path has no separator,
            ' LastIndexOf returns -1, Substring throws, and the Catch block returns False.
            Dim root As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            ' Strips one more folder and appends data.lic, so a startup path of X\A\B\bin looks
            ' for X\A\data.lic, two levels up.
            Dim path As String = root.Substring(0, root.LastIndexOf(IO.Path.DirectorySeparatorChar)) + IO.Path.DirectorySeparatorChar + "data.lic"
            Dim res As Boolean
            ' Validate receives the full path of the license file. Its result and the flag read
            ' below together decide the return value.
            Dim val As New Validator
            res = val.Validate(path)
            ' Both the file validation and the RennoNix3JSTD flag must hold. And evaluates both
            ' sides, so the flag is read even when Validate returned False.
            If res And val.RennoNix3JSTD = True Then
                Return True
            Else
                ' The Greek and English branches show the same warning. It reports demo mode with
                ' fixed default load cases, and the title reads as an error.
                If ShowMessages = True Then
                    If LanguageIsGreek = True Then
                        MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Return False
            End If
        Catch ex As Exception
            ' An exception anywhere in the lookup or validation is treated exactly like a failed
            ' validation: the same optional warning, then False.
            If ShowMessages = True Then
                If LanguageIsGreek = True Then
                    MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the state of Connection into the form. The order matters: commit pending edits, load
    ''' the member control, build the base plate values from it, load the load cases, then list
    ''' failures and show outputs.
    ''' </summary>
    Private Sub LoadData()
        ProjectTextBox.Text = Connection.ProjectName
        ConnectionTextBox.Text = Connection.ConnectionName
        ' Each block commits any pending edit of a bound control to its data source ahead of the
        ' reloads below. The Count check skips controls that currently have no binding. Check
        ' boxes and radio buttons are committed through their Checked binding, and text boxes and
        ' combo boxes through Text.
        If UseOfStiffeners_yyCheckBox.DataBindings.Count > 0 Then
            UseOfStiffeners_yyCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If UseOfStiffeners_zzCheckBox.DataBindings.Count > 0 Then
            UseOfStiffeners_zzCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If StiffenersSteelQualityComboBox.DataBindings.Count > 0 Then
            StiffenersSteelQualityComboBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If hstTextBox.DataBindings.Count > 0 Then
            hstTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tstTextBox.DataBindings.Count > 0 Then
            tstTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ast_plateTextBox.DataBindings.Count > 0 Then
            ast_plateTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ast_flangeTextBox.DataBindings.Count > 0 Then
            ast_flangeTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If LcTextBox.DataBindings.Count > 0 Then
            LcTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If LbTextBox.DataBindings.Count > 0 Then
            LbTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If LateralUnbracedCheckbox.DataBindings.Count > 0 Then
            LateralUnbracedCheckbox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If afTextBox.DataBindings.Count > 0 Then
            afTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If bfTextBox.DataBindings.Count > 0 Then
            bfTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If hfTextBox.DataBindings.Count > 0 Then
            hfTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If arTextBox.DataBindings.Count > 0 Then
            arTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If brTextBox.DataBindings.Count > 0 Then
            brTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ConcretegradeComboBox.DataBindings.Count > 0 Then
            ConcretegradeComboBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If GroutQualityComboBox.DataBindings.Count > 0 Then
            GroutQualityComboBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tgTextBox.DataBindings.Count > 0 Then
            tgTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If CircPlateSteelQualityCombobox.DataBindings.Count > 0 Then
            CircPlateSteelQualityCombobox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If SquarePlateSteelQualityComboBox.DataBindings.Count > 0 Then
            SquarePlateSteelQualityComboBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ReinSteelQualityComboBox.DataBindings.Count > 0 Then
            ReinSteelQualityComboBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If dbarxTextBox.DataBindings.Count > 0 Then
            dbarxTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If dbaryTextBox.DataBindings.Count > 0 Then
            dbaryTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If BarcoverTextBox.DataBindings.Count > 0 Then
            BarcoverTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If HighBondSteelCheckBox.DataBindings.Count > 0 Then
            HighBondSteelCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If CalcLbCheckBox.DataBindings.Count > 0 Then
            CalcLbCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton1.DataBindings.Count > 0 Then
            RadioButton1.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If RadioButton2.DataBindings.Count > 0 Then
            RadioButton2.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If AnchorageΤype0.DataBindings.Count > 0 Then
            AnchorageΤype0.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If AnchorageΤype1.DataBindings.Count > 0 Then
            AnchorageΤype1.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If AnchorageΤype2.DataBindings.Count > 0 Then
            AnchorageΤype2.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If AnchorageΤype3.DataBindings.Count > 0 Then
            AnchorageΤype3.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If AnchorageΤype4.DataBindings.Count > 0 Then
            AnchorageΤype4.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If aflTextBox.DataBindings.Count > 0 Then
            aflTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If awTextBox.DataBindings.Count > 0 Then
            awTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If degreesxyTextBox.DataBindings.Count > 0 Then
            degreesxyTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If degreesxzTextBox.DataBindings.Count > 0 Then
            degreesxzTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If CentralizePlateOnFootingCheckBox.DataBindings.Count > 0 Then
            CentralizePlateOnFootingCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If SoilDensityTextBox.DataBindings.Count > 0 Then
            SoilDensityTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If AllowableStressTextBox.DataBindings.Count > 0 Then
            AllowableStressTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If SoilShearCapacityTextBox.DataBindings.Count > 0 Then
            SoilShearCapacityTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If FrictionAngleTextBox.DataBindings.Count > 0 Then
            FrictionAngleTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If SoilCohesionTextBox.DataBindings.Count > 0 Then
            SoilCohesionTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If GeotextileSoilFrictionAngleTextBox.DataBindings.Count > 0 Then
            GeotextileSoilFrictionAngleTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
        End If
        ' Every radio button of a group is committed on its own, because each one carries its own
        ' Checked binding.
        If IFAXC0.DataBindings.Count > 0 Then
            IFAXC0.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IFAXC1.DataBindings.Count > 0 Then
            IFAXC1.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IGNAT0.DataBindings.Count > 0 Then
            IGNAT0.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IGNAT1.DataBindings.Count > 0 Then
            IGNAT1.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If ICSP0.DataBindings.Count > 0 Then
            ICSP0.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If ICSP1.DataBindings.Count > 0 Then
            ICSP1.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If ICSP2.DataBindings.Count > 0 Then
            ICSP2.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IGSEN_checkbox.DataBindings.Count > 0 Then
            IGSEN_checkbox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IPREC_checkbox.DataBindings.Count > 0 Then
            IPREC_checkbox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If IDGM_checkbox.DataBindings.Count > 0 Then
            IDGM_checkbox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        ' The member control is loaded first because the base plate values below copy its section
        ' flags and its h, tf and b dimensions.
        MemberControl1.LoadValues(Connection.Data.Column)
        BoltsControl1.LoadValues(Connection.Data.Bolts)
        ' A fresh values object receives the stored base plate data, and then the member-derived
        ' fields are overwritten on it.
        Dim vals As New UILibrary.BaseplateBoltsvalues()
        Connection.Data.BasePlate.CopyTo(vals)
        vals.isI = MemberControl1.values.isI
        vals.isH = MemberControl1.values.isH
        vals.isO = MemberControl1.values.isO
        vals.isO2 = MemberControl1.values.isO2
        ' Column depth and flange thickness are divided by the sine of the xz angle. At 90 degrees
        ' the sine is 1 and the values pass unchanged. At 30 degrees the sine is 0.5, so h = 200
        ' becomes 400. At 0 degrees the Double division yields Infinity.
        vals.hcolumn = MemberControl1.values.h / Math.Sin(Math.PI * Connection.Data.degreesxz / 180)
        vals.tfcolumn = MemberControl1.values.tf / Math.Sin(Math.PI * Connection.Data.degreesxz / 180)
        ' Column width uses the xy angle instead, for example b = 150 at 90 degrees stays 150.
        vals.bcolumn = MemberControl1.values.b / Math.Sin(Math.PI * Connection.Data.degreesxy / 180)
        BaseplateBolts1.LoadValues(vals)
        ' Distances are checked only after LoadValues has put the new column dimensions into the
        ' control.
        BaseplateBolts1.ValidateDistances()
        If vals.isI = True Or vals.isH = True Then
            PictureBox1.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesTaf.jpg"))
            PictureBox3.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingTaf.jpg"))
            PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "diplo_taf_welds.jpg"))
            aflTextBox.Location = New System.Drawing.Point(192, 32)
            awTextBox.Location = New System.Drawing.Point(144, 120)
            Label22.Location = New System.Drawing.Point(224, 40)
            Label23.Location = New System.Drawing.Point(176, 128)
        ElseIf vals.isO = True Then
            PictureBox1.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesTubo.jpg"))
            PictureBox3.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingTubo.jpg"))
            PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "rectangular_taf_welds.jpg"))
            aflTextBox.Location = New System.Drawing.Point(160, 248)
            awTextBox.Location = New System.Drawing.Point(200, 64)
            Label22.Location = New System.Drawing.Point(232, 72)
            Label23.Location = New System.Drawing.Point(192, 256)
        ElseIf vals.isO2 = True Then
            PictureBox3.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "footingCirc.jpg"))
            PictureBox1.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "degreesCirc.jpg"))
        End If
        ' The grid is filled before the failure list below, which looks up load case IDs by
        ' position.
        LoadCasesGrid1.LoadValues(Connection.LoadCases)
        Dim i As Integer = 0
        ' The list is cleared on every load so repeated calls do not accumulate IDs.
        FailComboBox.Items.Clear()
        Dim item As ColumnBasePlateOutputs
        ' The failure list and ShowOutputs are skipped when there are no outputs. In that case
        ' SelectedLoadCaseRow is left untouched.
        If Not Me.Connection Is Nothing AndAlso Not Me.Connection.Outputs Is Nothing Then
            For Each item In Connection.Outputs
                If item.ComboFails = True Then
                    ' Outputs and LoadCases are matched by position through i. With three outputs
                    ' where only the second has ComboFails, the list receives the ID of
                    ' LoadCases(1).
                    FailComboBox.Items.Add(CType(Connection.LoadCases.Item(i), UILibrary.LoadCase_biaxial).ID)
                End If
                i = i + 1
            Next
            ' With at least one failing case, the first is selected. Otherwise SelectedLoadCaseRow
            ' is set to 1.
            If FailComboBox.Items.Count >= 1 Then
                FailComboBox.SelectedIndex = 0
            Else
                SelectedLoadCaseRow = 1
            End If
            ' Runs after the selection above, so it sees either the chosen failing case or row 1.
            ShowOutputs()
        End If
    End Sub

End Class
