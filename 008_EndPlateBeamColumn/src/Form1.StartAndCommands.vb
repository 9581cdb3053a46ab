Imports System.IO
Imports EvlaVo
Imports UILibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Start "

    ''' <summary>
    ''' Connection and DrawForm are made before InitializeComponent, because the designer's
    ''' resize events already place DrawForm and the handlers read Connection.Data.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The connection is created first so the later knot.connection assignments and the
        ' bindings all see this same object; knot.connection is set again after every load, so it
        ' tracks whatever Connection holds.
        Connection = New EvlaVo.EndPlateBeamColumnConnection
        knot.connection = Connection
        DrawForm = New TaoForm
        ' Nothing is drawn until Form1_Load has set the form up.
        bLoading = True
        InitializeComponent()
        ' Bindings can only be added once InitializeComponent has created the controls. Each
        ' Binding keeps the data object it was built with, so any later load runs
        ' RemoveDataBindings before the load and AddDataBindings after it.
        AddDataBindings()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container holds the designer-created parts. With disposing False, only
        ' the base class cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language is chosen again from the current culture near the end of Load, so this
        ' first call only holds until then.
        SwitchToGreek()

        ' DEMO is set when CheckHasp(True) returns False. HaspOK is then set True whatever
        ' CheckHasp returned.
        DEMO = Not CheckHasp(True)
        HaspOK = True
        FileExtension = ".epc"

        ' Timer2 fires every 5000 ms from here on.
        Timer2.Interval = 5000
        Timer2.Start()

        ' While bLoading is True, ExecuteCommand("Draw") returns at once, so nothing is drawn
        ' until the flag is cleared below.
        bLoading = True

        TabControl1.Height = GroupBox1.Height - 40

        ' Each grade combo starts on its first entry, so it has text before LoadData and the
        ' bindings fill it.
        fystiffComboBox.SelectedIndex = 0
        fy_stiff_beam_leftComboBox.SelectedIndex = 0
        fy_stiff_beam_rightComboBox.SelectedIndex = 0
        BackingPlatesSteelQualityComboBox.SelectedIndex = 0

        TabControl2.Size = New Size(30, 160)

        Dim tab As TabPage
        ' Every page except TabPage1 is shown once and given AutoScroll.
        For Each tab In TabControl1.TabPages
            If tab.Name <> "TabPage1" Then
                tab.Show()
                tab.AutoScroll = True
            End If
        Next
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each tab In TabControl1.TabPages
            If tab IsNot TabControl1.SelectedTab Then tab.Hide()
        Next
        ' A new connection starts with one load case, ID "1", with all nine values zero.
        Connection.LoadCases.Add(New UILibrary.LoadCase_10("1", 0, 0, 0, 0, 0, 0, 0, 0, 0))
        ' The second page opens first. The Calculate command later switches to page 0.
        TabControl1.SelectedIndex = 1

        ' Default sections until a file is loaded.
        Connection.Data.Column.SectionName = "HE300B"
        Connection.Data.BeamRight.SectionName = "IPE400"
        Connection.Data.BeamLeft.SectionName = "IPE400"
        Connection.Data.HaunchRight.SectionName = "IPE400"
        Connection.Data.HaunchLeft.SectionName = "IPE400"
        ' LoadData runs with the bindings removed. They are added back so they read the default
        ' sections.
        RemoveDataBindings()
        LoadData()
        AddDataBindings()
        GetInputErrors()
        ' The defaults do not count as user edits, so opening another file right away asks
        ' nothing.
        DataChanged = False

        bLoading = False

        ' Element 0 is the executable. The rest are joined with spaces so a path split at its
        ' spaces comes back whole. For example, "-p", "C:\My", "a.epc" gives "-p C:\My a.epc ",
        ' which opens "C:\My a.epc".
        Dim Args() As String = System.Environment.GetCommandLineArgs
        If Args.GetLength(0) > 1 Then
            Dim path As String = ""
            For i As Int32 = 1 To Args.GetLength(0) - 1
                path = path + Args(i) + " "
            Next
            If path.StartsWith("-p ") Then
                OpenProject(path.Remove(0, 3).Trim())
            ElseIf path.IndexOf("#") >= 0 Then
                ' "Xfile.ext #C:\out": the text before "#", minus its first character, is the file
                ' and the text after it is OutFolder.
                Dim fileArgument As String = path.Remove(path.IndexOf("#"), path.Length - path.IndexOf("#"))
                ' Worked case: "Xa.epc #C:\out " has "#" at index 7. That gives the file "a.epc"
                ' and the OutFolder "C:\out". Replace also drops any later "#" from the folder.
                OutFolder = path.Substring(path.IndexOf("#"), path.Length - path.IndexOf("#")).Replace("#", "").Trim()
                OpenProject(fileArgument.Remove(0, 1).Trim())
            Else
                ' Without "-p" or "#", the whole joined text is the path.
                OpenProject(path.Trim())
            End If
        End If

        ' As an owned form, DrawForm stays above this form. It is placed 5 px right of GroupBox1
        ' and 85 px below the load case grid, and it fills the rest of the width less 10 and the
        ' height less 20.
        DrawForm.Owner = Me
        DrawForm.Location = New Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20

        ' The bundled example is loaded only on a plain start, and as an unsaved project.
        If OutFolder = "" And Args.GetLength(0) = 1 Then
            ' The example is looked up next to the executable, with the same extension that the
            ' Open and Save dialogs use.
            Dim exampleFile As String = Application.StartupPath & "\example" & FileExtension
            If File.Exists(exampleFile) Then
                OpenProject(exampleFile)
                ' With the model marked not opened and no current file, a later SaveFile falls
                ' through to SaveFileAs. This keeps the example file from being overwritten.
                bModelOpened = False
                CurrentFile = Nothing
                ' Results stored in the example file are dropped, so ShowResults asks for a new
                ' calculation.
                If Connection.Outputs IsNot Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If
            End If
        End If

        ' In demo mode the load cases are fixed and the grid is locked.
        If DEMO = True Then
            Dim newCases As New ArrayList
            newCases.Add(New LoadCase_10("lc1", 500, 120, 80, 60, 50, 40, 20, 70, 30))
            newCases.Add(New LoadCase_10("lc2", 700, 40, 40, 100, 60, 70, 40, 80, 50))
            LoadCasesGrid1.LoadValues(newCases)
            ' The ArrayList Clone is shallow. The grid and the connection therefore hold separate
            ' lists that share the same two LoadCase_10 objects.
            Connection.LoadCases = CType(newCases.Clone, ArrayList)
            LoadCasesGrid1.Enabled = False
        Else
            LoadCasesGrid1.Enabled = True
        End If

        ' Greek is used only when the culture's two-letter language name is "el". Every other
        ' culture gets English.
        If Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "el" Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If

        ' The example and demo loading above changed the data, so the flag is cleared again before
        ' the user starts.
        DataChanged = False
        SetGroupBoxesPosition()
        knot.connection = Me.Connection
        ' bLoading is False by now and bOpening is False after OpenProject, so this Draw is the
        ' first one that really draws.
        ExecuteCommand("Draw")
        DrawForm.Show()
    End Sub

    ''' <summary>
    ''' Opens a project file into Connection, as the command line, the example and OpenFile do.
    ''' Returns False when the file cannot be read.
    ''' </summary>
    Private Function OpenProject(ByVal fname As String) As Boolean
        Dim ok As Boolean = False
        ' While bOpening is True, Draw requests made during the load are ignored.
        bOpening = True
        Dim loader As New EvlaVo.EndPlateBeamColumnFileLoader
        Try
            RemoveDataBindings()
            ' The loader fills the existing Connection rather than returning a new one. Any
            ' exception from here to the title update is caught below as an invalid file.
            loader.Open(fname, Connection)
            knot.connection = Connection
            LoadData()
            CurrentFile = fname
            bModelOpened = True
            DataChanged = False
            ' The file name follows the last run of four spaces in the title. Everything after
            ' that run is replaced, so the title must already contain four spaces, or Remove
            ' throws.
            Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + fname
            ok = True
        Catch
            If LanguageIsGreek Then
                MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
            ' Bindings are restored whether or not the load succeeded, so the inputs stay bound in
            ' both cases.
            AddDataBindings()
        End Try
        bOpening = False
        DataChanged = False
        ' Errors are rechecked for whatever Connection now holds, whether that is the loaded file
        ' or the data left after a failure.
        GetInputErrors()
        Return ok
    End Function

#End Region

#Region " Commands "

    ''' <summary>
    ''' Runs a menu, toolbar or button command by name. An unknown name, and "Predesign", do
    ''' nothing.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case Is = "OpenFile"
                ' Choosing No in either prompt leaves bCancelled False, which discards the changes
                ' and goes on to open a file.
                Dim bCancelled As Boolean = False
                ' For a project that already has a file, Yes saves over CurrentFile and Cancel
                ' stops the open.
                If bModelOpened And DataChanged Then
                    Select Case MessageBox.Show(IIf(LanguageIsGreek, "Να αποθηκευτούν οι αλλαγές που έγιναν;", "Do you want to save the changes you made to your project"), IIf(LanguageIsGreek, "Αποθήκευση", "Save"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Is = Windows.Forms.DialogResult.Yes
                            ExecuteCommand("SaveFile")
                        Case Is = Windows.Forms.DialogResult.Cancel
                            bCancelled = True
                    End Select
                End If
                ' For a project that was never saved, Yes runs SaveFileAs. If that dialog is
                ' cancelled, DataChanged stays True, so bCancelled also stops the open.
                If Not bModelOpened And DataChanged Then
                    Select Case MessageBox.Show(IIf(LanguageIsGreek, "Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Do you want to save your project to a new file?"), IIf(LanguageIsGreek, "Αποθήκευση", "Save"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Is = Windows.Forms.DialogResult.Yes
                            ExecuteCommand("SaveFileAs")
                            bCancelled = DataChanged
                        Case Is = Windows.Forms.DialogResult.Cancel
                            bCancelled = True
                    End Select
                End If

                If Not bCancelled Then
                    OpenFileDialog.DefaultExt = FileExtension
                    OpenFileDialog.AddExtension = True
                    OpenFileDialog.Filter = "End plate beam-column files|*" + FileExtension
                    ' Cancelling the Open dialog keeps the current project, but the redraw below
                    ' still runs.
                    If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        OpenProject(OpenFileDialog.FileName)
                    End If
                    knot.connection = Connection
                    ExecuteCommand("Draw")
                End If

            Case Is = "SaveFile"
                ' bModelOpened means that CurrentFile holds a path to save to.
                If bModelOpened Then
                    Dim exporter As New EndPlateBeamColumnFileExporter
                    exporter.Save(CurrentFile, Connection)
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + CurrentFile
                    DataChanged = False
                    ' Resetting Modified on every text box keeps the saved values from being
                    ' marked as changed when the boxes lose focus.
                    ClearModified(Me)
                    ' The database report is written on save only when an output folder is set.
                    If OutFolder <> "" Then
                        ExportMDB(True, "")
                    End If
                Else
                    ExecuteCommand("SaveFileAs")
                End If

            Case Is = "SaveFileAs"
                ' When an output folder is given, Save As on an opened project becomes a plain
                ' save to the same file, with no dialog, and it also writes the report database.
                If OutFolder <> "" And bModelOpened Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If
                SaveFileDialog.DefaultExt = FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "End plate beam-column files|*" + FileExtension
                ' Unlike SaveFile, this path never writes the report database.
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    Dim exporter As New EndPlateBeamColumnFileExporter
                    exporter.Save(SaveFileDialog.FileName, Connection)
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + SaveFileDialog.FileName
                    bModelOpened = True
                    CurrentFile = SaveFileDialog.FileName
                    DataChanged = False
                    ClearModified(Me)
                End If

            Case Is = "ShowResults"
                ' Results need at least one load case and a finished calculation. Each missing one
                ' gets its own message.
                If Me.Connection.LoadCases.Count = 0 Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Δεν υπάρχει φόρτιση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please insert Load cases", "No loads have been given", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                If Me.Connection.Outputs Is Nothing Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Δεν έχουν γίνει οι υπολογισμοί", "Εκτελέστε υπολογισμούς", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please calculate the connection first", "Calculate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                ' Moving focus away from an input lets its binding write the pending value back
                ' before the data is used.
                GroupBox1.Focus()
                Dim f As New UILibrary.LoadCases
                f.LanguageIsGreek = LanguageIsGreek
                f.connection = Me.Connection
                If f.ShowDialog = DialogResult.OK Then
                    Try
                        ' A failed export shows its message and stops before the wait and print
                        ' forms open.
                        ExportMDB(f.AllLoadCases, f.LoadCaseName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    Dim w As New WaitForm(Me.LanguageIsGreek)
                    w.Show()
                    Dim fullPath As String
                    If OutFolder = "" Then
                        fullPath = ""
                    Else
                        fullPath = OutFolder & "\mdb\" & Me.Connection.ConnectionName & ".mdb"
                    End If
                    ' The templates sit one folder above the executable's folder. For example,
                    ' "C:\App\bin" gives "C:\App\mdb_templates".
                    Dim p As New PrintForm(Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", Me.LanguageIsGreek, fullPath)
                    ' The wait form covers only the construction of PrintForm and closes before it
                    ' is shown.
                    w.Close()
                    p.Show()
                End If

            Case Is = "DXF"
                If DEMO Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                ' The demo check comes first, so Export_to_DXF runs only in the full version.
                Export_to_DXF()

            Case Is = "Calculate"
                GroupBox1.Focus()
                ' Input errors do not block the calculation. The user can confirm and go on.
                If InputErrors1.Lines.Count > 0 Then
                    If LanguageIsGreek Then
                        If MessageBox.Show("Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "Σφάλματα", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    Else
                        If MessageBox.Show("There are input errors! Do you want to continue anyway?", "Warnings", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If

                Connection.Calculate()

                'fill combobox
                Dim I As Integer = 0
                Me.FailComboBox.Items.Clear()
                For Each o As EndPlateBeamColumnOutputs In Connection.Outputs
                    If o.ComboFails Then
                        ' Only load cases whose combination fails are listed, by their ID.
                        FailComboBox.Items.Add(CType(Connection.LoadCases(I), UILibrary.LoadCase_10).ID)
                    End If
                    I = I + 1
                Next
                If FailComboBox.Items.Count >= 1 Then
                    ' Selecting the first failing case raises FailComboBox_SelectedIndexChanged,
                    ' which sets the row and shows its outputs.
                    FailComboBox.SelectedIndex = 0
                Else
                    ' With no failures, the first load case is shown. The row number counts from
                    ' 1.
                    SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If
                TabControl1.SelectedIndex = 0

            Case Is = "Predesign"

            Case Is = "Draw"
                ' This guard keeps drawing from running half-loaded data during Form1_Load and
                ' OpenProject.
                If bOpening Or bLoading Then Exit Sub
                DrawForm.Draw(2, LanguageIsGreek)
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Writes the connection into a copy of the report database (OutFolder\mdb\name.mdb, or the
    ''' template folder when no OutFolder is set).
    ''' </summary>
    Private Sub ExportMDB(ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
        Dim exp As EndPlateBeamColumnMDB_Exporter
        ' Without an output folder, empty names are passed and the exporter uses its own default
        ' location.
        If OutFolder <> "" Then
            exp = New EndPlateBeamColumnMDB_Exporter(Me.Connection, OutFolder & "\mdb", Me.Connection.ConnectionName & ".mdb", "")
        Else
            exp = New EndPlateBeamColumnMDB_Exporter(Me.Connection, "", "", "")
        End If
        ' Both members, the bolts and the end plate are written for the right side first, then the
        ' same set for the left side.
        With Connection.Data
            exp.Member("Column", .Column)
            exp.Member("BeamRight", .BeamRight)
            exp.Member("HaunchRight", .HaunchRight)
            exp.Bolt("BoltsRight", .BoltsRight)
            exp.EndPlateBolts("EndPlateRight", .EndPlateRight)
            exp.Member("BeamLeft", .BeamLeft)
            exp.Member("HaunchLeft", .HaunchLeft)
            exp.Bolt("BoltsLeft", .BoltsLeft)
            exp.EndPlateBolts("EndPlateLeft", .EndPlateLeft)
        End With
        exp.Other("Other", Connection)
        ' AllLoadCases True writes every case. Otherwise LoadCaseName picks one, as chosen in the
        ' LoadCases dialog.
        exp.Outputs("LoadCases", "Results", Connection, AllLoadCases, LoadCaseName)
    End Sub

    ''' <summary>
    ''' After a save no text box counts as edited, so leaving one does not mark the data changed.
    ''' </summary>
    Private Sub ClearModified(ByVal parent As Control)
        ' Recursion visits every nested container, so text boxes inside group boxes and tab pages
        ' are reset too.
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then CType(c, TextBox).Modified = False
            ClearModified(c)
        Next
        ProjectTextBox.Modified = False
        ConnectionTextBox.Modified = False
    End Sub

    ''' <summary>
    ''' The grade combos show the fy number as its grade name (235 as "S235") and store it back.
    ''' </summary>
    Private Function GradeBinding(ByVal prop As String) As System.Windows.Forms.Binding
        ' The binding goes to the current Connection.Data, the same as the plain bindings in
        ' AddDataBindings.
        Dim b As New System.Windows.Forms.Binding("Text", Me.Connection.Data, prop)
        AddHandler b.Format, Sub(s As Object, e As ConvertEventArgs) e.Value = "S" & CStr(e.Value)
        ' Parse strips every leading "S" and reads the number with Val. For example, "S275" gives
        ' 275, and text with no digits gives 0.
        AddHandler b.Parse, Sub(s As Object, e As ConvertEventArgs) e.Value = Val(CStr(e.Value).TrimStart("S"c))
        Return b
    End Function

    ''' <summary>
    ''' Binds the inputs to the current Connection.Data; the same controls as RemoveDataBindings.
    ''' </summary>
    Private Sub AddDataBindings()
        ' Each control gets one binding per property. Adding a second binding to the same property
        ' throws, so this must never run twice without RemoveDataBindings in between.
        Extend_col_over_fbeamTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Extend_col_over_fbeam"))
        bstTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bst"))
        tstTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "tst"))
        dist_stiffenersTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "dist_stiffeners"))
        ast_web_colTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ast_web_col"))
        dist_st_fbeamTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "dist_st_fbeam"))

        'Design check data bindings
        Lateral_Unbraced_FrameCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Lateral_Unbraced_Frame"))
        NoupperfloorCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "No_Upper_Floor"))
        CheckrotationalcapacityCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "CheckRotationalCapacity"))
        Stiffener_overCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Stiffener_over"))
        Stiffener_belowCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Stiffener_below"))
        ' The fy combos go through GradeBinding. The backing plate quality combo below binds its
        ' text directly with no conversion.
        fystiffComboBox.DataBindings.Add(GradeBinding("fy_stiff"))

        'Column web connection data bindings
        Left_ConnectionCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Left_Connection"))
        UseOfColumnWebPlatesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "UseOfColumnWebPlates"))
        lsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ls"))
        bsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bs"))
        tsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ts"))
        dist_webplate_over_endplateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "dist_webplate_over_endplate"))
        aColumnWebPlatesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "aColumnWebPlates"))

        'Backing plate data bindings
        BackingPlatesSteelQualityComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "BackingPlateSteelQuality"))
        hbpTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "hbp"))
        bbpTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bbp"))
        tbpTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "tbp"))
        ebpTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ebp"))

        ' The left and right blocks bind matching control sets to the _left and _right properties.
        ' A new per-side input needs adding in both.
        degrees_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "degrees_left"))
        bst_beam_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bst_beam_left"))
        tst_beam_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "tst_beam_left"))
        LeftHaunchCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Haunch_left"))
        Stiffener_beam_leftCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Stiffener_beam_left"))
        fy_stiff_beam_leftComboBox.DataBindings.Add(GradeBinding("fy_stiff_beam_left"))
        ah_fcol_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ah_fcol_left"))
        Lb_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Lb_left"))
        abp1_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "abp1_left"))
        abp2_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "abp2_left"))
        Theta_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Theta_left"))
        h_haunch_leftTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "h_haunch_left"))
        BackingPlateDown_leftCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "BackingPlateDown_left"))
        BackingPlateUp_leftCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "BackingPlateUp_left"))

        degrees_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "degrees_right"))
        bst_beam_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bst_beam_right"))
        tst_beam_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "tst_beam_right"))
        RightHaunchCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Haunch_right"))
        Stiffener_beam_rightCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Stiffener_beam_right"))
        fy_stiff_beam_rightComboBox.DataBindings.Add(GradeBinding("fy_stiff_beam_right"))
        ah_fcol_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ah_fcol_right"))
        Lb_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Lb_right"))
        abp1_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "abp1_right"))
        abp2_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "abp2_right"))
        Theta_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Theta_right"))
        h_haunch_rightTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "h_haunch_right"))
        BackingPlateDown_rightCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "BackingPlateDown_right"))
        BackingPlateUp_rightCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "BackingPlateUp_right"))
    End Sub

#End Region

#Region " Events "

    Private Sub toolbar1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ' The item's Tag is the command name. An item with no tag becomes an empty string, which
        ' falls to Case Else and does nothing.
        ExecuteCommand(CStr(e.ClickedItem.Tag))
    End Sub

    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        ' The chosen ID is searched in every load case. If IDs repeat, ShowOutputs runs for each
        ' match and the last match stays shown.
        Dim S As String = FailComboBox.Text
        Dim i As Int32 = 0
        For Each lc As UILibrary.LoadCase_10 In Connection.LoadCases
            If lc.ID = S Then
                ' SelectedLoadCaseRow counts from 1, so the list index i is shifted by one.
                SelectedLoadCaseRow = i + 1
                ShowOutputs()
            End If
            i = i + 1
        Next
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Both moving and resizing the form place the group boxes again.
        SetGroupBoxesPosition()
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' The manuals sit one folder above the executable's folder.
    ''' </summary>
    Private Sub OpenManual(ByVal GreekName As String, ByVal EnglishName As String)
        ' For example, "C:\App\bin" gives "C:\App", so the manuals are read from "C:\App\Manuals".
        Dim folder As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
        Try
            ' The PDF opens in whatever program the system associates with it. A missing file or a
            ' missing program is reported by the Catch.
            System.Diagnostics.Process.Start(folder & "\Manuals\" & IIf(LanguageIsGreek, GreekName, EnglishName))
        Catch ex As Exception
            MessageBox.Show(ex.Message, IIf(LanguageIsGreek, "Σφάλμα", "Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        OpenManual("UserManual.pdf", "UserManualEN.pdf")
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        OpenManual("SteelConDesignReference.pdf", "SteelConDesignReferenceEN.pdf")
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        OpenManual("TechNotes.pdf", "TechNotesEN.pdf")
    End Sub

#End Region

End Class
