' Runs the form's file and design commands and keeps the input controls in step with the
' connection model. ExecuteCommand dispatches on a command name and often calls itself, for
' example "NewFile" calling "SaveFile" or "SaveFileAs" and most branches ending in "Draw". The
' plate and gap text boxes are data-bound to Connection.Data. Their LostFocus handlers commit the
' binding, detect a real change, derive plate sizes, refresh the error list and redraw. The flags
' bOpening, bLoading and bSaving make "Draw" and the control Changes handlers stand aside while a
' file is being read or written. CheckHasp decides licensed or demo mode from a license file
' located relative to the startup folder.
Option Strict Off
Option Explicit On

Imports System
Imports EvlaVo
Imports UILibrary
Imports TaoFramework
Imports DXFExport
Imports LicenseValidator
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only while an exporter writes a file, and cleared in a Finally block; "Draw"
    ''' returns at once while it is set.
    ''' </summary>
    Private bSaving As Boolean

    ''' <summary>
    ''' The project and connection name boxes are not data-bound; their LostFocus handlers copy the
    ''' text into Connection by hand.
    ''' </summary>
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' These text boxes are bound to Connection.Data in AddDataBindings, and every save clears
    ''' their Modified flags.
    ''' </summary>
    Friend WithEvents aflTextBox As System.Windows.Forms.TextBox
    Friend WithEvents awTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents aplate_webTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bplate_webTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tplate_webTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tplate_flangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents aplate_flangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bplate_flangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents gapTextBox As System.Windows.Forms.TextBox


