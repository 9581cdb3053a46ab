Imports System.Math
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataChanged is set by edits and cleared by a save or a successful open. bModelOpened is
    ''' True once the connection has a file, so SaveFile falls back to Save As while it is False.
    ''' bOpening keeps the Changes handlers and Draw quiet while a file is being loaded.
    ''' </summary>
    Private DataChanged As Boolean
    Private bModelOpened As Boolean
    Private bOpening As Boolean
    Private FileExtension As String
    Private CurrentFile As String
    Private SelectedLoadCaseRow As Integer
    Private DEMO As Boolean
    Private OutFolder As String = ""

    ''' <summary>
    ''' The default connection: an IPE300 beam on the flange of an HE300B column, with the plate,
    ''' weld and M20 8.8 bolts of the data classes, S235 plate and one load case "1" of 0 kN. The
    ''' member controls take the sections' dimensions from the section table into Data.
    ''' </summary>
    Private Sub LoadDefaults()
        With Connection.Data
            .Beam.isI = True
            .Beam.SectionName = "IPE300"

            .Column.isH = True
            .Column.SectionName = "HE300B"

            .Plate.fy = 235
            .Plate.fu = 360
            .Plate.e2tonos = 40
        End With
        Connection.LoadCases.Add(New UILibrary.LoadCaseV("1", 0))
        PlateBolts1.values.PlateDimsEnabled = True
        LoadData()
        SwitchToEnglish()
        DataChanged = False
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DEMO = Not CheckHasp()
        If DEMO Then
            ' The title keeps four trailing spaces: open and save put the file path after them.
            Me.Text = "Beam to column connection with plate [DEMO version]    "
        Else
            Me.Text = "Beam to column connection with plate    "
        End If

        ' The error panel starts collapsed at the width Timer1 shrinks it back to.
        TabControl2.Size = New System.Drawing.Size(30, 160)
        GetInputErrors()
        DataChanged = False

        DrawForm.Owner = Me
        SetGroupBoxesPosition()
        ExecuteCommand("Draw")
        ' TaoForm's Load runs its render loop and never returns; from here on every event is
        ' handled through the DoEvents calls inside that loop.
        DrawForm.Show()
    End Sub

    Public Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case "OpenFile"
                If DataChanged Then
                    Select Case MessageBox.Show(If(LanguageIsGreek, "Να αποθηκευτούν οι αλλαγές που έγιναν;", "Do you want to save the changes you made to your project?"), If(LanguageIsGreek, "Αποθήκευση", "Save"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFile")
                            If DataChanged Then Exit Sub
                        Case DialogResult.Cancel
                            Exit Sub
                    End Select
                End If

                bOpening = True
                OpenFileDialog.DefaultExt = Me.FileExtension
                OpenFileDialog.AddExtension = True
                OpenFileDialog.Filter = "Beam to column plate files|*" & Me.FileExtension
                If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                    Dim loader As New BeamColumnPlateFileLoader
                    Try
                        loader.Open(OpenFileDialog.FileName, Me.Connection)
                        Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    ")) & "    " & OpenFileDialog.FileName
                        LoadData()
                        CurrentFile = OpenFileDialog.FileName
                        bModelOpened = True
                        DataChanged = False
                    Catch
                        MessageBox.Show(If(LanguageIsGreek, "Το αρχείο δεν είναι έγκυρο.", "Invalid file format"), If(LanguageIsGreek, "Σφάλμα", "Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                bOpening = False
                GetInputErrors()
                ExecuteCommand("Draw")

            Case "SaveFile"
                If bModelOpened Then
                    Dim exporter As New BeamColumnPlateFileExporter
                    exporter.Save(CurrentFile, Connection)
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    ")) & "    " & CurrentFile
                    DataChanged = False
                Else
                    ExecuteCommand("SaveFileAs")
                End If

            Case "SaveFileAs"
                SaveFileDialog.DefaultExt = Me.FileExtension
                SaveFileDialog.AddExtension = True
                SaveFileDialog.Filter = "Beam to column plate files|*" & Me.FileExtension
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    CurrentFile = SaveFileDialog.FileName
                    bModelOpened = True
                    ExecuteCommand("SaveFile")
                End If

            Case "ShowResults"
                If Connection.LoadCases.Count = 0 Then
                    MessageBox.Show(If(LanguageIsGreek, "Παρακαλώ εισάγετε συνδυασμούς φόρτισης", "Please insert Load cases"), If(LanguageIsGreek, "Δεν υπάρχει φόρτιση", "No loads have been given"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Connection.Outputs Is Nothing Then
                    MessageBox.Show(If(LanguageIsGreek, "Δεν έχουν γίνει οι υπολογισμοί", "Please calculate the connection first"), If(LanguageIsGreek, "Εκτελέστε υπολογισμούς", "Calculate"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim frm As New UILibrary.LoadCases()
                frm.LanguageIsGreek = Me.LanguageIsGreek
                frm.connection = Me.Connection
                If frm.ShowDialog() = DialogResult.OK Then
                    ' The exporter copies the template mdb_templates\BeamColumnPlate.mdb and fills
                    ' it through Jet; a missing template or provider ends the export here.
                    Try
                        Dim mdb_export As BeamColumnPlateMDB_Exporter
                        If Me.OutFolder <> "" Then
                            mdb_export = New BeamColumnPlateMDB_Exporter(Me.Connection, Me.OutFolder & "\" & "mdb", Me.Connection.ConnectionName & ".mdb", "")
                        Else
                            mdb_export = New BeamColumnPlateMDB_Exporter(Me.Connection, "", "", "")
                        End If
                        mdb_export.Member("Beam", Me.Connection.Data.Beam)
                        mdb_export.Member("Column", Me.Connection.Data.Column)
                        mdb_export.Bolt("Bolt", Me.Connection.Data.Bolts)
                        mdb_export.PlateBolts("PlateBolts", Me.Connection.Data.Plate)
                        mdb_export.Other("Other", Me.Connection)
                        mdb_export.Outputs("LoadCases", "Results", Me.Connection, frm.AllLoadCases, frm.LoadCaseName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, If(LanguageIsGreek, "Σφάλμα", "Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    Dim wait As New WaitForm(LanguageIsGreek)
                    wait.Show()
                    Dim MDB As String = ""
                    If Me.OutFolder <> "" Then MDB = Me.OutFolder & "\" & "mdb" & "\" & Connection.ConnectionName & ".mdb"
                    Dim childform As New PrintForm( _
                            Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates", _
                            LanguageIsGreek, MDB)
                    wait.Close()
                    childform.Show()
                End If

            Case "DXF"
                If Me.DEMO Then
                    MessageBox.Show(If(LanguageIsGreek, "Στην έκδοση demo δεν είναι δυνατή η εξαγωγή σε .dxf αρχείο", "You can not create .dxf files in the demo version"), If(LanguageIsGreek, "Demo έκδοση", "Demo version"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If SaveDXFFile.ShowDialog() = DialogResult.OK Then Export_to_DXF(SaveDXFFile.FileName)

            Case "Calculate"
                If Me.InputErrors1.Lines.Count > 0 Then
                    If MessageBox.Show(If(LanguageIsGreek, "Υπάρχουν σφάλματα στην εισαγωγή δεδομένων! Θέλετε να προχωρήσετε οπωσδήποτε;", "There are input errors! Do you want to continue anyway?"), If(LanguageIsGreek, "Σφάλματα", "Warnings"), MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                End If

                Connection.Calculate()
                ListFailures()
                TabControl1.SelectedIndex = 0

            Case "Draw"
                If bOpening Then Exit Sub
                knot.connection = Me.Connection
                Me.DrawForm.Draw(5, Me.LanguageIsGreek)
        End Select
    End Sub

    ''' <summary>
    ''' Lists the IDs of the failing load cases (Outputs holds one entry per load case, in order)
    ''' and shows the first failing case, or the first case when none fails.
    ''' </summary>
    Private Sub ListFailures()
        Dim i As Integer = 0
        FailComboBox.Items.Clear()
        For Each o As BeamColumnPlateOutputs In Connection.Outputs
            If o.ComboFails Then FailComboBox.Items.Add(CType(Connection.LoadCases(i), UILibrary.LoadCaseV).ID)
            i += 1
        Next
        If FailComboBox.Items.Count >= 1 Then
            FailComboBox.SelectedIndex = 0
        Else
            SelectedLoadCaseRow = 1
            ShowOutputs()
        End If
    End Sub

    ''' <summary>
    ''' Shows the strengths and ratios of the load case in row SelectedLoadCaseRow (1-based).
    ''' </summary>
    Private Sub ShowOutputs()
        If Connection.Outputs Is Nothing OrElse SelectedLoadCaseRow < 1 OrElse SelectedLoadCaseRow > Connection.Outputs.Count Then Exit Sub
        SelectedLoadCaseLabel.Text = CType(Connection.LoadCases(SelectedLoadCaseRow - 1), UILibrary.LoadCaseV).ID
        Dim lines As New ArrayList
        Dim Add = Sub(name As String, nameGR As String, strength As Double, ratio As Double)
                      If LanguageIsGreek Then
                          lines.Add("Αντοχή " & nameGR & ": " & Round(strength, 3))
                          lines.Add("Λόγος αστοχίας " & nameGR & ": " & Round(ratio, 3) & If(ratio > 1, "  ΑΣΤΟΧΕΙ", ""))
                      Else
                          lines.Add(name & " strength: " & Round(strength, 3))
                          lines.Add(name & " capacity: " & Round(ratio, 3) & If(ratio > 1, "  FAILS", ""))
                      End If
                  End Sub
        With CType(Connection.Outputs(SelectedLoadCaseRow - 1), BeamColumnPlateOutputs)
            Add("Bolts shear", "κοχλιών σε διάτμηση", .BoltsShearStrength, .BoltsShearCapacity)
            Add("Bearing", "κοχλιών σε σύνθλιψη άντυγας", .BearingStrength, .BearingCapacity)
            Add("Weld shear", "συγκόλλησης σε διάτμηση", .WeldShearStrength, .WeldShearCapacity)
            Add("Weld direct", "συγκόλλησης σε ορθή τάση", .WeldDirectStrength, .WeldDirectCapacity)
            Add("Plate block shear", "ελάσματος σε απόσχιση τεμαχίου", .DivulsionPlateStrength, .DivulsionPlateCapacity)
            Add("Beam block shear", "δοκού σε απόσχιση τεμαχίου", .DivulsionBeamStrength, .DivulsionBeamCapacity)
            If Connection.Data.Column.isO Then Add("Tube column axial", "κοίλου υποστυλώματος σε αξονική δύναμη", .TuboColumnAxialStrength, .TuboColumnAxialCapacity)
        End With
        OutputsTextBox.Lines = CType(lines.ToArray(GetType(String)), String())
    End Sub

    ''' <summary>
    ''' Fills the input controls, the grid and the failure list from Connection, at the start and
    ''' after a file was opened (Connection is then a new object, so the weld box is bound anew).
    ''' At the start the member controls' Changes bring the tabled section dimensions into Data;
    ''' while a file opens, bOpening keeps the file's values.
    ''' </summary>
    Private Sub LoadData()
        RemoveDataBindings()
        AddDataBindings()
        MemberControl1.LoadValues(Connection.Data.Beam)
        MemberControl2.LoadValues(Connection.Data.Column)
        PlateBolts1.LoadValues(Connection.Data.Plate)
        BoltsControl1.LoadValues(Connection.Data.Bolts)
        LoadCasesGrid1.LoadValues(Connection.LoadCases)
        FailComboBox.Items.Clear()
        OutputsTextBox.Clear()
        SelectedLoadCaseLabel.Text = ""
        If Connection.Outputs IsNot Nothing Then ListFailures()
    End Sub

    ''' <summary>
    ''' True only when the licence file two folders above the startup folder validates and holds
    ''' this product; any failure means demo mode.
    ''' </summary>
    Private Function CheckHasp() As Boolean
        Try
            Dim temp As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar))
            Dim dir As String = temp.Substring(0, temp.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\data.lic"
            Dim validator As New LicenseValidator.Validator()
            Return validator.Validate(dir) And validator.RennoNix3JSTD
        Catch
            Return False
        End Try
    End Function

#Region "eventHandlers"

    Private Sub LoadCasesGrid1_Changes() Handles LoadCasesGrid1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        ' A shallow clone: the list is new, the LoadCaseV items are shared with the grid.
        Connection.LoadCases = CType(LoadCasesGrid1.al.Clone, ArrayList)
        GetInputErrors()
    End Sub

    Private Sub AddDataBindings()
        aTextBox.DataBindings.Add(New Binding("Text", Connection.Data, "a"))
    End Sub

    Private Sub RemoveDataBindings()
        aTextBox.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' Each input control's Changes copies its values into Connection.Data, then checks the input
    ''' and redraws.
    ''' </summary>
    Private Sub MemberControl1_Changes() Handles MemberControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        MemberControl1.values.CopyTo(Connection.Data.Beam)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub MemberControl2_Changes() Handles MemberControl2.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        MemberControl2.values.CopyTo(Connection.Data.Column)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub PlateBolts1_Changes() Handles PlateBolts1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        PlateBolts1.values.CopyTo(Connection.Data.Plate)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    Private Sub BoltsControl1_Changes() Handles BoltsControl1.Changes
        If bOpening Then Exit Sub
        DataChanged = True
        BoltsControl1.values.CopyTo(Connection.Data.Bolts)
        GetInputErrors()
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' EndCurrentEdit pushes the typed weld size into Connection.Data.a before it is checked.
    ''' </summary>
    Private Sub aTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles aTextBox.LostFocus
        If aTextBox.DataBindings.Count > 0 Then aTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        If aTextBox.Modified Then
            aTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwitchToGreek()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwitchToEnglish()
    End Sub

    ''' <summary>
    ''' Slides the error panel 40 px per tick with its right edge on Panel2's right edge, between
    ''' 30 (closed) and 340 (open).
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ShowErrors Then
            errorPanelWidth += 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Timer1.Stop()
            End If
        Else
            errorPanelWidth -= 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Timer1.Stop()
            End If
        End If
        TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
        TabControl2.Size = New Size(errorPanelWidth, 160)
    End Sub

    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors Then
            HideInputErrors()
        Else
            ShowInputErrors()
        End If
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetGroupBoxesPosition()
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        SetGroupBoxesPosition()
    End Sub

    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        SetGroupBoxesPosition()
    End Sub

    Private Sub toolbar1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ' Each toolbar item's Tag holds the command name.
        ExecuteCommand(CStr(e.ClickedItem.Tag))
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExecuteCommand("OpenFile")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ExecuteCommand("SaveFileAs")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExecuteCommand("SaveFile")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ExecuteCommand("DXF")
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click, Button1.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ExecuteCommand("ShowResults")
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Connection.Outputs IsNot Nothing AndAlso SelectedLoadCaseRow < Connection.Outputs.Count Then
            SelectedLoadCaseRow += 1
            ShowOutputs()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If SelectedLoadCaseRow > 1 Then
            SelectedLoadCaseRow -= 1
            ShowOutputs()
        End If
    End Sub

    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim i As Integer = 0
        For Each lc As UILibrary.LoadCaseV In Connection.LoadCases
            If lc.ID = FailComboBox.Text Then
                SelectedLoadCaseRow = i + 1
                ShowOutputs()
            End If
            i += 1
        Next
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If DataChanged Then
            Select Case MessageBox.Show(If(LanguageIsGreek, "Να αποθηκευτούν οι αλλαγές που έγιναν;", "Do you want to save the changes you made to your project?"), If(LanguageIsGreek, "Αποθήκευση", "Save"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    ExecuteCommand("SaveFile")
                    e.Cancel = DataChanged
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
        ' The drawing window's render loop ends only with the application.
        If e.Cancel = False Then DrawForm.close_me()
    End Sub

#End Region

End Class
