' Runs the commands that are selected by name through ExecuteCommand, and keeps the form's input
' controls in step with the bracing connection model held in Connection. The file commands replace
' or reload Connection. Because the controls are data-bound to Connection.Data, each replacement
' sits between RemoveDataBindings and AddDataBindings. The save commands write the model through
' an exporter, and also write a database copy when an output folder is set; ShowResults writes
' that database copy and then opens a report window. Most input handlers follow one order: commit
' the bound value, set DataChanged, refresh the error list with GetInputErrors, then request
' "Draw". Drawing is skipped while the opening, loading or saving flag is set.
Imports EvlaVo
Imports EvlaVo.BracingConnection
Imports EvlaVo.type1
Imports EvlaVo.type1b
Imports EvlaVo.type2
Imports EvlaVo.type3
Imports EvlaVo.enums
Imports DXFExport
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one named command, and a name that matches no case does nothing. Commands call one
    ''' another: NewFile and OpenFile may call SaveFile or SaveFileAs, and several commands finish
    ''' with "Draw". For that reason the bOpening, bLoading and bSaving flags are what stop drawing
    ''' from running in the middle of an operation.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case "NewFile"
                ' bStop becomes True when the user cancels, or when a requested save did not
                ' complete. In either case the current model must be left untouched.
                Dim bStop As Boolean = False

                ' For a model that came from a file, Yes saves it in place, No discards the edits,
                ' and Cancel stops the new file from being created.
                If (bModelOpened = True) Then
                    If (DataChanged = True) Then
                        Select Case (MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If
                End If
                If (bModelOpened = False) Then
                    If (DataChanged = True) Then
                        Select Case (MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                ' If the user dismisses the save dialog, DataChanged stays True,
                                ' so copying it into bStop stops the new file. A completed save
                                ' clears DataChanged and lets the new file go ahead.
                                bStop = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If
                End If

                ' The bindings must come off before Connection is replaced, because they still
                ' point at the old Connection.Data. They are re-added against the new object, and
                ' knot.connection is pointed at the same new instance. An empty CurrentFile with
                ' bModelOpened False sends the next SaveFile through SaveFileAs.
                If (bStop = False) Then
                    RemoveDataBindings()
                    Connection = New BracingConnection
                    knot.connection = Connection
                    bModelOpened = False
                    CurrentFile = ""
                    AddDataBindings()
                    GetInputErrors()
                    ExecuteCommand("Draw")
                End If
            Case "OpenFile"
                Dim bStop As Boolean = False

                ' Shows the same two prompts as NewFile, in Greek or in English. On Yes to the
                ' new-file prompt, bStop follows DataChanged, so a dismissed save dialog stops the
                ' open.
                If (LanguageIsGreek = True) Then
                    If (bModelOpened = True And DataChanged = True) Then
                        Select Case (MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If

                    If (bModelOpened = False AndAlso DataChanged = True) Then
                        Select Case (MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                bStop = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If
                Else
                    If (bModelOpened = True And DataChanged = True) Then
                        Select Case (MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If

                    If (bModelOpened = False AndAlso DataChanged = True) Then
                        Select Case (MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                            Case Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                bStop = DataChanged
                            Case Windows.Forms.DialogResult.Cancel
                                bStop = True
                        End Select
                    End If
                End If

                If (bStop = False) Then
                    ' bOpening stays True across the file dialog and the load, so any Draw
                    ' requested in that time returns at once. The flag is cleared before the
                    ' explicit Draw at the end.
                    bOpening = True
                    OpenFileDialog.DefaultExt = FileExtension
                    OpenFileDialog.AddExtension = True
                    OpenFileDialog.Filter = "RennoNix3J files|*" & FileExtension
                    If (OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        Dim BracingLoader As BracingFileLoader
                        BracingLoader = New BracingFileLoader
                        Try
                            ' The bindings are removed before Open works on Connection and are
                            ' re-added in Finally, so the controls end up bound whether or not the
                            ' file loaded. On failure the error is shown, and CurrentFile,
                            ' bModelOpened and DataChanged keep their earlier values.
                            RemoveDataBindings()
                            BracingLoader.Open(OpenFileDialog.FileName, Connection)
                            LoadData()
                            CurrentFile = OpenFileDialog.FileName
                            bModelOpened = True
                            DataChanged = False
                            ' Keeps the title up to its last run of four spaces, then appends four
                            ' spaces and the path; for example, "Editor    C:\a.x" becomes "Editor
                            ' C:\b.x". The title must already contain four spaces in a row,
                            ' because otherwise LastIndexOf returns -1 and Remove throws.
                            Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), (Me.Text.Length - Me.Text.LastIndexOf("    "))) + "    " + OpenFileDialog.FileName
                        Catch
                            If (LanguageIsGreek = True) Then
                                MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Finally
                            AddDataBindings()
                        End Try
                    End If
                    ' Runs whether or not a file was chosen, so a cancelled dialog still refreshes
                    ' the error list and redraws the current model.
                    bOpening = False
                    GetInputErrors()

                    knot.connection = Connection
                    ExecuteCommand("Draw")
                End If
            Case "SaveFile"
                ' Saving in place needs a path from an earlier open or save-as; without one, the
                ' work is handed to SaveFileAs.
                If (bModelOpened = True) Then
                    bSaving = True
                    Dim BCPFileExporter As BeamColumnPlateFileExporter = New BeamColumnPlateFileExporter
                    Try
                        BCPFileExporter.Save(CurrentFile, Connection)
                    Catch
                        bSaving = False
                        Throw
                    End Try
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), (Me.Text.Length - Me.Text.LastIndexOf("    "))) + "    " + CurrentFile

                    DataChanged = False
                    ' Clearing every Modified flag stops the LostFocus handlers from marking the
                    ' just-saved model as changed again the next time focus leaves these boxes.
                    ProjectTextBox.Modified = False
                    ConnectionTextBox.Modified = False
                    widthTextBox.Modified = False
                    aTextBox.Modified = False
                    a2TextBox.Modified = False
                    AngleTextBox.Modified = False
                    ThicknessTextBox.Modified = False
                    s1TextBox.Modified = False
                    s2TextBox.Modified = False
                    tTextBox.Modified = False
                    aMemberTextBox.Modified = False
                    acdTextBox.Modified = False
                    bSaving = False

                    ' When an output folder is set, each save also writes the model to
                    ' OutFolder\mdb\ConnectionName.mdb; for example, folder "D:\out" and name "C1"
                    ' give "D:\out\mdb\C1.mdb". The tables are written in the same order as in
                    ' ShowResults, but here Outputs is called without a load-case choice.
                    If OutFolder <> "" Then
                        Dim dbWriter As BracingMDB_Exporter
                        If OutFolder <> "" Then
                            dbWriter = New BracingMDB_Exporter(Connection, Me.OutFolder & "\mdb", Connection.ConnectionName & ".mdb")
                        Else
                            dbWriter = New BracingMDB_Exporter(Connection)
                        End If
                        dbWriter.Member("Beam", Connection.Data.Beam)
                        dbWriter.Member("Column", Connection.Data.Column)
                        dbWriter.Bolt("Bolt", Connection.Data.Bolts)
                        dbWriter.PlateBolts("PlateBolts", Connection.Data.Plate)
                        dbWriter.Section("Section", Connection.Data.Brace)
                        dbWriter.Other("Other", Connection)
                        dbWriter.Outputs("LoadCases", "Results", Connection)
                    End If
                Else
                    ExecuteCommand("SaveFileAs")
                End If
                Return
            Case "SaveFileAs"
                ' With an output folder set and a file already in use, no file dialog is shown
                ' and saving goes through "SaveFile" instead.
                If OutFolder <> "" AndAlso bModelOpened = True Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If
                ' Everything depends on the dialog result. On cancel nothing changes at all, and
                ' NewFile and OpenFile detect this through DataChanged staying True.
                SaveFileDialog.DefaultExt = FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "RennoNix3J files|*" & FileExtension
                If (SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    bSaving = True
                    Dim BCPFileExporter As BeamColumnPlateFileExporter = New BeamColumnPlateFileExporter
                    Try
                        BCPFileExporter.Save(SaveFileDialog.FileName, Connection)
                    Catch
                        bSaving = False
                        Throw
                    End Try

                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), (Me.Text.Length - Me.Text.LastIndexOf("    "))) + "    " + SaveFileDialog.FileName

                    ' After a successful save-as, the chosen path becomes CurrentFile and
                    ' bModelOpened is set, so later SaveFile calls write there without showing a
                    ' dialog.
                    bModelOpened = True
                    CurrentFile = SaveFileDialog.FileName
                    DataChanged = False
                    ProjectTextBox.Modified = False
                    ConnectionTextBox.Modified = False
                    widthTextBox.Modified = False
                    aTextBox.Modified = False
                    a2TextBox.Modified = False
                    AngleTextBox.Modified = False
                    ThicknessTextBox.Modified = False
                    s1TextBox.Modified = False
                    s2TextBox.Modified = False
                    tTextBox.Modified = False
                    aMemberTextBox.Modified = False
                    acdTextBox.Modified = False
                    bSaving = False
                End If
            Case "ShowResults"
                ' Results need at least one load case, and Outputs must not be Nothing. A Nothing
                ' value of Outputs is treated as meaning that no calculation has been run.
                If (Connection.LoadCases.Count = 0) Then
                    If (LanguageIsGreek = True) Then
                        MessageBox.Show("Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Δεν υπάρχει φόρτιση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please insert Load cases", "No loads have been given", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                ElseIf Connection.Outputs Is Nothing Then
                    If (LanguageIsGreek = True) Then
                        MessageBox.Show("Δεν έχουν γίνει οι υπολογισμοί", "Εκτελέστε υπολογισμούς", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please calculate the connection first", "Calculate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                ' Moving focus to the group box makes the active input box lose focus, so its
                ' LostFocus handler commits any pending edit before the model is read.
                GroupBox1.Focus()
                Dim rdlc As LoadCases = New LoadCases
                rdlc.LanguageIsGreek = LanguageIsGreek
                rdlc.connection = Connection
                If rdlc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The dialog's choice, either all load cases or one named case, is passed to
                    ' the Outputs write of the database export.
                    Dim AllLoadCases As Boolean = rdlc.AllLoadCases
                    Dim LoadCaseName As String = rdlc.LoadCaseName
                    ' Any exception from the database export is reported with its own message,
                    ' and the report window is not opened after a failed export.
                    Try
                        Dim dbWriter As BracingMDB_Exporter
                        ' Without an output folder, the exporter is built from Connection alone,
                        ' and PrintForm later receives an empty database name.
                        If OutFolder <> "" Then
                            dbWriter = New BracingMDB_Exporter(Connection, Me.OutFolder & "\mdb", Connection.ConnectionName & ".mdb")
                        Else
                            dbWriter = New BracingMDB_Exporter(Connection)
                        End If
                        dbWriter.Member("Beam", Connection.Data.Beam)
                        dbWriter.Member("Column", Connection.Data.Column)
                        dbWriter.Bolt("Bolt", Connection.Data.Bolts)
                        dbWriter.PlateBolts("PlateBolts", Connection.Data.Plate)
                        dbWriter.Section("Section", Connection.Data.Brace)
                        dbWriter.Other("Other", Connection)
                        dbWriter.Outputs("LoadCases", "Results", Connection, AllLoadCases, LoadCaseName)
                    Catch ex As Exception

                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' The wait window stays open only while PrintForm is being constructed, and it
                    ' is closed before the report is shown.
                    Dim w As WaitForm = New WaitForm(LanguageIsGreek)
                    w.Show()
                    Dim N_MDB_NAME As String
                    If Me.OutFolder = "" Then
                        N_MDB_NAME = ""
                    Else
                        N_MDB_NAME = OutFolder & "\mdb\" & Connection.ConnectionName & ".mdb"
                    End If

                    ' The templates are looked up one folder above the start-up folder; for
                    ' example, start-up path "C:\App\bin" gives "C:\App\mdb_templates".
                    Dim DTP As PrintForm = New PrintForm(System.Windows.Forms.Application.StartupPath.Substring(0, System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", LanguageIsGreek, N_MDB_NAME)
                    w.Close()
                    DTP.Show()
                End If
            Case "DXF"
                ' In the demo build, DXF export is refused before any export work starts.
                If DEMO Then
                    If (LanguageIsGreek = True) Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                Export_to_DXF()
            Case "Calculate"
                GroupBox1.Focus()
                ' Each line in the input-error box counts as one error. After confirming the
                ' prompt, the user can still calculate with errors present.
                If (InputErrors1.Lines.Count > 0) Then
                    If (LanguageIsGreek = True) Then
                        If (MessageBox.Show("Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "Σφάλματα", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes) Then
                            Exit Sub
                        End If
                    Else
                        If (MessageBox.Show("There are input errors! Do you want to continue anyway?", "Warnings", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes) Then
                            Exit Sub
                        End If
                    End If
                End If
                ' Outputs are matched to load cases by position, so pr counts alongside the loop,
                ' and the ID of LoadCases(pr) is listed for each result whose ComboFails is set.
                ' For example, with three load cases where only the second fails, the list holds
                ' just the ID of LoadCases(1).
                Connection.Calculate()

                Dim pr As Integer = 0
                FailComboBox.Items.Clear()
                For Each v As BracingOutputs In Connection.Outputs
                    If (v.ComboFails) Then
                        FailComboBox.Items.Add(CType(Connection.LoadCases(pr), UILibrary.LoadCaseN).ID)
                    End If
                    pr += 1
                Next
                ' When there are failures, the first listed case is selected in the combo box.
                ' When there are none, row 1 is selected and ShowOutputs is called directly. In
                ' both cases the first tab is then brought forward.
                If (FailComboBox.Items.Count >= (1)) Then
                    FailComboBox.SelectedIndex = 0
                Else
                    SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If


                TabControl1.SelectedIndex = 0

            ' Accepted as a command name, but it performs no action.
            Case "Predesign"

            Case "Draw"
                ' Drawing is skipped while a file is being opened, loaded or saved. Otherwise the
                ' drawing argument depends on the first type flag found set, checked in the order
                ' Type1 or Type1b, then Type2, then Type3. If none is set, nothing is drawn.
                If (bOpening Or bLoading Or bSaving) Then
                    Exit Sub
                Else
                    If (Connection.Data.Type1 = True Or Connection.Data.Type1b = True) Then
                        DrawForm.Draw(7, Me.LanguageIsGreek)
                    ElseIf (Connection.Data.Type2 = True) Then
                        DrawForm.Draw(8, Me.LanguageIsGreek)
                    ElseIf (Connection.Data.Type3 = True) Then
                        DrawForm.Draw(9, Me.LanguageIsGreek)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Binds each input control to the property of the same name on the current Connection.Data. It
    ''' must follow RemoveDataBindings, because binding the same control property a second time
    ''' throws.
    ''' </summary>
    Private Sub AddDataBindings()
        widthTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "width"))
        aTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "a"))
        a2TextBox.DataBindings.Add(New Binding("Text", Connection.Data, "a2"))
        AngleTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "Angle"))
        ThicknessTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "Thickness"))
        s1TextBox.DataBindings.Add(New Binding("Text", Connection.Data, "s1"))
        s2TextBox.DataBindings.Add(New Binding("Text", Connection.Data, "s2"))
        tTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "t"))
        aMemberTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "aMember"))
        RadioButton1.DataBindings.Add(New Binding("Checked", Connection.Data, "Type1"))
        RadioButton1b.DataBindings.Add(New Binding("Checked", Connection.Data, "Type1b"))
        RadioButton2.DataBindings.Add(New Binding("Checked", Connection.Data, "Type2"))
        RadioButton3.DataBindings.Add(New Binding("Checked", Connection.Data, "Type3"))

        WeldedConnectionCheckBox.DataBindings.Add(New Binding("Checked", Connection.Data, "WeldedConnection"))
        PlateSteelQualityCombobox.DataBindings.Add(New Binding("Text", Connection.Data, "PlateSteelQuality"))
        DuctilityDesignCheckBox.DataBindings.Add(New Binding("Checked", Connection.Data, "DuctilityDesign"))
        acdTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "acd"))
    End Sub

    ''' <summary>
    ''' Clears every binding made by AddDataBindings, so Connection can be replaced or reloaded
    ''' without the controls writing into the old data.
    ''' </summary>
    Private Sub RemoveDataBindings()
        widthTextBox.DataBindings.Clear()
        aTextBox.DataBindings.Clear()
        a2TextBox.DataBindings.Clear()
        AngleTextBox.DataBindings.Clear()
        ThicknessTextBox.DataBindings.Clear()
        s1TextBox.DataBindings.Clear()
        s2TextBox.DataBindings.Clear()
        tTextBox.DataBindings.Clear()
        aMemberTextBox.DataBindings.Clear()
        RadioButton1.DataBindings.Clear()
        RadioButton1b.DataBindings.Clear()
        RadioButton2.DataBindings.Clear()
        RadioButton3.DataBindings.Clear()
        WeldedConnectionCheckBox.DataBindings.Clear()
        PlateSteelQualityCombobox.DataBindings.Clear()
        DuctilityDesignCheckBox.DataBindings.Clear()
        acdTextBox.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' The connection and project names are not data-bound, so their text is copied into Connection
    ''' by hand, and only when the user actually edited it.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.LostFocus
        If (ConnectionTextBox.Modified = True) Then
            ConnectionTextBox.Modified = False
            DataChanged = True
            Connection.ConnectionName = ConnectionTextBox.Text
            GetInputErrors()
        End If
    End Sub

    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.LostFocus
        If (ProjectTextBox.Modified = True) Then
            ProjectTextBox.Modified = False
            DataChanged = True
            Connection.ProjectName = ProjectTextBox.Text
            GetInputErrors()

        End If
    End Sub

    Private Sub aTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aTextBox.LostFocus
        ' a is read before EndCurrentEdit so that a value pushed through the binding counts as a
        ' change even when Modified is False. EndCurrentEdit is guarded because the box has no
        ' binding between RemoveDataBindings and AddDataBindings.
        Dim prevVal As Double = Connection.Data.a
        If Not (aTextBox.DataBindings.Count <= 0) Then aTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (Connection.Data.a <> prevVal) Or (aTextBox.Modified = True) Then
            aTextBox.Modified = False
            DataChanged = True
            GetInputErrors()

            ExecuteCommand("Draw")
        End If

    End Sub
    Private Sub a2TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2TextBox.LostFocus
        Dim prevVal As Double = Connection.Data.a2
        If Not (a2TextBox.DataBindings.Count <= 0) Then a2TextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (Connection.Data.a2 <> prevVal) Or (a2TextBox.Modified = True) Then
            a2TextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    ''' <summary>
    ''' Thickness is copied into the plate text box and the plate-bolts control, and from that
    ''' control into Connection.Data.Plate, so the plate keeps the same thickness as the main input.
    ''' </summary>
    Private Sub ThicknessTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThicknessTextBox.LostFocus
        If Not (ThicknessTextBox.DataBindings.Count <= 0) Then ThicknessTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (ThicknessTextBox.Modified = True) Then
            ThicknessTextBox.Modified = False
            DataChanged = True
            tPlateTextBox.Text = CStr(Connection.Data.Thickness)
            PlateBolts1.values.thickness = Connection.Data.Thickness
            PlateBolts1.values.CopyTo(Connection.Data.Plate)
            GetInputErrors()
            ExecuteCommand("Draw")
        End If

    End Sub
    ''' <summary>
    ''' Uses the same order as the other bound boxes (commit, mark as changed, check errors,
    ''' redraw). Here only the user's edit, shown by Modified, counts as a change; a value changed
    ''' through the binding alone does not.
    ''' </summary>
    Private Sub s1TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles s1TextBox.LostFocus
        If Not (s1TextBox.DataBindings.Count <= 0) Then s1TextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (s1TextBox.Modified = True) Then
            s1TextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    Private Sub s2TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles s2TextBox.LostFocus
        If Not (s2TextBox.DataBindings.Count <= 0) Then s2TextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (s2TextBox.Modified = True) Then
            s2TextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    Private Sub tTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTextBox.LostFocus
        If Not (tTextBox.DataBindings.Count <= 0) Then tTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (tTextBox.Modified = True) Then
            tTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    Private Sub aMemberTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aMemberTextBox.LostFocus
        If Not (aMemberTextBox.DataBindings.Count <= 0) Then aMemberTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (aMemberTextBox.Modified = True) Then
            aMemberTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If

    End Sub
    Private Sub AngleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AngleTextBox.LostFocus
        If Not (AngleTextBox.DataBindings.Count <= 0) Then AngleTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (AngleTextBox.Modified = True) Then
            AngleTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    ''' <summary>
    ''' acd is visible only while ductility design is on, but any edit made while the box has focus
    ''' is handled in the same way.
    ''' </summary>
    Private Sub acdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles acdTextBox.LostFocus
        If Not (acdTextBox.DataBindings.Count <= 0) Then acdTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (acdTextBox.Modified = True) Then
            acdTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub
    ''' <summary>
    ''' Here the value flows from the main input to the plate: the bound width is copied into
    ''' Connection.Data.Plate.width, and the plate-bolts control reloads from the plate. The welded
    ''' handler copies in the opposite direction.
    ''' </summary>
    Private Sub widthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles widthTextBox.LostFocus
        If Not (widthTextBox.DataBindings.Count <= 0) Then widthTextBox.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()

        If (widthTextBox.Modified = True) Then
            widthTextBox.Modified = False
            Connection.Data.Plate.width = Connection.Data.width
            PlateBolts1.LoadValues(Connection.Data.Plate)
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If

    End Sub
    ''' <summary>
    ''' Checking welded disables TabPage3, hides the plate-bolts inputs, shows GroupBox6 and the
    ''' width box, and copies the plate width into Connection.Data.width so the width box starts
    ''' from the current plate. Unchecking reverses the visibility. ChangeType runs in both branches
    ''' after the controls are set.
    ''' </summary>
    Private Sub WeldedConnectionCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WeldedConnectionCheckBox.CheckedChanged
        If Not (WeldedConnectionCheckBox.DataBindings.Count <= 0) Then WeldedConnectionCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        SplitContainer2.Panel1.Enabled = Not WeldedConnectionCheckBox.Checked

        ' Label18 and TextBox7 are also switched by the ductility handler, so their final state
        ' depends on which of the two handlers ran last.
        Label18.Enabled = Not WeldedConnectionCheckBox.Checked
        TextBox7.Enabled = Not WeldedConnectionCheckBox.Checked


        If WeldedConnectionCheckBox.Checked = True Then
            Connection.Data.WeldedConnection = True
            TabPage3.Enabled = False
            PlateBolts1.Visible = False
            hTextBox.Visible = False
            tPlateTextBox.Visible = False
            GroupBox6.Visible = True
            Label26.Enabled = True
            Label28.Enabled = True
            Label44.Enabled = True
            Label45.Enabled = True
            TextBox10.Enabled = True
            TextBox11.Enabled = True

            Connection.Data.width = Connection.Data.Plate.width
            widthTextBox.Visible = True
            Label47.Visible = True
            Label48.Visible = True
            ChangeType()

        Else
            Connection.Data.WeldedConnection = False
            TabPage3.Enabled = True
            PlateBolts1.Visible = True
            hTextBox.Visible = True
            tPlateTextBox.Visible = True
            GroupBox6.Visible = False
            Label26.Enabled = False
            Label28.Enabled = False
            Label44.Enabled = False
            Label45.Enabled = False
            TextBox10.Enabled = False
            TextBox11.Enabled = False

            widthTextBox.Visible = False
            Label47.Visible = False
            Label48.Visible = False
            ChangeType()
        End If
        ' Marks the model as changed on every toggle, without the Modified check that the text
        ' boxes use.
        DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Turning ductility design on shows the acd input and enables its related labels and boxes;
    ''' turning it off hides and disables them again.
    ''' </summary>
    Private Sub DuctilityDesignCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuctilityDesignCheckBox.CheckedChanged
        If Not (DuctilityDesignCheckBox.DataBindings.Count <= 0) Then DuctilityDesignCheckBox.DataBindings.Item("Checked").BindingManagerBase.EndCurrentEdit()
        If DuctilityDesignCheckBox.Checked = True Then
            Connection.Data.DuctilityDesign = True
            acdTextBox.Visible = True
            Label37.Visible = True
            Label20.Enabled = True
            Label18.Enabled = True
            TextBox7.Enabled = True
            TextBox8.Enabled = True


        Else
            Connection.Data.DuctilityDesign = False

            acdTextBox.Visible = False
            Label37.Visible = False
            Label20.Enabled = False
            Label18.Enabled = False
            TextBox7.Enabled = False
            TextBox8.Enabled = False


        End If
        DataChanged = True
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub


    ''' <summary>
    ''' The text is stored as the plate grade and mapped to its fy and fu pair; for example, "S355"
    ''' gives fy 355 and fu 510. Any other text leaves both values at 0. The values are set on the
    ''' plate-bolts control first and then copied into Connection.Data.Plate. Unlike the other
    ''' handlers, this one neither refreshes the input errors nor redraws.
    ''' </summary>
    Private Sub PlateSteelQualityCombobox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlateSteelQualityCombobox.SelectedIndexChanged
        Connection.Data.PlateSteelQuality = PlateSteelQualityCombobox.Text
        Dim fu, fy As Double
        Select Case PlateSteelQualityCombobox.Text
            Case "S235"
                fy = 235
                fu = 360
            Case "S275"
                fy = 275
                fu = 430
            Case "S355"
                fy = 355
                fu = 510
            Case "S420"
                fy = 420
                fu = 520
            Case "S460"
                fy = 460
                fu = 540
        End Select
        PlateBolts1.values.SteelQuality = PlateSteelQualityCombobox.Text
        PlateBolts1.values.fy = fy
        PlateBolts1.values.fu = fu
        PlateBolts1.values.CopyTo(Connection.Data.Plate)
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Each type button calls ChangeType. Switching type fires CheckedChanged on both the button
    ''' turning off and the button turning on, so ChangeType runs twice for each switch.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ChangeType()
    End Sub

    Private Sub RadioButton1b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1b.CheckedChanged
        ChangeType()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ChangeType()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ChangeType()
    End Sub

End Class