#Region "Form"

    'This is the main procedure for handling a command.
    Public Sub ExecuteCommand(ByVal cmd As String)
        ' Becomes True when the user answers Cancel or abandons Save As, and then stops the
        ' new-file or open step.
        Dim bcancel As Boolean
        Select Case cmd
            Case "NewFile"
                bcancel = False
                ' An opened model with edits is offered a plain save, while an unsaved model with
                ' edits is offered Save As below.
                If bModelOpened And DataChanged Then
                    Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFile")
                        Case DialogResult.Cancel
                            bcancel = True
                    End Select
                End If
                If Not bModelOpened And DataChanged Then
                    Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFileAs")
                            ' If the user dismisses the Save As dialog, DataChanged stays True, so
                            ' dismissing it also cancels creating the new file.
                            bcancel = DataChanged
                        Case DialogResult.Cancel
                            bcancel = True
                    End Select
                End If
                'Do not create a new file
                If bcancel = False Then
                    ' The bindings are removed before Connection is replaced so that no control
                    ' stays attached to the old Data object; AddDataBindings then reattaches them
                    ' to the new one.
                    RemoveDataBindings()
                    '1.Create a new FlangeWebPlatesBeamConnection
                    Connection = New FlangeWebPlatesBeamsConnection
                    ' knot is given the new object so that it does not keep referring to the
                    ' replaced connection.
                    knot.connection = Connection
                    ' With no open model and an empty CurrentFile, the next "SaveFile" is routed
                    ' to "SaveFileAs".
                    bModelOpened = False
                    CurrentFile = ""


                    '2.Bind the controls to the new connection
                    AddDataBindings()

                    '3.Display the input errors
                    GetInputErrors()
                    ExecuteCommand("Draw")
                End If

            Case "OpenFile"
                bcancel = False

                ' The Greek and English branches run the same save prompts and differ only in
                ' their message text.
                If LanguageIsGreek Then

                    If bModelOpened And DataChanged Then
                        Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case DialogResult.Cancel
                                bcancel = True
                        End Select
                    End If

                    'If there is a change made on an unsaved model,ask if we want to save it
                    If Not bModelOpened And DataChanged Then
                        Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                ' As in "NewFile", an abandoned Save As dialog leaves DataChanged
                                ' True, which cancels the open.
                                bcancel = DataChanged
                            Case DialogResult.Cancel
                                bcancel = True
                        End Select
                    End If

                Else
                    If bModelOpened And DataChanged Then
                        Select Case MessageBox.Show("Do you want to save the changes you made to your project", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFile")
                            Case DialogResult.Cancel
                                bcancel = True
                        End Select
                    End If

                    'If there is a change made on an unsaved model,ask if we want to save it
                    If Not bModelOpened And DataChanged Then
                        Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case DialogResult.Yes
                                ExecuteCommand("SaveFileAs")
                                bcancel = DataChanged
                            Case DialogResult.Cancel
                                bcancel = True
                        End Select

                    End If

                End If

                If bcancel = False Then
                    ' Stays True through the dialog and LoadData, so the Changes handlers of the
                    ' member, bolt and plate controls ignore the values LoadData pushes into them,
                    ' and "Draw" does nothing.
                    bOpening = True

                    'If everything has been taken care of, open a file
                    OpenFileDialog.DefaultExt = FileExtension
                    OpenFileDialog.AddExtension = True
                    OpenFileDialog.Filter = "RennoNix3J files|*" & FileExtension

                    If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                        Dim a As New FlangeWebPlatesBeamsFileLoader
                        Try
                            ' The bindings are dropped before the loader fills Connection, and the
                            ' Finally block restores them whether loading succeeded or failed.
                            RemoveDataBindings()
                            a.Open(OpenFileDialog.FileName, Connection)
                            ' Cuts the title at its last four-space separator and appends the
                            ' path, so "Name    C:\a.x" becomes "Name    C:\b.x". The title must
                            ' already contain that separator.
                            Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) & "    " & OpenFileDialog.FileName
                            LoadData()
                            CurrentFile = OpenFileDialog.FileName
                            bModelOpened = True
                            ' Cleared after LoadData, so a freshly loaded model starts out
                            ' unmodified.
                            DataChanged = False
                        Catch
                            If LanguageIsGreek Then
                                MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End If
                        Finally
                            'Re-establish the data bindings
                            AddDataBindings()
                        End Try
                    End If

                    ' Runs whether the dialog was accepted, cancelled or failed: it clears the
                    ' flag, refreshes errors, repoints knot and redraws.
                    bOpening = False
                    GetInputErrors()
                    knot.connection = Connection
                    ExecuteCommand("Draw")

                End If

            Case "SaveFile"
                ' Only a model that already has a file is written in place. Any other model goes
                ' through "SaveFileAs" to get a path.
                If bModelOpened Then
                    bSaving = True
                    Try
                        Dim a As New FlangeWebPlatesBeamsFileExporter
                        a.Save(CurrentFile, Connection)
                        Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) & "    " & CurrentFile
                        DataChanged = False

                        ' The Modified flags are reset so that the next LostFocus on these boxes
                        ' does not mark the just-saved data as changed again.
                        aflTextBox.Modified = False
                        awTextBox.Modified = False
                        ProjectTextBox.Modified = False
                        ConnectionTextBox.Modified = False
                        gapTextBox.Modified = False
                        aplate_flangeTextBox.Modified = False
                        bplate_flangeTextBox.Modified = False
                        tplate_flangeTextBox.Modified = False

                        aplate_webTextBox.Modified = False
                        bplate_webTextBox.Modified = False
                        tplate_webTextBox.Modified = False
                    Finally
                        ' bSaving is cleared even if Save throws, and the exception then leaves
                        ' ExecuteCommand.
                        bSaving = False
                    End Try

                    ' When an output folder is set, each in-place save also writes the .mdb
                    ' export. It covers the beam, the general data, both bolt sets, both plates
                    ' and the results of all load cases.
                    If OutFolder <> "" Then
                        '##############################################################################
                        'Export to Microsoft Access
                        '##############################################################################
                        Dim e As EvlaVo.FlangeWebPlatesBeamsMDB_Exporter
                        If OutFolder <> "" Then
                            ' The database goes to OutFolder\mdb and is named after the
                            ' connection, so a connection named C1 is written to
                            ' OutFolder\mdb\C1.mdb.
                            e = New FlangeWebPlatesBeamsMDB_Exporter(Connection, OutFolder & "\mdb", Connection.ConnectionName & ".mdb", "")
                        Else
                            e = New FlangeWebPlatesBeamsMDB_Exporter(Connection, "", "", "")
                        End If
                        e.Member("Member", Connection.Data.Beam)
                        e.Other("Other", Connection)
                        e.Bolt("WebBolt", Connection.Data.WebBolts)
                        e.Bolt("FlangeBolt", Connection.Data.FlangeBolts)
                        e.PlateBolts("WebPlateBolts", Connection.Data.WebPlate)
                        e.PlateBolts("FlangePlateBolts", Connection.Data.FlangePlate)
                        ' True together with an empty name asks for the results of every load
                        ' case, not one selected case.
                        e.Outputs("LoadCases", "Results", Connection, True, "")
                    End If

                Else
                    'Create the file and save.
                    ExecuteCommand("SaveFileAs")
                End If

            ' Without an output folder, Save As always shows the dialog, even for a model that
            ' already has a file.
            Case "SaveFileAs"
                ' With an output folder set and a file already in use, Save As shows no dialog and hands over to SaveFile.
                If OutFolder <> "" And bModelOpened Then
                    ExecuteCommand("SaveFile")
                    Exit Sub
                End If

                SaveFileDialog.DefaultExt = FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "RennoNix3J files|*" & FileExtension

                ' A cancelled dialog leaves bModelOpened, CurrentFile and DataChanged untouched,
                ' and the callers in "NewFile" and "OpenFile" read that as cancellation.
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    bSaving = True
                    Try

                        Dim a As New FlangeWebPlatesBeamsFileExporter
                        a.Save(SaveFileDialog.FileName, Connection)
                        Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) & "    " & SaveFileDialog.FileName
                        ' From here on the chosen path is the current file, so a later "SaveFile"
                        ' writes there without asking. This branch writes no .mdb export.
                        bModelOpened = True
                        CurrentFile = SaveFileDialog.FileName
                        DataChanged = False

                        aflTextBox.Modified = False
                        awTextBox.Modified = False
                        ProjectTextBox.Modified = False
                        ConnectionTextBox.Modified = False
                        gapTextBox.Modified = False
                        aplate_flangeTextBox.Modified = False
                        bplate_flangeTextBox.Modified = False
                        tplate_flangeTextBox.Modified = False

                        aplate_webTextBox.Modified = False
                        bplate_webTextBox.Modified = False
                        tplate_webTextBox.Modified = False
                    Finally
                        bSaving = False
                    End Try

                End If


            Case "ShowResults"
                '1.Check if there are any loads
                If Connection.LoadCases.Count = 0 Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Δεν υπάρχει φόρτιση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please insert Load cases", "No loads have been given", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If

                ' When Outputs is Nothing there are no results to export, so the user is asked to
                ' calculate first.
                If Connection.Outputs Is Nothing Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Δεν έχουν γίνει οι υπολογισμοί", "Εκτελέστε υπολογισμούς", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Please calculate the connection first", "Calculate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If

                ' Moving the focus makes any text box still being edited lose focus, so its
                ' LostFocus handler commits the pending value before the export reads Connection.
                GroupBox1.Focus()

                ' The dialog returns either "all load cases" or a single case name, and both are
                ' passed on to the results export.
                Dim b As New LoadCases
                Dim AllLoadCases As Boolean
                Dim LoadCaseName As String


                b.LanguageIsGreek = LanguageIsGreek
                b.connection = Connection

                If b.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    AllLoadCases = b.AllLoadCases
                    LoadCaseName = b.LoadCaseName

                    ' Any exception during the export shows its message, and the print form is
                    ' not opened.
                    Try

                        '##############################################################################
                        'Export to Microsoft Access
                        '##############################################################################
                        Dim e As FlangeWebPlatesBeamsMDB_Exporter
                        ' Without an output folder the exporter receives empty path arguments, and
                        ' MDBPath below is left empty as well.
                        If OutFolder <> "" Then
                            e = New FlangeWebPlatesBeamsMDB_Exporter(Connection, OutFolder & "\mdb", Connection.ConnectionName & ".mdb", "")
                        Else
                            e = New FlangeWebPlatesBeamsMDB_Exporter(Connection, "", "", "")
                        End If
                        e.Member("Member", Connection.Data.Beam)
                        e.Other("Other", Connection)
                        e.Bolt("WebBolt", Connection.Data.WebBolts)
                        e.Bolt("FlangeBolt", Connection.Data.FlangeBolts)
                        e.PlateBolts("WebPlateBolts", Connection.Data.WebPlate)
                        e.PlateBolts("FlangePlateBolts", Connection.Data.FlangePlate)
                        ' Here the results follow the dialog's choice, unlike the save path, which
                        ' always exports every load case.
                        e.Outputs("LoadCases", "Results", Connection, AllLoadCases, LoadCaseName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try


                    'Results Form = Microsoft Access Print Form
                    Dim f As New WaitForm(LanguageIsGreek)
                    ' The wait form stays up only while PrintForm is being constructed and is
                    ' closed before the print form appears.
                    f.Show()
                    Dim MDBPath As String
                    If OutFolder = "" Then
                        MDBPath = ""
                    Else
                        MDBPath = OutFolder & "\mdb\" & Connection.ConnectionName & ".mdb"
                    End If
                    ' The templates folder sits beside the startup folder: a startup path of
                    ' C:\App\bin gives C:\App\mdb_templates.
                    Dim DesignForm As New PrintForm(System.Windows.Forms.Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", LanguageIsGreek, MDBPath)
                    f.Close()
                    DesignForm.Show()

                Else
                    Exit Sub
                End If

            Case "DXF"
                'Do not allow saving to dxf if the version is DEMO
                If DEMO Then
                    If LanguageIsGreek Then
                        MessageBox.Show("Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dfx αρχείο", "Demo έκδοση", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("You can not create .dxf files in the demo version", "Demo version", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
                Export_to_DXF()
            Case "Calculate"
                ' The focus change commits any value still being typed, so the error list checked
                ' below is current.
                GroupBox1.Focus()
                ' Each line in InputErrors1 counts as an input error. The user may still choose to
                ' calculate anyway.
                If InputErrors1.Lines.Count > 0 Then
                    If LanguageIsGreek Then
                        If MessageBox.Show("Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "Σφάλματα", MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    Else
                        If MessageBox.Show("There are input errors! Do you want to continue anyway?", "Warnings", MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If

                End If
                Connection.Calculate()

                'Go through the outputs of the connection and if there are failed combos add 1 to the appropriate combobox
                Dim i As Integer = 0
                FailComboBox.Items.Clear()
                For Each output As FlangeWebPlatesBeamsOutputs In Connection.Outputs
                    If output.ComboFails Then
                        FailComboBox.Items.Add(CType(Connection.LoadCases(i), LoadCaseMNV).ID)
                    End If
                    i = i + 1
                Next
                ' If any case fails, the first failing case is selected in the combo box;
                ' otherwise row 1 is chosen and ShowOutputs displays it directly.
                If FailComboBox.Items.Count >= 1 Then
                    FailComboBox.SelectedIndex = 0
                Else
                    SelectedLoadCaseRow = 1
                    ShowOutputs()
                End If

                TabControl1.SelectedIndex = 0


            ' The "Predesign" command is accepted but does nothing.
            Case "Predesign"

            Case "Draw"
                ' Drawing is skipped while a file is being opened, loaded or saved, because the
                ' model may be half-filled or mid-write at that time.
                If bOpening Or bLoading Or bSaving Then Exit Sub
                DrawForm.Draw(6, LanguageIsGreek)
        End Select

    End Sub
    ''' <summary>
    ''' Binds each text box's Text and the weld box's Checked to the current Connection.Data.
    ''' RemoveDataBindings must run first, because WinForms throws when a second binding targets the
    ''' same property of a control.
    ''' </summary>
    Private Sub AddDataBindings()

        gapTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "gap"))
        awTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "aw"))
        aflTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "afl"))
        aplate_webTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "aplate_web"))
        bplate_webTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "bplate_web"))
        tplate_webTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "tplate_web"))
        aplate_flangeTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "aplate_flange"))
        bplate_flangeTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "bplate_flange"))
        tplate_flangeTextBox.DataBindings.Add(New Binding("Text", Me.Connection.Data, "tplate_flange"))
        LeftWeldsCheckBox.DataBindings.Add(New Binding("Checked", Me.Connection.Data, "LeftWelds"))

    End Sub
    ''' <summary>
    ''' Clears exactly the controls AddDataBindings binds. The LostFocus handlers check
    ''' DataBindings.Count so they still work while these are cleared.
    ''' </summary>
    Private Sub RemoveDataBindings()

        gapTextBox.DataBindings.Clear()
        awTextBox.DataBindings.Clear()
        aflTextBox.DataBindings.Clear()
        aplate_webTextBox.DataBindings.Clear()
        bplate_webTextBox.DataBindings.Clear()
        tplate_webTextBox.DataBindings.Clear()
        aplate_flangeTextBox.DataBindings.Clear()
        bplate_flangeTextBox.DataBindings.Clear()
        tplate_flangeTextBox.DataBindings.Clear()
        LeftWeldsCheckBox.DataBindings.Clear()

    End Sub


    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.LostFocus

        ' Modified is True only after the user typed in the box, so merely tabbing through it
        ' changes nothing.
        If ConnectionTextBox.Modified Then
            ConnectionTextBox.Modified = False
            DataChanged = True

            Connection.ConnectionName = ConnectionTextBox.Text
            GetInputErrors()
        End If
    End Sub

    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.LostFocus

        If ProjectTextBox.Modified Then
            ProjectTextBox.Modified = False
            DataChanged = True

            Connection.ProjectName = ProjectTextBox.Text
            GetInputErrors()
        End If

    End Sub


#End Region

#Region "Beam"


    ''' <summary>
    ''' Every bound box follows the same pattern: keep the old value, push the text into Data with
    ''' EndCurrentEdit, then compare. The gap feeds the width of both plates as (plate width - gap)
    ''' / 2.
    ''' </summary>
    Private Sub gapTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles gapTextBox.LostFocus
        Dim value As String = Connection.Data.gap

        ' With the bindings removed, as during opening, there is nothing to commit, and indexing
        ' DataBindings("Text") would fail.
        If gapTextBox.DataBindings.Count > 0 Then _
          gapTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        ' The Modified test also catches typing that parses to the same value, so that input still
        ' marks the model as changed.
        If Connection.Data.gap <> value Or gapTextBox.Modified Then
            gapTextBox.Modified = False
            DataChanged = True
            ' The gap has already been committed at this point; with aplate_web 300 and gap 10 the
            ' web plate width becomes (300 - 10) / 2 = 145.
            Connection.Data.WebPlate.width = (Connection.Data.aplate_web - Connection.Data.gap) / 2
            ' PlateBolts1 shows the web plate and PlateBolts2 the flange plate; LoadValues
            ' refreshes each control after its plate is changed.
            PlateBolts1.LoadValues(Connection.Data.WebPlate)
            Connection.Data.FlangePlate.width = (Connection.Data.aplate_flange - Connection.Data.gap) / 2
            PlateBolts2.LoadValues(Connection.Data.FlangePlate)
            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub

    ''' <summary>
    ''' afl feeds no derived plate value, so a change only marks the model, refreshes errors and
    ''' redraws.
    ''' </summary>
    Private Sub aflTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aflTextBox.LostFocus
        Dim value As Double = Connection.Data.afl

        If aflTextBox.DataBindings.Count > 0 Then _
          aflTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.afl <> value Or aflTextBox.Modified Then
            aflTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub

    ''' <summary>
    ''' Like afl, aw only marks the model, refreshes errors and redraws.
    ''' </summary>
    Private Sub awTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles awTextBox.LostFocus
        Dim value As Double = Connection.Data.aw

        If awTextBox.DataBindings.Count > 0 Then _
          awTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.aw <> value Or awTextBox.Modified Then
            awTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Only the web plate depends on aplate_web: with aplate_web 250 and gap 10 its width becomes
    ''' 120.
    ''' </summary>
    Private Sub aplate_webTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aplate_webTextBox.LostFocus
        Dim value As Double = Connection.Data.aplate_web

        If aplate_webTextBox.DataBindings.Count > 0 Then _
          aplate_webTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.aplate_web <> value Or aplate_webTextBox.Modified Then
            aplate_webTextBox.Modified = False
            DataChanged = True

            Connection.Data.WebPlate.width = (Connection.Data.aplate_web - Connection.Data.gap) / 2
            PlateBolts1.LoadValues(Connection.Data.WebPlate)

            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub
    ''' <summary>
    ''' The web plate height is copied directly from bplate_web, and then the web plate control is
    ''' refreshed.
    ''' </summary>
    Private Sub bplate_webTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bplate_webTextBox.LostFocus
        Dim value As Double = Connection.Data.bplate_web

        If bplate_webTextBox.DataBindings.Count > 0 Then _
          bplate_webTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.bplate_web <> value Or bplate_webTextBox.Modified Then
            bplate_webTextBox.Modified = False
            DataChanged = True

            Connection.Data.WebPlate.height = Connection.Data.bplate_web
            PlateBolts1.LoadValues(Connection.Data.WebPlate)

            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub
    ''' <summary>
    ''' The web plate thickness is copied directly from tplate_web.
    ''' </summary>
    Private Sub tplate_webTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tplate_webTextBox.LostFocus
        Dim value As Double = Connection.Data.tplate_web

        If tplate_webTextBox.DataBindings.Count > 0 Then _
          tplate_webTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()


        If Connection.Data.tplate_web <> value Or tplate_webTextBox.Modified Then
            tplate_webTextBox.Modified = False
            DataChanged = True

            Connection.Data.WebPlate.thickness = Connection.Data.tplate_web
            PlateBolts1.LoadValues(Connection.Data.WebPlate)

            GetInputErrors()
            ExecuteCommand("Draw")

        End If


    End Sub
    ''' <summary>
    ''' This is the flange counterpart of aplate_web: with aplate_flange 200 and gap 10 the flange
    ''' plate width becomes 95.
    ''' </summary>
    Private Sub aplate_flangeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aplate_flangeTextBox.LostFocus
        Dim value As Double = Connection.Data.aplate_flange

        If aplate_flangeTextBox.DataBindings.Count > 0 Then _
          aplate_flangeTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.aplate_flange <> value Or aplate_flangeTextBox.Modified Then
            aplate_flangeTextBox.Modified = False
            DataChanged = True

            Connection.Data.FlangePlate.width = (Connection.Data.aplate_flange - Connection.Data.gap) / 2
            PlateBolts2.LoadValues(Connection.Data.FlangePlate)

            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub
    ''' <summary>
    ''' The flange plate height is copied directly from bplate_flange.
    ''' </summary>
    Private Sub bplate_flangeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles bplate_flangeTextBox.LostFocus
        Dim value As Double = Connection.Data.bplate_flange

        If bplate_flangeTextBox.DataBindings.Count > 0 Then _
          bplate_flangeTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.bplate_flange <> value Or bplate_flangeTextBox.Modified Then
            bplate_flangeTextBox.Modified = False
            DataChanged = True

            Connection.Data.FlangePlate.height = Connection.Data.bplate_flange
            PlateBolts2.LoadValues(Connection.Data.FlangePlate)


            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub
    ''' <summary>
    ''' The flange plate thickness is copied directly from tplate_flange.
    ''' </summary>
    Private Sub tplate_flangeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tplate_flangeTextBox.LostFocus
        Dim value As Double = Connection.Data.tplate_flange

        If tplate_flangeTextBox.DataBindings.Count > 0 Then _
          tplate_flangeTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        If Connection.Data.tplate_flange <> value Or tplate_flangeTextBox.Modified Then
            tplate_flangeTextBox.Modified = False
            DataChanged = True

            Connection.Data.FlangePlate.thickness = Connection.Data.tplate_flange
            PlateBolts2.LoadValues(Connection.Data.FlangePlate)

            GetInputErrors()
            ExecuteCommand("Draw")

        End If

    End Sub
    ''' <summary>
    ''' Every change of the box marks the model as changed, including changes that do not come from
    ''' the user. GroupBox5, which holds the weld inputs, is shown only while left welds are on.
    ''' </summary>
    Private Sub LeftWeldsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftWeldsCheckBox.CheckedChanged
        If LeftWeldsCheckBox.DataBindings.Count > 0 Then _
            LeftWeldsCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()

        LeftWeldsCheckBox.Invalidate()
        DataChanged = True
        GetInputErrors()
        If LeftWeldsCheckBox.Checked Then
            GroupBox5.Visible = True
            ' LeftWelds is also set explicitly here, so Data matches the box even when no binding
            ' is present.
            Connection.Data.LeftWelds = True
        Else
            GroupBox5.Visible = False
            Connection.Data.LeftWelds = False
        End If
        ExecuteCommand("Draw")

    End Sub

    ''' <summary>
    ''' The grid's list is cloned into Connection, so later grid edits reach the model only through
    ''' the next Changes event.
    ''' </summary>
    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        Me.DataChanged = True
        Me.Connection.LoadCases.Clear()
        Me.Connection.LoadCases = LoadCasesGrid1.al.Clone
    End Sub
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        ' Changes raised while LoadData fills the controls during opening are ignored, so loaded
        ' values are not treated as edits.
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            ' Copies the control's values into the existing Beam object of Data rather than
            ' replacing that object.
            MemberControl1.values.CopyTo(.Beam)
        End With
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            ' The first bolts control holds the web bolts and the second the flange bolts.
            BoltsControl1.values.CopyTo(.WebBolts)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    Private Sub BoltsControl2_Changes() Handles BoltsControl2.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            BoltsControl2.values.CopyTo(.FlangeBolts)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    'PlateBolts1
    Private Sub PlateBolts1_Changes() Handles PlateBolts1.Changes
        ' Values edited in the web plate control are copied back into Data.WebPlate, the same
        ' object the web text box handlers update before calling LoadValues.
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            PlateBolts1.values.CopyTo(.WebPlate)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub
    'PlateBolts2
    Private Sub PlateBolts2_Changes() Handles PlateBolts2.Changes
        ' The flange plate control feeds Data.FlangePlate in the same way as the web plate control
        ' feeds WebPlate.
        If bOpening Then Exit Sub
        DataChanged = True
        With Connection.Data
            PlateBolts2.values.CopyTo(.FlangePlate)
        End With

        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Returns True only when the license file validates and the RennoNix3JSTD flag is set. Any
    ''' exception is treated as having no license. ShowMessages controls whether the demo-mode
    ''' warning appears.
    ''' </summary>
    Private Function CheckHasp(ByVal ShowMessages As Boolean) As Boolean
        Try
            Dim path As String
            Dim NewString As String

            ' Goes two folders up from the startup folder for the license file, so a startup path
            ' of C:\P\App\bin gives C:\P\data.lic.
            path = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            NewString = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar))
            NewString = NewString & "\data.lic"

            Dim validated As Boolean
            Dim v As LicenseValidator.Validator = New LicenseValidator.Validator
            validated = v.Validate(NewString)

            ' The license counts only when validation succeeds and the validator's flag is also
            ' set; anything else means demo mode.
            If validated And v.RennoNix3JSTD Then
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

            ' An exception is handled like a failed validation: the same optional message is shown
            ' and the function returns False.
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

End Class
