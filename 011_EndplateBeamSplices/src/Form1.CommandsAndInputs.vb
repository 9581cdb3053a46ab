' Runs the form's menu commands and keeps the bound input controls and the connection model in
' step. ExecuteCommand dispatches on a command string, and commands call one another: NewFile and
' OpenFile first offer SaveFile or SaveFileAs, SaveFile falls back to SaveFileAs when the project
' has no file yet, and most paths end with Draw. Whenever the Connection object is replaced or
' reloaded, RemoveDataBindings runs before the change and AddDataBindings after it. The input
' handlers commit the edited value into Connection.Data, set DataChanged, recheck input errors and
' redraw. The bOpening flag makes the control Changes handlers and Draw return at once while a
' file is being read.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports EvlaVo
Imports UILibrary


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the command string; a string matching no case falls through Case Else and does
    ''' nothing. DataChanged, bModelOpened and CurrentFile are shared state: the save commands clear
    ''' DataChanged, and NewFile and OpenFile read it afterwards to tell a finished save from a
    ''' cancelled one.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case Is = "NewFile"

                ' Cancel, or Yes with its file dialog cancelled, aborts the new project. Answering No
                ' goes on and discards the unsaved changes.
                Dim bCancelled As Boolean = False
                'save
                If bModelOpened Then
                    ' The project came from a file, so Yes saves in place to CurrentFile. No
                    ' leaves bCancelled False, and the changes are dropped.
                    If DataChanged Then
                        Dim result As DialogResult = MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case result
                            Case Is = Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Is = Windows.Forms.DialogResult.Cancel
                                bCancelled = True
                        End Select
                    End If
                Else
                    If DataChanged Then
                        Dim result As DialogResult = MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case result
                            Case Is = Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                ' SaveFileAs clears DataChanged only when its dialog returns OK,
                                ' so a cancelled dialog leaves it True and that aborts the new
                                ' project.
                                bCancelled = DataChanged
                            Case Is = Windows.Forms.DialogResult.Cancel
                                bCancelled = True
                        End Select
                    End If
                End If

                If Not bCancelled Then
                    ' The bindings are cleared before Connection is replaced, so that no control
                    ' stays bound to the old Data object. AddDataBindings then binds them to the
                    ' new one.
                    RemoveDataBindings()
                    Connection = New EvlaVo.EndPlateBeamSplicesConnection
                    ' knot is given the new object so that it does not keep a reference to the
                    ' discarded connection.
                    knot.connection = Connection
                    ' With bModelOpened False and CurrentFile empty, the next SaveFile goes
                    ' through SaveFileAs.
                    bModelOpened = False
                    CurrentFile = ""
                    AddDataBindings()
                    GetInputErrors()
                    ExecuteCommand("Draw")
                End If

            ' The Greek and English branches follow the same logic: a project that came from a
            ' file gets a Save prompt, and one never saved gets a Save As prompt. Cancel, or Yes
            ' with its file dialog cancelled, stops the open.
            Case Is = "OpenFile"
                Dim bCancelled As Boolean = False
                If LanguageIsGreek Then
                    'save
                    If bModelOpened And DataChanged Then
                        Dim result As DialogResult = MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case result
                            Case Is = Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Is = Windows.Forms.DialogResult.Cancel
                                bCancelled = True
                        End Select
                    End If

                    ' This is reached only when the project has never been saved and has changes,
                    ' so a project from a file gets at most one prompt.
                    If Not bModelOpened Then
                        If DataChanged Then
                            Dim result As DialogResult = MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Select Case result
                                Case Is = Windows.Forms.DialogResult.Yes
                                    ExecuteCommand("SaveFileAs")
                                    bCancelled = DataChanged
                                Case Is = Windows.Forms.DialogResult.Cancel
                                    bCancelled = True
                            End Select
                        End If
                    End If
                Else
                    'save
                    If bModelOpened And DataChanged Then
                        Dim result As DialogResult = MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case result
                            Case Is = Windows.Forms.DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case Is = Windows.Forms.DialogResult.Cancel
                                bCancelled = True
                        End Select
                    End If

                    If Not bModelOpened Then
                        If DataChanged Then
                            Dim result As DialogResult = MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Select Case result
                                Case Is = Windows.Forms.DialogResult.Yes
                                    ExecuteCommand("SaveFileAs")
                                    bCancelled = DataChanged
                                Case Is = Windows.Forms.DialogResult.Cancel
                                    bCancelled = True
                            End Select
                        End If
                    End If
                End If

                If Not bCancelled Then
                    'open
                    bOpening = True
                    OpenFileDialog.DefaultExt = FileExtension
                    OpenFileDialog.AddExtension = True
                    OpenFileDialog.Filter = "RennoNix3J files|*" + FileExtension
                    ' Cancelling the file dialog leaves the current connection, file name and
                    ' title as they were. The lines after the If still reset bOpening, recheck
                    ' errors and redraw.
                    If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Dim cm As New EndPlateBeamSplicesFileLoader
                        Try
                            ' The bindings are cleared before the file is read, so the controls do
                            ' not push their old text into the model while it is being filled.
                            RemoveDataBindings()
                            cm.Open(OpenFileDialog.FileName, Connection)
                            ' The window title must already contain a run of four spaces.
                            ' Everything from its last occurrence on is replaced with four spaces
                            ' and the path, so "Title    a.ext" becomes "Title    C:\b.ext".
                            Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + OpenFileDialog.FileName

                            LoadData()
                            ' CurrentFile, bModelOpened and DataChanged change only after Open,
                            ' the title update and LoadData all succeed. After an exception, the
                            ' previous file state is kept and only the error box is shown.
                            CurrentFile = OpenFileDialog.FileName
                            bModelOpened = True
                            DataChanged = False
                        Catch ex As Exception
                            If LanguageIsGreek Then
                                MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Finally
                            ' Finally re-binds the controls whether or not the load threw, so they
                            ' stay tied to Connection.Data in both cases.
                            AddDataBindings()
                        End Try
                    End If
                    bOpening = False
                    GetInputErrors()
                    ' knot gets the connection again after the load, followed by a redraw with
                    ' bOpening already cleared.
                    knot.connection = Connection
                    ExecuteCommand("Draw")
                End If

            Case Is = "SaveFile"

                If bModelOpened Then
                    'save
                    Dim cm As New EndPlateBeamSplicesFileExporter
                    ' Writes to CurrentFile without a dialog. This branch runs only for a project
                    ' that was opened from, or already saved to, a file.
                    cm.Save(CurrentFile, Connection)
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + CurrentFile
                    DataChanged = False
                    ' The Modified flags are cleared so that the next LostFocus on these boxes
                    ' does not treat the saved text as a new edit and set DataChanged again.
                    degreesTextBox.Modified = False
                    aflTextBox.Modified = False
                    awTextBox.Modified = False

                    ProjectTextBox.Modified = False
                    ConnectionTextBox.Modified = False
                    ah_fcolTextBox.Modified = False
                    ThetaTextBox.Modified = False
                    tst_beamTextBox.Modified = False 'stiffeners
                    bst_beamTextBox.Modified = False 'stiffeners
                    ' When an output folder is set, a save also exports the model to
                    ' OutFolder\mdb\<ConnectionName>.mdb, with results for all load cases (True
                    ' and an empty case name).
                    If OutFolder <> "" Then
                        Dim exp As EndPlateBeamSplicesMDB_Exporter

                        If OutFolder <> "" Then
                            exp = New EndPlateBeamSplicesMDB_Exporter(Me.Connection, OutFolder & "\mdb", Me.Connection.ConnectionName & ".mdb", "")
                        Else
                            exp = New EndPlateBeamSplicesMDB_Exporter(Me.Connection, "", "", "")
                        End If

                        exp.Member("Member", Me.Connection.Data.Beam)
                        exp.Bolt("Bolt", Connection.Data.Bolts)
                        ' The section type flags are copied from the beam to the endplate before
                        ' EndPlateBolts is exported, so the exported endplate matches the beam's
                        ' section type.
                        Connection.Data.EndPlate.isI = Connection.Data.Beam.isI
                        Connection.Data.EndPlate.isH = Connection.Data.Beam.isH
                        Connection.Data.EndPlate.isO = Connection.Data.Beam.isO
                        Connection.Data.EndPlate.isO2 = Connection.Data.Beam.isO2
                        exp.EndPlateBolts("EndPlateBolts", Connection.Data.EndPlate)
                        exp.Member("Haunch", Connection.Data.Haunch)
                        exp.Other("Other", Connection)
                        exp.Outputs("LoadCases", "Results", Connection, True, "")
                    End If
                Else
                    ' There is no file yet, so the save goes through the Save As dialog.
                    ExecuteCommand("SaveFileAs")
                End If

            Case Is = "SaveFileAs"

                ' When an output folder is set and the project already has a file, Save As shows no
                ' dialog and goes through SaveFile.
                If OutFolder <> "" AndAlso bModelOpened Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If

                SaveFileDialog.DefaultExt = FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "RennoNix3J files|*" + FileExtension
                ' Only OK writes the file and clears DataChanged. A cancelled dialog leaves
                ' DataChanged True, and NewFile and OpenFile read that as an aborted save.
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    Dim cm As New EndPlateBeamSplicesFileExporter
                    cm.Save(SaveFileDialog.FileName, Connection)

                    ' This uses the same four-space title rule as OpenFile: the text after the
                    ' last four spaces is replaced with the new path.
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + SaveFileDialog.FileName
                    bModelOpened = True
                    CurrentFile = SaveFileDialog.FileName

                    DataChanged = False
                    degreesTextBox.Modified = False
                    aflTextBox.Modified = False
                    awTextBox.Modified = False

                    ProjectTextBox.Modified = False
                    ConnectionTextBox.Modified = False
                    ah_fcolTextBox.Modified = False
                    ThetaTextBox.Modified = False
                    tst_beamTextBox.Modified = False
                    bst_beamTextBox.Modified = False
                End If

            Case Is = "ShowResults"
                ' Both checks run before any dialog opens. The first needs at least one load case,
                ' and the second needs Outputs, which is still Nothing when Calculate has not run.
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
                ' Moving focus off the current input box fires its LostFocus handler, which
                ' commits any pending edit into Connection.Data before the export reads it.
                GroupBox1.Focus()
                Dim f As New UILibrary.LoadCases
                f.LanguageIsGreek = LanguageIsGreek
                f.connection = Me.Connection

                If f.ShowDialog = DialogResult.OK Then

                    ' The dialog's choice, either all load cases or the one named case, is passed
                    ' to the Outputs export below.
                    Dim AllLoadCases As Boolean = f.AllLoadCases
                    Dim LoadCaseName As String = f.LoadCaseName
                    Dim exp As EndPlateBeamSplicesMDB_Exporter

                    ' Any exception during the export is reported with its message. The print form
                    ' is not opened after such a failure.
                    Try
                        If OutFolder <> "" Then
                            exp = New EndPlateBeamSplicesMDB_Exporter(Me.Connection, OutFolder & "\mdb", Me.Connection.ConnectionName & ".mdb", "")
                        Else
                            exp = New EndPlateBeamSplicesMDB_Exporter(Me.Connection, "", "", "")
                        End If

                        exp.Member("Member", Me.Connection.Data.Beam)
                        exp.Bolt("Bolt", Connection.Data.Bolts)
                        Connection.Data.EndPlate.isI = Connection.Data.Beam.isI
                        Connection.Data.EndPlate.isH = Connection.Data.Beam.isH
                        Connection.Data.EndPlate.isO = Connection.Data.Beam.isO
                        Connection.Data.EndPlate.isO2 = Connection.Data.Beam.isO2
                        exp.EndPlateBolts("EndPlateBolts", Connection.Data.EndPlate)
                        exp.Member("Haunch", Connection.Data.Haunch)
                        exp.Other("Other", Connection)
                        ' The steps run in the same order as the export in SaveFile, except that
                        ' the load-case selection comes from the dialog rather than being all
                        ' cases.
                        exp.Outputs("LoadCases", "Results", Connection, AllLoadCases, LoadCaseName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    Dim w As New WaitForm(Me.LanguageIsGreek)
                    w.Show()
                    Dim fullPath As String
                    ' fullPath is the same location the exporter was given, folder plus "\" plus
                    ' file name. It is empty when no output folder is set, matching the exporter
                    ' built with empty paths.
                    If OutFolder = "" Then
                        fullPath = ""
                    Else
                        fullPath = OutFolder & "\mdb\" & Me.Connection.ConnectionName & ".mdb"
                    End If
                    ' The template folder sits beside the startup folder. A startup path of
                    ' C:\App\bin gives C:\App\mdb_templates. The wait form stays up while
                    ' PrintForm is constructed and closes before the print form is shown.
                    Dim p As New PrintForm(Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", Me.LanguageIsGreek, fullPath)
                    w.Close()
                    p.Show()
                End If

            Case Is = "DXF"
                ' In the demo build, DXF export stops here with a message, and Export_to_DXF is
                ' not called.
                If DEMO Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                Export_to_DXF()

            Case Is = "Calculate"
                ' Taking focus from the current input box commits its pending edit, so the error
                ' list and the calculation see the latest value.
                GroupBox1.Focus()
                ' Any line in the input error list asks for confirmation. Any answer other than
                ' Yes stops before Calculate runs.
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
                ' Outputs and LoadCases are walked in parallel by the index I. An output at
                ' position 2 with ComboFails set adds the ID of load case 2. This relies on every
                ' output having a load case at the same index.
                For Each o As EndPlateBeamSplicesOutputs In Connection.Outputs
                    If o.ComboFails Then
                        FailComboBox.Items.Add(CType(Connection.LoadCases(I), UILibrary.LoadCaseMNV).ID)
                    End If
                    I = I + 1
                Next
                ' If at least one case fails, the first one is selected in the combo. With no
                ' failing case, SelectedLoadCaseRow is set to 1 and ShowOutputs is called
                ' directly.
                If FailComboBox.Items.Count >= 1 Then
                    FailComboBox.SelectedIndex = 0
                Else
                    SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If
                TabControl1.SelectedIndex = 0


            Case Is = "Predesign"

            Case Is = "Draw"
                ' Drawing is skipped while a file is opening or data is loading, so the drawing
                ' form is not refreshed from a half-filled model.
                If bOpening Or bLoading Then Exit Sub
                DrawForm.Draw(0, LanguageIsGreek)
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Binds each input control to the property of Connection.Data named in the binding. It binds
    ''' to whatever object Connection.Data is at call time, so it has to run again after Connection
    ''' is replaced or reloaded. RemoveDataBindings must come first, because WinForms refuses a
    ''' second binding on the same control property.
    ''' </summary>
    Private Sub AddDataBindings()
        degreesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "degrees"))
        ThetaTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "Theta"))
        ah_fcolTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "ah_fcol"))
        h_haunchTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "h_haunch"))
        UseOfHaunchCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "UseOfHaunch"))
        awTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "aw"))
        aflTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "afl"))

        ' The combo lists grades ("S355") while fy_stiff_beam holds the number: the grade is shown
        ' from the number, and the SelectedIndexChanged handler sets the number from the grade.
        Dim fyBinding As New System.Windows.Forms.Binding("Text", Me.Connection.Data, "fy_stiff_beam", True, DataSourceUpdateMode.Never)
        ' Format turns the stored number into the grade text, so 355 is shown as "S355".
        AddHandler fyBinding.Format, Sub(s As Object, ev As ConvertEventArgs) ev.Value = "S" & ev.Value
        fy_stiff_beamComboBox.DataBindings.Add(fyBinding)
        tst_beamTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "tst_beam"))
        bst_beamTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Connection.Data, "bst_beam"))
        UseBeamStiffenerCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Connection.Data, "Stiffener_beam"))
    End Sub
    Private Sub RemoveDataBindings()
        ' Clears the same controls that AddDataBindings binds. A control bound there but not
        ' cleared here would make the next AddDataBindings call fail.
        degreesTextBox.DataBindings.Clear()
        ThetaTextBox.DataBindings.Clear()
        ah_fcolTextBox.DataBindings.Clear()
        h_haunchTextBox.DataBindings.Clear()
        UseOfHaunchCheckBox.DataBindings.Clear()
        awTextBox.DataBindings.Clear()
        aflTextBox.DataBindings.Clear()

        fy_stiff_beamComboBox.DataBindings.Clear()
        tst_beamTextBox.DataBindings.Clear()
        bst_beamTextBox.DataBindings.Clear()
        UseBeamStiffenerCheckBox.DataBindings.Clear()
    End Sub
    ''' <summary>
    ''' The connection and project names have no data binding. The text is copied into the model by
    ''' hand when the box loses focus after an edit.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.LostFocus
        If ConnectionTextBox.Modified Then
            ConnectionTextBox.Modified = False
            Me.DataChanged = True
            Me.Connection.ConnectionName = Me.ConnectionTextBox.Text
            Me.GetInputErrors()
        End If
    End Sub
    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.LostFocus
        If ProjectTextBox.Modified Then
            ProjectTextBox.Modified = False
            Me.DataChanged = True
            Me.Connection.ProjectName = Me.ProjectTextBox.Text
            Me.GetInputErrors()
        End If
    End Sub
    Private Sub ThetaTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThetaTextBox.LostFocus
        ' The old value is read before EndCurrentEdit pushes the box's text into Data. For
        ' example, if Theta was 10 and the box now reads 12, the values differ and the edit is
        ' recorded even when Modified is False.
        Dim Theta_old As Double = Connection.Data.Theta
        ' The binding may have been cleared by NewFile or OpenFile, so EndCurrentEdit is called
        ' only while one exists.
        If Me.ThetaTextBox.DataBindings.Count > 0 Then
            Me.ThetaTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        ' The handler leaves only when the value is unchanged and the box was not edited by the
        ' user. Either condition alone is enough to mark the data changed and redraw.
        If (Connection.Data.Theta = Theta_old) And (Not Me.ThetaTextBox.Modified) Then Exit Sub
        Me.ThetaTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub ah_fcolTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ah_fcolTextBox.LostFocus
        ' This follows the same pattern as Theta: the old value is kept, the edit is committed,
        ' and the handler stops only if the value is the same and the box is not Modified.
        Dim ah_fcol_old As Double = Connection.Data.ah_fcol
        If Me.ah_fcolTextBox.DataBindings.Count > 0 Then
            Me.ah_fcolTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If (Connection.Data.ah_fcol = ah_fcol_old) And (Not Me.ah_fcolTextBox.Modified) Then Exit Sub
        Me.ah_fcolTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub aflTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aflTextBox.LostFocus
        ' Here only the Modified flag decides whether the change is recorded. The commit itself
        ' still happens on every focus loss.
        If Me.aflTextBox.DataBindings.Count > 0 Then
            Me.aflTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Not Me.aflTextBox.Modified Then Exit Sub
        Me.aflTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub awTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles awTextBox.LostFocus
        ' This is the same commit-then-check-Modified sequence as for afl.
        If Me.awTextBox.DataBindings.Count > 0 Then
            Me.awTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Not Me.awTextBox.Modified Then Exit Sub
        Me.awTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub degreesTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles degreesTextBox.LostFocus
        ' The degrees value is also used by MemberControl1_Changes when it scales the column
        ' height and flange thickness.
        If Me.degreesTextBox.DataBindings.Count > 0 Then
            Me.degreesTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Not Me.degreesTextBox.Modified Then Exit Sub
        Me.degreesTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub tst_beamTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tst_beamTextBox.LostFocus
        ' This is the same commit-then-check-Modified sequence, for the stiffener thickness.
        If Me.tst_beamTextBox.DataBindings.Count > 0 Then
            Me.tst_beamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Not Me.tst_beamTextBox.Modified Then Exit Sub
        Me.tst_beamTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub bst_beamTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bst_beamTextBox.LostFocus
        ' This is the same commit-then-check-Modified sequence, for the stiffener width.
        If Me.bst_beamTextBox.DataBindings.Count > 0 Then
            Me.bst_beamTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If Not Me.bst_beamTextBox.Modified Then Exit Sub
        Me.bst_beamTextBox.Modified = False
        Me.DataChanged = True
        Me.GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub useofHaunchCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles useofHaunchCheckBox.CheckedChanged

        ' The bound value is committed first, and then UseOfHaunch is set explicitly from Checked,
        ' so the model matches the box even when no binding is present.
        If Me.UseOfHaunchCheckBox.DataBindings.Count > 0 Then
            Me.UseOfHaunchCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        Me.DataChanged = True
        ' The haunch editor and its related labels, text boxes and picture are shown or hidden
        ' together with the check box. Hiding them does not clear their values.
        If Me.UseOfHaunchCheckBox.Checked Then
            Connection.Data.UseOfHaunch = True
            Me.haunchControl.Visible = True
            Me.Label44.Visible = True
            Me.Label45.Visible = True
            Me.ah_fcolTextBox.Visible = True
            Me.Label7.Visible = True
            Me.Label11.Visible = True
            Me.ThetaTextBox.Visible = True
            Me.PictureBox9.Visible = True
            Me.h_haunchTextBox.Visible = True
            Me.Label4.Visible = True

        Else
            Connection.Data.UseOfHaunch = False
            Me.haunchControl.Visible = False
            Me.Label44.Visible = False
            Me.Label45.Visible = False
            Me.ah_fcolTextBox.Visible = False
            Me.Label7.Visible = False
            Me.Label11.Visible = False
            Me.ThetaTextBox.Visible = False
            Me.PictureBox9.Visible = False
            Me.h_haunchTextBox.Visible = False
            Me.Label4.Visible = False

        End If
        Me.UseOfHaunchCheckBox.Invalidate()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub


    Private Sub UseBeamStiffenerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseBeamStiffenerCheckBox.CheckedChanged

        ' The stiffener flag is committed and then set explicitly, as for the haunch. GroupBox8
        ' holding the stiffener inputs is enabled only while the flag is on.
        If Me.UseBeamStiffenerCheckBox.DataBindings.Count > 0 Then
            Me.UseBeamStiffenerCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        Me.DataChanged = True
        If Me.UseBeamStiffenerCheckBox.Checked Then
            Connection.Data.Stiffener_beam = True
            GroupBox8.Enabled = True
        Else
            Connection.Data.Stiffener_beam = False
            GroupBox8.Enabled = False
        End If

        Me.UseOfHaunchCheckBox.Invalidate()
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    ''' <summary>
    ''' Maps the grade text to its yield value, so "S275" becomes 275. Text that is not one of the
    ''' five listed grades leaves fy_stiff_beam unchanged, but DataChanged is still set.
    ''' </summary>
    Private Sub fy_stiff_beamComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fy_stiff_beamComboBox.SelectedIndexChanged
        Select Case fy_stiff_beamComboBox.Text
            Case "S235"
                Connection.Data.fy_stiff_beam = 235

            Case "S275"
                Connection.Data.fy_stiff_beam = 275
            Case "S355"
                Connection.Data.fy_stiff_beam = 355
            Case "S420"
                Connection.Data.fy_stiff_beam = 420
            Case "S460"
                Connection.Data.fy_stiff_beam = 460
        End Select
        DataChanged = True
        GetInputErrors()
    End Sub

    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        Me.DataChanged = True
        ' The grid's list is cloned, which is a shallow ArrayList copy. Adding or removing rows in
        ' the grid therefore does not change the model's list until the next Changes event.
        Me.Connection.LoadCases.Clear()
        Me.Connection.LoadCases = CType(Me.LoadCasesGrid1.al.Clone, ArrayList)
    End Sub
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        If bOpening Then Exit Sub
        Me.DataChanged = True
        With Connection.Data
            ' The beam values are copied into Connection.Data.Beam. HollowRectSection is set when
            ' the section is either of the two hollow kinds, isO or isO2.
            Me.MemberControl1.values.CopyTo(.Beam)

            .HollowRectSection = Me.MemberControl1.values.isO Or Me.MemberControl1.values.isO2
        End With
        Dim boltValues As New EndplateBoltsvalues
        ' The endplate control's current values are copied into a fresh object, which is then
        ' given the beam's section flags and scaled column sizes and loaded back into the control.
        Me.EndplateBolts1.values.CopyTo(boltValues)

        boltValues.isI = Me.MemberControl1.values.isI
        boltValues.isH = Me.MemberControl1.values.isH
        boltValues.isO = Me.MemberControl1.values.isO
        boltValues.isO2 = Me.MemberControl1.values.isO2

        ' Height and flange thickness are divided by the cosine of degrees. At 0 degrees they are
        ' unchanged, and at 60 degrees (cos 0.5) a height of 300 becomes 600.
        boltValues.hcolumn = Me.MemberControl1.values.h / Math.Cos(Math.PI * (Connection.Data.degrees) / 180)
        boltValues.tfcolumn = Me.MemberControl1.values.tf / Math.Cos(Math.PI * (Connection.Data.degrees) / 180)



        Me.EndplateBolts1.LoadValues(boltValues)
        ' The weld sketch and the positions of the afl and aw boxes and labels follow the section
        ' type. An isO2 section matches neither branch and keeps the current picture and layout.
        If boltValues.isI Or boltValues.isH Then

            ' The image is read from the Resources folder under the startup path on each member
            ' change.
            Me.PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "diplo_taf_welds.jpg"))
            aflTextBox.Location = New Point(192, 32)
            awTextBox.Location = New Point(144, 120)
            Label22.Location = New Point(224, 40)
            Label23.Location = New Point(176, 128)
        ElseIf boltValues.isO Then
            Me.PictureBox2.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "rectangular_taf_welds.jpg"))
            aflTextBox.Location = New Point(160, 248)
            awTextBox.Location = New Point(200, 64)
            Label22.Location = New Point(232, 72)
            Label23.Location = New Point(192, 256)
            'no need for isO2
        End If
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        ' bOpening blocks this handler during a file load, so bolt values are not copied back into
        ' the model while it is being filled.
        If bOpening Then Exit Sub
        Me.DataChanged = True
        With Connection.Data
            Me.BoltsControl1.values.CopyTo(.Bolts)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub EndplateBolts1_Changes() Handles EndplateBolts1.Changes
        If bOpening Then Exit Sub
        Me.DataChanged = True
        With Connection.Data
            ' This copies the endplate control's values, including the section flags and column
            ' sizes loaded by MemberControl1_Changes, into Connection.Data.EndPlate.
            Me.EndplateBolts1.values.CopyTo(.EndPlate)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub HaunchControl_Changes() Handles HaunchControl.Changes
        If bOpening Then Exit Sub
        Me.DataChanged = True
        With Connection.Data
            Me.haunchControl.values.CopyTo(.Haunch)
            ' The h_haunch text is derived from the haunch values and rounded to one decimal. A
            ' welded haunch uses h minus tf, so h 400 and tf 12.4 give 387.6. Any other haunch
            ' uses h minus c.
            If .Haunch.Welded Then
                Me.h_haunchTextBox.Text = (Math.Round(Connection.Data.Haunch.h - Connection.Data.Haunch.tf, 1)).ToString
            Else
                Me.h_haunchTextBox.Text = (Math.Round(Connection.Data.Haunch.h - Connection.Data.Haunch.c, 1)).ToString
            End If
        End With
        ' Setting Text in code does not commit it to the bound property, so EndCurrentEdit pushes
        ' the new h_haunch value into Connection.Data before the error check and redraw.
        If Me.h_haunchTextBox.DataBindings.Count > 0 Then
            Me.h_haunchTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

End Class
