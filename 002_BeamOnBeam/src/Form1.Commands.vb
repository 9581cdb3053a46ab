' Turns named commands from the toolbar, menus and edit controls into actions on one
' BeamOnBeamConnection: new, open and save files, calculate, show results, export to DXF and
' redraw. ExecuteCommand is the single entry point, and commands call one another, for example
' NewFile calling SaveFile and most edits ending in Draw. The flags DataChanged, bModelOpened and
' CurrentFile together decide whether unsaved work must be offered for saving and whether saving
' needs a file dialog. The flags bOpening and bSaving keep edit handlers and redraws quiet while a
' file is read or written. Text box bindings must be removed before Connection is replaced and
' added again afterwards.
Imports Tao.OpenGl
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one connection object shared by the bindings, the input controls, the exporters and the
    ''' drawing; it is replaced as a whole by NewFile and filled in place by OpenFile.
    ''' </summary>
    Public Connection As BeamOnBeamConnection
    ''' <summary>
    ''' Set by every edit handler and cleared only after a successful save or open; it drives the
    ''' save prompts.
    ''' </summary>
    Private DataChanged As Boolean
    ''' <summary>
    ''' True once Connection is tied to CurrentFile, so SaveFile can write without a dialog; False
    ''' sends saving through SaveFileAs.
    ''' </summary>
    Private bModelOpened As Boolean
    ''' <summary>
    ''' Set while a file is read, so the control change handlers and Draw return early instead of
    ''' marking the data changed.
    ''' </summary>
    Private bOpening As Boolean
    Private bLoading As Boolean
    ''' <summary>
    ''' Set during an export so that Draw is skipped; it is reset even when the exporter throws.
    ''' </summary>
    Private bSaving As Boolean
    ''' <summary>
    ''' Used both as the dialogs' default extension and as the only pattern in their filter.
    ''' </summary>
    Private FileExtension As String
    Private CurrentFile As String
    Private LanguageIsGreek As Boolean
    Private SelectedLoadCaseRow As Integer
    ''' <summary>
    ''' When set, DXF export is refused.
    ''' </summary>
    Private DEMO As Boolean
    ''' <summary>
    ''' An empty value turns off the .mdb export on SaveFile and gives the results exporter empty
    ''' paths.
    ''' </summary>
    Private OutFolder As String

    Private DrawForm As TaoForm

    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShowResults As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cTextBox As System.Windows.Forms.TextBox
    Friend WithEvents uTextBox As System.Windows.Forms.TextBox
    Friend WithEvents wTextBox As System.Windows.Forms.TextBox
    Friend WithEvents rTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BoltsOnMain As UILibrary.PlateBolts

    ''' <summary>
    ''' Dispatches on an exact, case-sensitive command string; an unknown string falls through the
    ''' Select and does nothing. Exceptions from the file exporters are rethrown, so they leave this
    ''' method and any command that called it.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal cmd As String)

        Select Case cmd
            Case "NewFile"
                ' cancelled becomes True on Cancel, or on Yes when the save leaves the data unsaved (its
                ' file dialog cancelled). No and a saved Yes go on to replace the connection.
                Dim cancelled As Boolean = False
                If bModelOpened = True Then
                    If DataChanged = True Then
                        Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ' A file is open here, so SaveFile writes to CurrentFile with no
                                ' dialog; if the exporter throws, the exception ends this command
                                ' before the connection is replaced.
                                ExecuteCommand("SaveFile")
                            Case DialogResult.No

                            Case DialogResult.Cancel
                                cancelled = True
                        End Select
                    End If
                End If

                If bModelOpened = False Then
                    If DataChanged = True Then
                        Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                cancelled = DataChanged
                            Case DialogResult.No
                            Case DialogResult.Cancel
                                cancelled = True
                        End Select
                    End If
                End If

                ' Bindings are cleared before the new connection is created and added after it, so
                ' each text box never holds two bindings on Text and never stays bound to the
                ' discarded object.
                If cancelled = False Then
                    'remove any data bindings...
                    RemoveDataBindings()
                    Connection = New BeamOnBeamConnection()
                    ' The new object is also handed to knot, so it works on the same connection as
                    ' the form.
                    knot.connection = Connection
                    bModelOpened = False
                    CurrentFile = ""
                    AddDataBindings()
                    GetInputErrors()
                    ExecuteCommand("Draw")
                End If

            ' The save prompts follow the same rules as NewFile, shown in Greek or English
            ' according to LanguageIsGreek.
            Case "OpenFile"

                Dim cancelled As Boolean = False

                If Me.LanguageIsGreek = True Then
                    If bModelOpened = True And DataChanged = True Then
                        Dim res As DialogResult = MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case res
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case DialogResult.No

                            Case DialogResult.Cancel
                                cancelled = True
                        End Select

                    End If
                Else
                    If bModelOpened = True And DataChanged = True Then
                        Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case DialogResult.No

                            Case DialogResult.Cancel
                                cancelled = True
                        End Select

                    End If
                End If


                If bModelOpened = False Then
                    If DataChanged = True Then

                        If Me.LanguageIsGreek = True Then
                            Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                Case DialogResult.Yes
                                    ExecuteCommand("SaveFileAs")
                                    cancelled = DataChanged
                                Case DialogResult.No

                                Case DialogResult.Cancel
                                    cancelled = True
                            End Select

                        Else


                            Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                Case DialogResult.Yes
                                    ExecuteCommand("SaveFileAs")
                                    cancelled = DataChanged
                                Case DialogResult.No

                                Case DialogResult.Cancel
                                    cancelled = True
                            End Select
                        End If

                    End If
                End If

                ' Cancel, or a Save As whose dialog was dismissed, stops here before any open
                ' dialog appears.
                If cancelled = True Then
                    Exit Sub
                End If


                ' Stays set through loading so that the Changes events raised while LoadData fills
                ' the controls do not set DataChanged or redraw halfway.
                bOpening = True
                OpenFileDialog.DefaultExt = Me.FileExtension
                OpenFileDialog.AddExtension = True
                OpenFileDialog.Filter = "RennoNix3J files|*" & Me.FileExtension
                If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                    ' The loader fills the existing Connection in place instead of making a new
                    ' one.
                    Dim loader As New BeamOnBeamFileLoader

                    Try
                        RemoveDataBindings()
                        loader.Open(OpenFileDialog.FileName, Me.Connection)
                        ' Keeps the title up to the last run of four spaces and puts the new path
                        ' after it; for example "App    C:\a.bb" becomes "App    C:\b.bb".
                        Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) & "    " & OpenFileDialog.FileName
                        Me.LoadData()
                        ' CurrentFile and the flags change only after the load and LoadData both
                        ' succeed; on failure the previous file name and flags stay as they were.
                        Me.CurrentFile = OpenFileDialog.FileName
                        Me.bModelOpened = True
                        Me.DataChanged = False
                    Catch
                        If LanguageIsGreek Then
                            MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Finally
                        ' Bindings are restored whether the load worked or not, because they were
                        ' cleared before it started.
                        AddDataBindings()

                    End Try


                End If
                ' These run whether the dialog was confirmed, cancelled or the load failed, so
                ' errors, knot and the drawing always reflect the current Connection.
                bOpening = False
                GetInputErrors()
                knot.connection = Me.Connection
                ExecuteCommand("Draw")

            Case "SaveFile"
                ' Without an opened file there is no path to write to, so the request goes on to
                ' SaveFileAs.
                If Me.bModelOpened = True Then
                    Me.bSaving = True
                    Dim exporter As New BeamOnBeamFileExporter
                    Try
                        exporter.Save(CurrentFile, Connection)
                    Catch
                        bSaving = False
                        ' Rethrowing lets a calling prompt such as NewFile or OpenFile stop
                        ' instead of discarding the data.
                        Throw
                    End Try

                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) & "    " & Me.CurrentFile
                    Me.DataChanged = False

                    'reset textbox modified state
                    Me.ProjectTextBox.Modified = False
                    ' Clearing Modified stops a later LostFocus from marking the freshly saved
                    ' data as changed again.
                    Me.ConnectionTextBox.Modified = False
                    Me.cTextBox.Modified = False
                    Me.uTextBox.Modified = False
                    Me.rTextBox.Modified = False
                    Me.wTextBox.Modified = False

                    bSaving = False

                    ' With an output folder set, the .mdb copy is written to
                    ' OutFolder\mdb\<ConnectionName>.mdb, with every load case in the results.
                    If Me.OutFolder <> "" Then
                        'export to mdb as well....
                        Dim mdb_export As BeamOnBeamMDB_Exporter
                        If Me.OutFolder <> "" Then
                            mdb_export = New EvlaVo.BeamOnBeamMDB_Exporter( _
                                Me.Connection, _
                                Me.OutFolder & "\" & "mdb", _
                                Me.Connection.ConnectionName & ".mdb", _
                                "")
                        Else
                            mdb_export = New EvlaVo.BeamOnBeamMDB_Exporter( _
                            Me.Connection, "", "", "")
                        End If

                        mdb_export.Member("SecBeam", Me.Connection.Data.SecBeam)
                        mdb_export.Member("MainBeam", Me.Connection.Data.MainBeam)
                        mdb_export.Bolt("Bolt", Me.Connection.Data.Bolts)
                        mdb_export.LegChannel("LegChannel", Me.Connection.Data.Legchannel)
                        mdb_export.PlateBolts("BoltsOnSec", Me.Connection.Data.BoltsOnSec)
                        mdb_export.PlateBolts("BoltsOnMain", Me.Connection.Data.BoltsOnMain)
                        mdb_export.Other("Other", Me.Connection)
                        ' True with an empty case name exports results for all load cases;
                        ' ShowResults instead passes the user's choice.
                        mdb_export.Outputs("LoadCases", "Results", Me.Connection, True, "")
                    End If

                Else
                    ' SaveFileAs sends the request back here only when an output folder is set and
                    ' a file is open, so this hand-off ends after one step.
                    ExecuteCommand("SaveFileAs")
                End If


            Case "SaveFileAs"

                ' With an output folder set and a file already in use, Save As shows no dialog
                ' and goes through SaveFile.
                If Me.OutFolder <> "" AndAlso Me.bModelOpened = True Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If

                ' The dialog is set up again each time, so settings made elsewhere do not carry
                ' over.
                SaveFileDialog.DefaultExt = Me.FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "RennoNix3J files|*" & Me.FileExtension
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    Me.bSaving = True
                    Dim exporter As New BeamOnBeamFileExporter
                    Try
                        exporter.Save(SaveFileDialog.FileName, Connection)
                    Catch
                        bSaving = False
                        Throw
                    End Try

                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) & "    " & SaveFileDialog.FileName
                    ' From now on SaveFile writes to this path with no dialog, and the NewFile and
                    ' OpenFile prompts see DataChanged as False.
                    Me.bModelOpened = True
                    Me.CurrentFile = SaveFileDialog.FileName
                    Me.DataChanged = False

                    'reset textbox modified state
                    Me.ProjectTextBox.Modified = False
                    Me.ConnectionTextBox.Modified = False
                    Me.cTextBox.Modified = False
                    Me.uTextBox.Modified = False
                    Me.rTextBox.Modified = False
                    Me.wTextBox.Modified = False

                    Me.bSaving = False

                End If

            ' Results need at least one load case and a stored calculation; each missing item
            ' shows a message in the chosen language and ends the command.
            Case "ShowResults"
                If Connection.LoadCases.Count = 0 Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Δεν υπάρχει φόρτιση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        MessageBox.Show("Please insert Load cases", "No loads have been given", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If


                If connection.Outputs Is Nothing Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Δεν έχουν γίνει οι υπολογισμοί", "Εκτελέστε υπολογισμούς", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        MessageBox.Show("Please calculate the connection first", "Calculate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If

                ' Moving focus away from the edit boxes fires their LostFocus handlers, so pending
                ' edits are committed before the export reads Connection.
                GroupBox1.Focus()

                Dim frm As New LoadCases()
                frm.LanguageIsGreek = Me.LanguageIsGreek
                frm.connection = Me.Connection
                If frm.ShowDialog() = DialogResult.OK Then
                    ' The dialog's choice limits which load cases go to the results tables.
                    Dim AllLoadCases As Boolean = frm.AllLoadCases
                    Dim LoadCaseName As String = frm.LoadCaseName
                    'export to MDB 
                    Try
                        Dim mdb_export As BeamOnBeamMDB_Exporter
                        ' The folder and file name given here have to match the MDB path built
                        ' further down, which PrintForm reads.
                        If Me.OutFolder <> "" Then
                            mdb_export = New EvlaVo.BeamOnBeamMDB_Exporter( _
                                Me.Connection, _
                                Me.OutFolder & "\" & "mdb", _
                                Me.Connection.ConnectionName & ".mdb", _
                                "")
                        Else
                            mdb_export = New EvlaVo.BeamOnBeamMDB_Exporter( _
                            Me.Connection, "", "", "")
                        End If

                        mdb_export.Member("SecBeam", Me.Connection.Data.SecBeam)
                        mdb_export.Member("MainBeam", Me.Connection.Data.MainBeam)
                        mdb_export.Bolt("Bolt", Me.Connection.Data.Bolts)
                        mdb_export.LegChannel("LegChannel", Me.Connection.Data.Legchannel)
                        mdb_export.PlateBolts("BoltsOnSec", Me.Connection.Data.BoltsOnSec)
                        mdb_export.PlateBolts("BoltsOnMain", Me.Connection.Data.BoltsOnMain)
                        mdb_export.Other("Other", Me.Connection)
                        mdb_export.Outputs("LoadCases", "Results", Me.Connection, AllLoadCases, LoadCaseName)

                    Catch ex As Exception
                        ' Any export error is shown, and no print form is opened.
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' The wait window stays up only while PrintForm is being built and is closed
                    ' before the form is shown.
                    Dim wait As New WaitForm(LanguageIsGreek)
                    wait.Show()


                    Dim MDB As String
                    If Me.OutFolder = "" Then
                        MDB = ""
                    Else
                        ' For example, OutFolder "D:\out" and connection name "C1" give
                        ' "D:\out\mdb\C1.mdb".
                        MDB = Me.OutFolder & "\" & "mdb" & "\" & Connection.ConnectionName & ".mdb"
                    End If
                    ' The templates folder sits beside the startup folder: a startup path of
                    ' "C:\App\bin" gives "C:\App\mdb_templates".
                    Dim childform As New PrintForm( _
                            Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", _
                            LanguageIsGreek, MDB)

                    wait.Close()
                    childform.Show()

                End If
            Case "DXF"
                If Me.DEMO Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If

                ' Reached only when DEMO is off.
                Export_to_DXF()

            Case "Calculate"
                GroupBox1.Focus() 'move the focus to groupbox so that care for updated values.

                ' Input errors only warn; the user may still go on with Yes.
                If Me.InputErrors1.Lines.Count > 0 Then
                    If Me.LanguageIsGreek Then


                        If MessageBox.Show("Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "Σφάλματα", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    Else
                        If MessageBox.Show("There are input errors! Do you want to continue anyway?", "Warnings", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Calculate fills Connection.Outputs, which the loop below walks in step with
                ' LoadCases by position.
                Connection.Calculate()
                Dim i As Integer = 0

                FailComboBox.Items.Clear()

                ' Output i belongs to load case i, so a failing output adds that load case's ID;
                ' flags False, True, True add the IDs of the second and third load cases.
                For Each o As BeamOnBeamOutputs In Connection.Outputs
                    If o.ComboFails Then
                        FailComboBox.Items.Add(CType(Connection.LoadCases(i), UILibrary.LoadCaseV).ID)
                    End If
                    i += 1
                Next

                ' With failures, the first failing case is selected; otherwise row 1 is shown
                ' directly.
                If FailComboBox.Items.Count >= 1 Then
                    FailComboBox.SelectedIndex = 0
                Else
                    'no failures. just show the first...
                    Me.SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If

                ' Brings the first tab to the front after each calculation.
                TabControl1.SelectedIndex = 0

            ' This command is accepted but does nothing.
            Case "Predesign"
            Case "Draw"

                ' A redraw during opening, loading or saving would read a connection that is only
                ' partly updated, so it is skipped.
                If Me.bOpening Or Me.bLoading Or Me.bSaving Then Exit Sub

                Me.DrawForm.Draw(3, Me.LanguageIsGreek)
        End Select


    End Sub

#Region " Adding / Removing the Data bindings "


    ''' <summary>
    ''' Each binding links a text box's Text to the property of the same name on the current
    ''' Connection; call RemoveDataBindings first, because a second binding on Text of the same
    ''' control is refused.
    ''' </summary>
    Private Sub AddDataBindings()


        Me.cTextBox.DataBindings.Add(New Binding("Text", Me.Connection, "c"))
        Me.uTextBox.DataBindings.Add(New Binding("Text", Me.Connection, "u"))
        Me.rTextBox.DataBindings.Add(New Binding("Text", Me.Connection, "r"))
        Me.wTextBox.DataBindings.Add(New Binding("Text", Me.Connection, "w"))


    End Sub

    ''' <summary>
    ''' Must run before Connection is replaced, so edits are not pushed into the old object.
    ''' </summary>
    Private Sub RemoveDataBindings()
        Me.cTextBox.DataBindings.Clear()
        Me.uTextBox.DataBindings.Clear()
        Me.rTextBox.DataBindings.Clear()
        Me.wTextBox.DataBindings.Clear()
    End Sub

#End Region

#Region "eventHandlers"

    ''' <summary>
    ''' The project and connection name boxes are not bound, so their text is copied into Connection
    ''' by hand, and only when the user changed it.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ConnectionTextBox.LostFocus
        If ConnectionTextBox.Modified Then
            ConnectionTextBox.Modified = False
            Me.DataChanged = True

            Me.Connection.ConnectionName = ConnectionTextBox.Text
            GetInputErrors()
        End If
    End Sub

    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ProjectTextBox.LostFocus
        If ProjectTextBox.Modified Then
            ProjectTextBox.Modified = False
            Me.DataChanged = True

            Me.Connection.ProjectName = ProjectTextBox.Text
            GetInputErrors()
        End If
    End Sub

    ''' <summary>
    ''' EndCurrentEdit pushes the typed text into the bound Connection property before the errors
    ''' are checked and the drawing is redone; the same steps repeat for the u, r and w boxes.
    ''' </summary>
    Private Sub cTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTextBox.LostFocus
        If Me.cTextBox.DataBindings.Count > 0 Then
            Me.cTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        ' Modified is cleared first, so the same edit is not counted twice on the next focus loss.
        If cTextBox.Modified Then
            cTextBox.Modified = False
            Me.DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub uTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uTextBox.LostFocus
        If uTextBox.DataBindings.Count > 0 Then
            uTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If uTextBox.Modified Then
            uTextBox.Modified = False
            Me.DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub rTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rTextBox.LostFocus
        If rTextBox.DataBindings.Count > 0 Then
            rTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If rTextBox.Modified Then
            rTextBox.Modified = False
            Me.DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub wTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles wTextBox.LostFocus
        If wTextBox.DataBindings.Count > 0 Then
            wTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If wTextBox.Modified Then
            wTextBox.Modified = False
            Me.DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' The connection gets a shallow copy of the grid's list rather than the list itself; this
    ''' handler neither checks errors nor redraws.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        Me.DataChanged = True
        Connection.LoadCases.Clear()
        Connection.LoadCases = CType(Me.LoadCasesGrid1.al.Clone, System.Collections.ArrayList)
    End Sub

    ''' <summary>
    ''' The control's values are copied into the existing SecBeam object instead of replacing it;
    ''' the same pattern follows for MainBeam, Bolts, BoltsOnSec and BoltsOnMain.
    ''' </summary>
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        If Me.bOpening Then Exit Sub
        Me.DataChanged = True

        With Me.Connection.Data
            Me.MemberControl1.values.CopyTo(.SecBeam)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub MemberControl2_Changes() Handles MemberControl2.Changes
        If Me.bOpening Then Exit Sub

        Me.DataChanged = True

        With Me.Connection.Data
            Me.MemberControl2.values.CopyTo(.MainBeam)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If Me.bOpening Then Exit Sub

        Me.DataChanged = True

        With Me.Connection.Data
            Me.BoltsControl1.values.CopyTo(.Bolts)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltsOnSec_Changes() Handles BoltsOnSec.Changes
        If Me.bOpening Then Exit Sub


        Me.DataChanged = True

        With Me.Connection.Data
            Me.BoltsOnSec.values.CopyTo(.BoltsOnSec)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltsOnMain_Changes() Handles BoltsOnMain.Changes
        If Me.bOpening Then Exit Sub


        Me.DataChanged = True

        With Me.Connection.Data
            Me.BoltsOnMain.values.CopyTo(.BoltsOnMain)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub LegChannels1_Changes() Handles Legchannels1.Changes
        If Me.bOpening Then Exit Sub

        Me.DataChanged = True
        With Me.Connection.Data
            Me.Legchannels1.values.CopyTo(.Legchannel)
        End With
        'to update the bolts on Secondary beam
        Me.Connection.Data.BoltsOnSec.width = Math.Round(Me.Legchannels1.values.b, 1)

        Me.Connection.Data.BoltsOnSec.height = Math.Round(Me.Legchannels1.values.L, 1)

        Me.Connection.Data.BoltsOnSec.thickness = Math.Round(Me.Legchannels1.values.t, 1)

        ' Reloading the plate-bolt control makes it show the sizes just taken from the leg
        ' channel.
        Me.BoltsOnSec.LoadValues(Me.Connection.Data.BoltsOnSec)

        'to update the bolts on Main beam

        Me.Connection.Data.BoltsOnMain.width = Math.Round(Me.Legchannels1.values.d, 1)

        Me.Connection.Data.BoltsOnMain.height = Math.Round(Me.Legchannels1.values.L, 1)

        Me.Connection.Data.BoltsOnMain.thickness = Math.Round(Me.Legchannels1.values.t, 1)

        ' The main-beam plate takes its width from d, while height and thickness come from the
        ' same L and t as the secondary plate.
        Me.BoltsOnMain.LoadValues(Me.Connection.Data.BoltsOnMain)


        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

#End Region

#Region " Check for Hasp"
    ''' <summary>
    ''' Returns True only when the licence file validates and the RennoNix3JSTD flag is set. Every
    ''' other result, including any exception, returns False, and the messages say the program runs
    ''' in demo mode.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try
            Dim dir As String
            Dim temp As String
            ' The licence file is looked for two folder levels above the startup folder:
            ' "C:\P\App\bin" gives "C:\P\data.lic".
            temp = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            dir = temp.Substring(0, temp.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\data.lic"
            Dim license As Boolean
            Dim validator As New LicenseValidator.Validator()
            ' Validate and the RennoNix3JSTD flag must both be True; either one False leads to the
            ' demo message.
            license = validator.Validate(dir)

            If (license = True) And (validator.RennoNix3JSTD = True) Then
                Return True
            Else
                If ShowMessages Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Return False
            End If

        Catch ex As Exception
            ' A startup path with too few separators makes Substring throw, and that case also
            ' ends here with False.
            If ShowMessages Then
                If LanguageIsGreek Then
                    MessageBox.Show("Η άδεια χρήσης δε βρέθηκε! Το πρόγραμμα θα τρέξει σε λειτουργία demo. Οι συνδυασμοί φόρτισης είναι προκαθορισμένοι και δεν μπορούν να αλλάξουν.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("License not found! Program will run in demo mode. You can not change the default load cases.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Return False
        End Try

    End Function
#End Region


    ''' <summary>
    ''' Copies a freshly loaded Connection into every input control and rebuilds the failure list
    ''' from any stored outputs; OpenFile calls it while bOpening is set.
    ''' </summary>
    Private Sub LoadData()

        'load the properties of the project
        ProjectTextBox.Text = Me.Connection.ProjectName
        ConnectionTextBox.Text = Me.Connection.ConnectionName


        'end the edit of current data bindings. This should fix the bug that the text box becomes dirty when the next dialog box appears.... (strange but happens)
        If Me.cTextBox.DataBindings.Count > 0 Then
            Me.cTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If Me.uTextBox.DataBindings.Count > 0 Then
            Me.uTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If Me.rTextBox.DataBindings.Count > 0 Then
            Me.rTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        If Me.wTextBox.DataBindings.Count > 0 Then
            Me.wTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If

        'now load the new values

        Me.MemberControl1.LoadValues(Me.Connection.Data.SecBeam)
        ' Each control is filled from its part of Connection.Data, in the same split that the
        ' Changes handlers copy back.
        Me.MemberControl2.LoadValues(Me.Connection.Data.MainBeam)
        Me.BoltsControl1.LoadValues(Me.Connection.Data.Bolts)

        Me.LoadCasesGrid1.LoadValues(Me.Connection.LoadCases)
        Me.BoltsOnSec.LoadValues(Me.Connection.Data.BoltsOnSec)
        Me.BoltsOnMain.LoadValues(Me.Connection.Data.BoltsOnMain)
        Me.Legchannels1.LoadValues(Me.Connection.Data.Legchannel)

        Dim i As Integer = 0
        ' The failure list is emptied even when there are no stored outputs, so an unsaved
        ' calculation leaves no stale entries.
        Me.FailComboBox.Items.Clear()
        If Not Connection Is Nothing Then
            If Not Connection.Outputs Is Nothing Then
                ' The stored outputs are matched to load cases by position, as in Calculate.
                For Each o As BeamOnBeamOutputs In Connection.Outputs
                    If o.ComboFails Then
                        Me.FailComboBox.Items.Add(CType(Connection.LoadCases(i), UILibrary.LoadCaseV).ID)
                    End If
                    i += 1
                Next

                If Me.FailComboBox.Items.Count >= 1 Then
                    Me.FailComboBox.SelectedIndex = 0
                Else
                    'no failures. just show the first...
                    Me.SelectedLoadCaseRow = 1
                End If

                ' Unlike Calculate, outputs are shown here whether or not there are failures.
                Me.ShowOutputs()
            End If
        End If

    End Sub



End Class
