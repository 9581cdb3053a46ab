' Keeps the form and its shared Connection object in step and carries out the user's commands.
' ExecuteCommand dispatches on a command string and often calls itself for follow-up steps, such
' as saving before a new or opened file or redrawing after a change. The input controls push their
' edits into Connection, set DataChanged, refresh the input errors and ask for a redraw. The flags
' bOpening, bLoading and bSaving make "Draw" return at once, and bOpening also makes the change
' handlers skip their work while the controls are being refilled. Whenever Connection's contents
' are replaced, RemoveDataBindings runs first, then LoadData, then AddDataBindings.
Imports System.Math
Imports EvlaVo
Imports UILibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Command strings with no matching Case, including "Predesign", do nothing. Commands nest:
    ''' NewFile and OpenFile may run SaveFile or SaveFileAs, SaveFile may fall back to SaveFileAs,
    ''' and most branches end by running Draw.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)

        Select Case cmd
            Case "NewFile"
                ' bCancel records whether the user gave up, either in the prompt or in the save
                ' dialog behind it; the new connection is created only when it stays False.
                Dim bCancel As Boolean
                bCancel = False

                ' bModelOpened means Connection is tied to CurrentFile, so a plain SaveFile can
                ' write without a dialog; otherwise the data has never been saved, and SaveFileAs
                ' must ask for a name.
                If bModelOpened Then
                    If DataChanged Then
                        Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If
                Else
                    If DataChanged Then
                        Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                ' SaveFileAs clears DataChanged only when the file was really
                                ' written, so a value still True means the user cancelled the save
                                ' dialog. Example: Yes, then Cancel in the dialog, leaves
                                ' DataChanged True, so bCancel becomes True and the current data
                                ' is kept.
                                bCancel = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If
                End If

                If bCancel = False Then
                    ' The bindings still point at the old Connection, so they are removed before
                    ' it is replaced and added again only after LoadData has filled the controls.
                    ' While bOpening is set, the change handlers don't mark the new data as
                    ' changed or copy control values back.
                    bOpening = True
                    RemoveDataBindings()
                    Connection = New BeamColumnDoubleCleatConnection
                    knot.connection = Connection
                    LoadData()
                    AddDataBindings()
                    bOpening = False
                    ' Resetting to an untitled state makes the next save go through SaveFileAs.
                    bModelOpened = False
                    CurrentFile = ""
                    DataChanged = False
                    GetInputErrors()
                    ExecuteCommand("Draw")
                End If

            ' The prompt logic matches NewFile, but in two languages. The two Ifs exclude each
            ' other because bModelOpened differs and SaveFile doesn't change it, so at most one
            ' prompt appears.
            Case "OpenFile"
                Dim bCancel As Boolean
                bCancel = False

                If Me.LanguageIsGreek Then
                    If bModelOpened = True And DataChanged = True Then
                        Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If

                    If bModelOpened = False And DataChanged = True Then
                        Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                bCancel = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If
                Else
                    If bModelOpened = True And DataChanged = True Then
                        Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If

                    If bModelOpened = False And DataChanged = True Then
                        Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                bCancel = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bCancel = True
                        End Select
                    End If
                End If

                If bCancel = False Then
                    ' bOpening is set before the dialog and cleared after it, even when the user
                    ' cancels the dialog, so Draw stays quiet while the form is refilled.
                    bOpening = True
                    OpenFileDialog.DefaultExt = FileExtension
                    OpenFileDialog.AddExtension = True
                    OpenFileDialog.Filter = "RennoNix3J files|*" + FileExtension
                    If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim loader As BeamColumnDoubleCleatFileLoader
                        loader = New BeamColumnDoubleCleatFileLoader
                        Try
                            RemoveDataBindings()
                            ' The loader is given the current Connection instead of a new one, and
                            ' LoadData then shows whatever it contains. knot.connection is
                            ' assigned again below for the same reason.
                            loader.Open(OpenFileDialog.FileName, Connection)
                            ' Everything from the last four-space separator in the title to its
                            ' end is replaced with the new path. Example: "App    C:\a.x" becomes
                            ' "App    C:\b.x". The title must already contain that separator;
                            ' otherwise LastIndexOf returns -1, Remove throws, and here the Catch
                            ' reports it as an invalid file.
                            Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + OpenFileDialog.FileName
                            LoadData()
                            CurrentFile = OpenFileDialog.FileName
                            bModelOpened = True
                            DataChanged = False
                        Catch
                            If Me.LanguageIsGreek Then
                                MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Finally
                            ' The bindings were removed before the load, so they must be restored
                            ' on success and on failure alike.
                            AddDataBindings()
                        End Try
                    End If
                    ' bOpening must be cleared before Draw, because Draw returns at once while it
                    ' is set.
                    Me.bOpening = False

                    GetInputErrors()
                    knot.connection = Connection
                    ExecuteCommand("Draw")
                End If

            ' Clearing Modified on the three text boxes keeps their LostFocus handlers from
            ' setting DataChanged again right after the save. There is no Catch, so an exporter
            ' error leaves ExecuteCommand after bSaving has been reset.
            Case "SaveFile"
                If bModelOpened = True Then
                    bSaving = True
                    Try
                        Dim exporter As New BeamColumnDoubleCleatFileExporter
                        exporter.Save(CurrentFile, Connection)
                        Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + CurrentFile
                        DataChanged = False
                        ProjectTextBox.Modified = False
                        ConnectionTextBox.Modified = False
                        aTextBox.Modified = False
                    Finally
                        bSaving = False
                    End Try

                    ' With an output folder set, each save also exports every load case (True, "")
                    ' to OutFolder\mdb\<ConnectionName>.mdb, using the same calls as ShowResults.
                    If OutFolder <> "" Then
                        Dim ecExporter As BeamColumnDoubleCleatMDB_Exporter
                        If OutFolder <> "" Then
                            ecExporter = New BeamColumnDoubleCleatMDB_Exporter(Connection, OutFolder + "\mdb", Connection.ConnectionName + ".mdb", "")
                        Else
                            ecExporter = New BeamColumnDoubleCleatMDB_Exporter(Connection, "", "", "")
                        End If
                        With ecExporter
                            .Member("Beam", Connection.Data.Beam)
                            .Member("Column", Connection.Data.Column)
                            .Bolt("Bolt", Connection.Data.Bolts)
                            .LegChannel("LegChannel", Connection.Data.LegChannel)
                            .PlateBolts("BoltsOnBeam", Connection.Data.BoltsOnBeam)
                            .PlateBolts("BoltsOnColumn", Connection.Data.BoltsOnColumn)
                            .Other("Other", Connection)
                            .Outputs("LoadCases", "Results", Connection, True, "")
                        End With
                    End If

                Else
                    ExecuteCommand("SaveFileAs")
                End If

            Case "SaveFileAs"

                ' When an output folder is set and a file is open, no dialog is shown and saving
                ' goes through SaveFile.
                If OutFolder <> "" And bModelOpened Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If


                SaveFileDialog.DefaultExt = FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "RennoNix3J files|*" + FileExtension

                ' Only the OK path updates CurrentFile, bModelOpened and DataChanged. On Cancel,
                ' DataChanged stays as it was, which is how NewFile and OpenFile detect the
                ' cancel.
                If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    bSaving = True
                    Try
                        Dim exporter As New BeamColumnDoubleCleatFileExporter()
                        exporter.Save(SaveFileDialog.FileName, Connection)
                        Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + SaveFileDialog.FileName
                        bModelOpened = True
                        CurrentFile = SaveFileDialog.FileName
                        DataChanged = False
                        ProjectTextBox.Modified = False
                        ConnectionTextBox.Modified = False
                        aTextBox.Modified = False

                    Finally
                        bSaving = False
                    End Try

                End If

            ' Results need at least one load case and a finished calculation, because the exporter
            ' and print form read Connection.Outputs.
            Case "ShowResults"
                If Connection.LoadCases.Count = 0 Then
                    If Me.LanguageIsGreek Then
                        MessageBox.Show("Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Δεν υπάρχει φόρτιση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please insert Load cases", "No loads have been given", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                If Connection.Outputs Is Nothing Then
                    If Me.LanguageIsGreek Then
                        MessageBox.Show("Δεν έχουν γίνει οι υπολογισμοί", "Εκτελέστε υπολογισμούς", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please calculate the connection first", "Calculate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If


                Me.GroupBox1.Focus()

                ' The local LoadCases hides the type of the same name. The dialog returns either
                ' "all load cases" or the single LoadCaseName, which are passed on to the Outputs
                ' export.
                Dim LoadCases As LoadCases
                LoadCases = New LoadCases
                LoadCases.LanguageIsGreek = Me.LanguageIsGreek


                LoadCases.connection = Me.Connection
                If LoadCases.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim allLoadCases As Boolean
                    allLoadCases = LoadCases.AllLoadCases
                    Dim LoadCaseName As String
                    LoadCaseName = LoadCases.LoadCaseName


                    ' Any exporter failure shows its own message, and the print form is then not
                    ' opened.
                    Try
                        Dim ecExporter As BeamColumnDoubleCleatMDB_Exporter
                        ' With no output folder, the exporter gets empty path arguments, and
                        ' OutFileName below is empty as well; otherwise both use
                        ' OutFolder\mdb\<ConnectionName>.mdb.
                        If OutFolder <> "" Then
                            ecExporter = New BeamColumnDoubleCleatMDB_Exporter(Connection, OutFolder + "\mdb", Connection.ConnectionName + ".mdb", "")
                        Else
                            ecExporter = New BeamColumnDoubleCleatMDB_Exporter(Connection, "", "", "")
                        End If
                        With ecExporter
                            .Member("Beam", Connection.Data.Beam)
                            .Member("Column", Connection.Data.Column)
                            .Bolt("Bolt", Connection.Data.Bolts)
                            .LegChannel("LegChannel", Connection.Data.LegChannel)
                            .PlateBolts("BoltsOnBeam", Connection.Data.BoltsOnBeam)
                            .PlateBolts("BoltsOnColumn", Connection.Data.BoltsOnColumn)
                            .Other("Other", Connection)
                            .Outputs("LoadCases", "Results", Connection, allLoadCases, LoadCaseName)
                        End With

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try


                    ' The wait form is visible only while the PrintForm is being constructed and
                    ' is closed before the print form is shown.
                    Dim w As WaitForm
                    w = New WaitForm(Me.LanguageIsGreek)
                    w.Show()
                    Dim OutFileName As String
                    If OutFolder = "" Then
                        OutFileName = ""
                    Else
                        OutFileName = OutFolder + "\mdb\" + Connection.ConnectionName + ".mdb"
                    End If
                    Dim k As PrintForm
                    ' Templates are read from the folder above the startup folder. Example:
                    ' startup "C:\P\bin" gives "C:\P\mdb_templates".
                    k = New PrintForm(Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\mdb_templates", LanguageIsGreek, OutFileName)
                    w.Close()
                    k.Show()

                Else
                    Exit Sub
                End If

            Case "DXF"
                ' In demo mode, DXF export is refused before Export_to_DXF is reached.
                If Me.DEMO Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If

                Export_to_DXF()

            Case "Calculate"
                Me.GroupBox1.Focus()
                ' Any line in InputErrors1 asks for confirmation; any answer except Yes stops
                ' before Calculate runs.
                If Me.InputErrors1.Lines.Count > 0 Then
                    If LanguageIsGreek Then
                        If MessageBox.Show("Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "Σφάλματα", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                    Else
                        If MessageBox.Show("There are input errors! Do you want to continue anyway?", "Warnings", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                    End If
                End If
                Me.Connection.Calculate()
                Dim i As Integer
                i = 0
                Me.FailComboBox.Items.Clear()

                ' Output rows are matched to load cases by position: row i belongs to
                ' LoadCases.Item(i), so both lists must have the same length and order. Example:
                ' if rows 0 and 2 fail, the combo lists the IDs of load cases 0 and 2, and the
                ' first is selected.
                For Each row As BeamColumnDoubleCleatOutputs In Connection.Outputs
                    If row.ComboFails Then Me.FailComboBox.Items.Add(DirectCast(Connection.LoadCases.Item(i), LoadCaseV).ID)
                    i = i + 1
                Next

                If Me.FailComboBox.Items.Count >= 1 Then
                    Me.FailComboBox.SelectedIndex = 0
                Else
                    ' With no failing case, ShowOutputs is called directly; when a failing case
                    ' exists, only the combo selection changes here.
                    SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If

                Me.TabControl1.SelectedIndex = 0


            Case "Predesign"

            Case "Draw"
                ' Skipping the draw while a file is opened, loaded or saved avoids drawing a
                ' Connection that is only half updated.
                If bOpening Or bLoading Or bSaving Then
                    Exit Sub
                End If
                DrawForm.Draw(4, LanguageIsGreek)

        End Select
    End Sub


    ''' <summary>
    ''' Each binding is two-way between a control property and a Connection property. Adding a
    ''' binding when one already exists for the same control property throws, so this call must
    ''' always follow RemoveDataBindings.
    ''' </summary>
    Private Sub AddDataBindings()
        Me.aTextBox.DataBindings.Add(New Binding("Text", Connection, "a"))
        Me.ConnectionOnFlangeCheckbox.DataBindings.Add(New Binding("Checked", Connection, "ConnectionOnFlange"))
        Me.BoltedConnectionOnBeamCheckBox.DataBindings.Add(New Binding("Checked", Connection, "BoltedConnectionOnBeam"))
    End Sub

    ''' <summary>
    ''' This must run before Connection is replaced or reloaded, so that no binding stays attached
    ''' to the old object.
    ''' </summary>
    Private Sub RemoveDataBindings()
        Me.aTextBox.DataBindings.Clear()
        Me.ConnectionOnFlangeCheckbox.DataBindings.Clear()
        Me.BoltedConnectionOnBeamCheckBox.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' The project and connection names are not data-bound, so they are copied into Connection by
    ''' hand. Modified is cleared first so that later focus losses without typing change nothing.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.LostFocus
        If Me.ConnectionTextBox.Modified Then
            Me.ConnectionTextBox.Modified = False
            Me.DataChanged = True
            Me.Connection.ConnectionName = ConnectionTextBox.Text
            GetInputErrors()
        End If
    End Sub

    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.LostFocus
        If Me.ProjectTextBox.Modified Then
            Me.ProjectTextBox.Modified = False
            Me.DataChanged = True
            Me.Connection.ProjectName = ProjectTextBox.Text
            GetInputErrors()
        End If
    End Sub

    Private Sub aTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aTextBox.LostFocus
        ' EndCurrentEdit pushes the typed text into Connection.a at once, before the drawing is
        ' redone. The Count check matters because the binding is missing between
        ' RemoveDataBindings and AddDataBindings, and indexing a binding that doesn't exist
        ' returns Nothing.
        If Me.aTextBox.DataBindings.Count > 0 Then Me.aTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Me.aTextBox.Modified Then
            Me.aTextBox.Modified = False
            Me.DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' This commits the binding and then also sets ConnectionOnFlange directly from Checked. During
    ''' opening, DataChanged is left alone, but the input errors are refreshed and Draw is called
    ''' anyway; Draw itself returns while bOpening is set.
    ''' </summary>
    Private Sub ConnectionOnFlangeCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionOnFlangeCheckbox.CheckedChanged

        If Me.ConnectionOnFlangeCheckbox.DataBindings.Count > 0 Then Me.ConnectionOnFlangeCheckbox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        If Me.ConnectionOnFlangeCheckbox.Checked Then
            Me.Connection.ConnectionOnFlange = True
        Else
            Me.Connection.ConnectionOnFlange = False
        End If
        Me.ConnectionOnFlangeCheckbox.Invalidate()
        If Not bOpening Then Me.DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltedConnectionOnBeamCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoltedConnectionOnBeamCheckBox.CheckedChanged

        ' When checked, the bolted-on-beam layout shows PlateBolts1 and GroupBox8, hides the a
        ' input, and parks GroupBox9 at (2, 763).
        If Me.BoltedConnectionOnBeamCheckBox.Checked Then
            Me.Connection.BoltedConnectionOnBeam = True
            Me.aTextBox.Visible = False
            Me.Label4.Visible = False
            Me.PictureBox3.Visible = False
            Me.PlateBolts1.Visible = True

            Me.GroupBox8.Visible = True
            Me.GroupBox9.Visible = False

            Me.GroupBox8.Location = New Point(2, 421)
            Me.GroupBox9.Location = New Point(2, 763)

        Else
            Me.Connection.BoltedConnectionOnBeam = False
            Me.aTextBox.Visible = True
            Me.Label4.Visible = True
            Me.PictureBox3.Visible = True
            Me.PlateBolts1.Visible = False
            Me.GroupBox8.Visible = False
            Me.GroupBox9.Visible = True
            ' GroupBox9 takes GroupBox8's current place, which is (2, 421) whenever the checked
            ' branch has run before.
            Me.GroupBox9.Location = Me.GroupBox8.Location

        End If
        Me.BoltedConnectionOnBeamCheckBox.Invalidate()
        If Not bOpening Then Me.DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

#Region "Grid events for clear 0 results"

    ''' <summary>
    ''' This handler has no bOpening check and doesn't refresh errors or redraw. Clear empties the
    ''' old list object before Connection.LoadCases is replaced with a clone of the grid's al.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        DataChanged = True
        Me.Connection.LoadCases.Clear()
        Me.Connection.LoadCases = Me.LoadCasesGrid1.al.Clone
    End Sub

    ''' <summary>
    ''' This pattern repeats in the handlers below: ignore changes raised while a file is opened,
    ''' copy the control's values into the matching part of Connection.Data, then refresh the errors
    ''' and the drawing.
    ''' </summary>
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        If bOpening Then
            Exit Sub
        End If
        DataChanged = True
        With Connection.Data
            Me.MemberControl1.values.CopyTo(.Beam)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub MemberControl2_Changes() Handles MemberControl2.Changes
        If bOpening Then
            Exit Sub
        End If
        DataChanged = True
        With Connection.Data
            Me.MemberControl2.values.CopyTo(.Column)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If bOpening Then
            Exit Sub
        End If
        DataChanged = True
        With Connection.Data
            Me.BoltsControl1.values.CopyTo(.Bolts)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub PlateBolts1_Changes() Handles PlateBolts1.Changes
        If bOpening Then
            Exit Sub
        End If

        DataChanged = True
        With Connection.Data
            Me.PlateBolts1.values.CopyTo(.BoltsOnBeam)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub PlateBolts2_Changes() Handles PlateBolts2.Changes
        If bOpening Then
            Exit Sub
        End If
        DataChanged = True
        With Connection.Data
            Me.PlateBolts2.values.CopyTo(.BoltsOnColumn)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub LegChannels1_Changes() Handles LegChannels1.Changes
        If bOpening Then
            Exit Sub
        End If
        DataChanged = True
        With Connection.Data
            Me.LegChannels1.values.CopyTo(.LegChannel)
        End With

        ' The leg channel also sets the sizes of both bolt plates, rounded to 0.1: b is the beam
        ' plate's width, d is the column plate's width, and L and t are the height and thickness
        ' of both. Example: b = 89.96 gives a width of 90.0. The plate controls are reloaded so
        ' they show the new sizes.
        Me.Connection.Data.BoltsOnBeam.width = Round(Me.LegChannels1.values.b, 1)
        Me.Connection.Data.BoltsOnBeam.height = Round(Me.LegChannels1.values.L, 1)
        Me.Connection.Data.BoltsOnBeam.thickness = Round(Me.LegChannels1.values.t, 1)
        Me.PlateBolts1.LoadValues(Me.Connection.Data.BoltsOnBeam)

        Me.Connection.Data.BoltsOnColumn.width = Round(Me.LegChannels1.values.d, 1)
        Me.Connection.Data.BoltsOnColumn.height = Round(Me.LegChannels1.values.L, 1)
        Me.Connection.Data.BoltsOnColumn.thickness = Round(Me.LegChannels1.values.t, 1)
        Me.PlateBolts2.LoadValues(Me.Connection.Data.BoltsOnColumn)

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when the license file validates and its RennoNix3JSTD flag is set. Any
    ''' exception counts as no license. ShowMessages controls whether the user is told.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean

        Try
            Dim s As String
            ' The license file is looked for two folders above the executable. Example: startup
            ' "C:\Apps\Tool\bin" gives s = "C:\Apps\Tool" and FileName = "C:\Apps\data.lic".
            s = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            Dim FileName As String

            FileName = s.Substring(0, s.LastIndexOf("\")) + "\data.lic"

            Dim bValidateLicense As Boolean
            Dim Validator As New LicenseValidator.Validator
            bValidateLicense = Validator.Validate(FileName)

            ' Both conditions are needed: a license that validates without the RennoNix3JSTD flag
            ' still counts as no license.
            If bValidateLicense = True And Validator.RennoNix3JSTD = True Then
                Return True
            Else
                If ShowMessages Then
                    If Me.LanguageIsGreek Then
                        MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Return False
            End If
        Catch ex As Exception

            If ShowMessages Then
                If Me.LanguageIsGreek Then
                    MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills every input control from Connection and rebuilds the failing-load-case combo. Callers
    ''' remove the bindings first and set bOpening, so control change events don't write back into
    ''' Connection.
    ''' </summary>
    Private Sub LoadData()

        Me.ProjectTextBox.Text = Connection.ProjectName
        Me.ConnectionTextBox.Text = Connection.ConnectionName
        ' Each EndCurrentEdit runs only while the control still has its binding; it commits any
        ' pending control edit before the controls are refilled.
        If Me.aTextBox.DataBindings.Count > 0 Then Me.aTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If Me.ConnectionOnFlangeCheckbox.DataBindings.Count > 0 Then Me.ConnectionOnFlangeCheckbox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        If Me.BoltedConnectionOnBeamCheckBox.DataBindings.Count > 0 Then Me.BoltedConnectionOnBeamCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        Me.MemberControl1.LoadValues(Connection.Data.Beam)
        Me.MemberControl2.LoadValues(Connection.Data.Column)
        Me.BoltsControl1.LoadValues(Connection.Data.Bolts)
        Me.LoadCasesGrid1.LoadValues(Connection.LoadCases)
        Me.PlateBolts1.LoadValues(Connection.Data.BoltsOnBeam)
        Me.PlateBolts2.LoadValues(Connection.Data.BoltsOnColumn)
        Me.LegChannels1.LoadValues(Connection.Data.LegChannel)

        'combo
        Dim i As Integer
        i = 0
        Me.FailComboBox.Items.Clear()

        ' The combo is rebuilt the same way as after Calculate: output row i maps to load case i.
        ' Unlike Calculate, ShowOutputs runs here whether or not a failing case was found.
        If Not (Connection Is Nothing) Then
            If Not (Connection.Outputs Is Nothing) Then
                For Each row As BeamColumnDoubleCleatOutputs In Connection.Outputs
                    If row.ComboFails Then Me.FailComboBox.Items.Add(DirectCast(Connection.LoadCases.Item(i), LoadCaseV).ID)
                    i = i + 1
                Next
                If Me.FailComboBox.Items.Count >= 1 Then
                    Me.FailComboBox.SelectedIndex = 0
                Else
                    SelectedLoadCaseRow = 1
                End If
                ShowOutputs()
            End If
        End If
    End Sub

End Class
