' Handles language switching and event wiring for the beam-to-column double-cleat connection
' editor. SwitchToEnglish and SwitchToGreek relabel the form's own controls, give each child
' editor its caption before telling it to switch, set LanguageIsGreek for other handlers to read,
' and rebuild the input-error list. Form1_Load fills Connection.Data with default sections and
' bolt settings, may then replace them from a file named on the command line or an example file
' beside the executable, and picks the language from the current culture. The other handlers pass
' menu, toolbar and button clicks to ExecuteCommand by command name, step through load cases,
' animate the error panel and ask about unsaved changes on close.
Imports System.Drawing
Imports System.Collections
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Diagnostics
Imports EvlaVo
Imports UILibrary
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels everything SwitchToGreek covers, with English text. LanguageIsGreek is set first
    ''' because the help, manual, about-box, file-error and closing handlers pick their text or file
    ''' from it.
    ''' </summary>
    Private Sub SwitchToEnglish()
        LanguageIsGreek = False
        Button5.Text = "Draw"
        toolbar1.Items(0).ToolTipText = "Open"
        toolbar1.Items(1).ToolTipText = "Save"
        toolbar1.Items(2).ToolTipText = "Export to .dxf"
        toolbar1.Items(3).ToolTipText = "Show results"

        MenuItem1.Text = "File"
        MenuItem3.Text = "Open"
        MenuItem4.Text = "Save As"
        MenuItem5.Text = "Save"
        MenuItem6.Text = "Export to .dxf"
        MenuItem9.Text = "Exit"
        MenuItem10.Text = "Connection"
        MenuItem11.Text = "Calculate"
        MenuItem12.Text = "Show results"
        MenuItem8.Text = "Help"
        MenuItem13.Text = "About"
        MenuItem14.Text = "Language"
        MenuItem15.Text = "Greek"
        MenuItem15.Checked = False
        MenuItem16.Text = "English"
        MenuItem16.Checked = True
        MenuItem17.Text = "Analysis reference and verification examples"
        MenuItem18.Text = "User manual"
        GroupBox2.Text = "Actions"
        Button1.Text = "Calculate"
        Button2.Text = "Predesign"
        TabPage1.Text = "Results"
        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"

        GroupBox1.Text = "Connection's properties"
        TabControl2.TabPages(0).Text = "Input errors"

        ToolStripMenuItem3.Text = "Tecnical Notes"

        ' The title is built as name, four spaces, then CurrentFile. The file-open code in
        ' Form1_Load relies on that last four-space run to cut off the old path and append the new
        ' one. With no file loaded, the title simply ends in the four spaces.
        If DEMO Then
            Text = "RennoNix3J - Beam Column Connection with double cleat [DEMO Version]    " & CurrentFile
        Else
            Text = "RennoNix3J - Beam Column Connection with double cleat    " & CurrentFile
        End If

        Label19.Text = "Load case"

        FailCombosLabel.Text = "Combinations that fail:"
        FailureLabel.Text = "None of the combinations fails"

        ConnectionOnFlangeCheckbox.Text = "Column major axis connection"
        BoltedConnectionOnBeamCheckBox.Text = "Bolted connection on beam's web"

        TabPage1.Text = "Results"
        TabPage7.Text = "Column"
        TabPage2.Text = "Beam"
        TabPage4.Text = "Steel Angles"
        TabPage3.Text = "Bolts"
        TabPage8.Text = "Column connection"
        TabPage5.Text = "Beam connection"

        ' Each child editor gets its English caption before its own SwitchToEnglish runs, so the
        ' switch can use the new caption.
        MemberControl1.values.TextEN = "Beam"
        MemberControl1.SwitchToEnglish()

        MemberControl2.values.TextEN = "Column"
        MemberControl2.SwitchToEnglish()

        BoltsControl1.values.TextEN = "Bolts"
        BoltsControl1.SwitchToEnglish()

        LoadCasesGrid1.TextEn = "Load cases (kN units)"
        LoadCasesGrid1.SwitchToEnglish()

        PlateBolts1.values.TextEN = "Cleat bolts on beam"
        PlateBolts1.SwitchToEnglish()

        PlateBolts2.values.TextEN = "Cleat bolts on column"
        PlateBolts2.SwitchToEnglish()

        LegChannels1.values.TextEN = "Angles section"
        LegChannels1.SwitchToEnglish()

        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()


        GroupBox7.Text = "Angles"
        Label25.Text = "Moment strength"
        Label24.Text = "Moment capacity"
        Label32.Text = "Shear strength"
        Label33.Text = "Shear capacity"

        GroupBox6.Text = "Connection on column"
        Label16.Text = "Bolts shear strength"
        Label14.Text = "Bolts shear capaciy"
        Label28.Text = "Bolts bearing strength"
        Label7.Text = "Bolts bearing capacity"
        Label18.Text = "Shear block strength of angle on column"
        Label35.Text = "Shear block capacity of angle on column"

        GroupBox8.Text = "Connection on beam"
        Label41.Text = "Bolts shear strength"
        Label40.Text = "Bolts shear capaciy"
        Label44.Text = "Bolts bearing strength"
        Label39.Text = "Bolts bearing capacity"
        Label37.Text = "Shear block strength of angle on beam"
        Label36.Text = "Shear block capacity of angle on beam"
        Label47.Text = "Shear block strength of beam"
        Label45.Text = "Shear block capacity of beam"

        GroupBox9.Text = "Connection on beam"
        Label56.Text = "Weld's strength"
        Label55.Text = "Weld's capacity"

        ' Runs last, after every label and child editor has switched, so it sees the new
        ' LanguageIsGreek.
        GetInputErrors()
    End Sub
    ''' <summary>
    ''' This is the Greek counterpart of SwitchToEnglish and must cover the same controls. It also
    ''' resets the window title, with the current file's path after it.
    ''' </summary>
    Private Sub SwitchToGreek()
        LanguageIsGreek = True
        Button5.Text = "Σχεδίαση"
        toolbar1.Items(0).ToolTipText = "Άνοιγμα"
        toolbar1.Items(1).ToolTipText = "Αποθήκευση"
        toolbar1.Items(2).ToolTipText = "Εξαγωγή σε .dxf"
        toolbar1.Items(3).ToolTipText = "Εμφάνισε τεύχος"

        MenuItem1.Text = "Αρχείο"
        MenuItem3.Text = "Άνοιγμα"
        MenuItem4.Text = "Αποθήκευση ως"
        MenuItem5.Text = "Αποθήκευση"
        MenuItem6.Text = "Εξαγωγή σε .dxf"
        MenuItem9.Text = "Έξοδος"
        MenuItem10.Text = "Σύνδεση"
        MenuItem11.Text = "Υπολογισμός"
        MenuItem12.Text = "Τεύχος υπολογισμών"
        MenuItem8.Text = "Βοήθεια"
        MenuItem13.Text = "Περί"
        MenuItem14.Text = "Γλώσσα"
        MenuItem15.Text = "Ελληνική"
        MenuItem15.Checked = True
        MenuItem16.Text = "Αγγλική"
        MenuItem16.Checked = False
        MenuItem17.Text = "Εγχειρίδιο ανάλυσης και παραδειγμάτων επιβεβαίωσης"
        MenuItem18.Text = "Εγχειρίδιο χρήσης"
        GroupBox2.Text = "Ενέργειες"
        Button1.Text = "Υπολογισμός"
        Button2.Text = "Προδιαστασιολόγηση"
        TabPage1.Text = "Αποτελέσματα"
        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"

        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        TabControl2.TabPages(0).Text = "Σφάλματα"

        ToolStripMenuItem3.Text = "Τεχνικές οδηγίες"

        If DEMO Then
            Text = "RennoNix3J - Σύνδεση δοκού υποστυλώματος με διπλά γωνιακά [DEMO Version]    " & CurrentFile
        Else
            Text = "RennoNix3J - Σύνδεση δοκού υποστυλώματος με διπλά γωνιακά    " & CurrentFile
        End If

        Label19.Text = "Συνδυασμός φόρτισης"
        ConnectionOnFlangeCheckbox.Text = "Σύνδεση σε πέλμα υποστυλώματος"
        BoltedConnectionOnBeamCheckBox.Text = "Κοχλίωση σε κορμό δοκού"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        TabPage1.Text = "Αποτελέσματα"
        TabPage7.Text = "Υποστύλωμα"
        TabPage2.Text = "Δοκός"
        TabPage4.Text = "Γωνιακά ελάσματα"
        TabPage3.Text = "Κοχλίες"
        TabPage8.Text = "Σύνδεση υποστυλώματος"
        TabPage5.Text = "Σύνδεση δοκού"
        MemberControl1.values.TextGR = "Δοκός"
        MemberControl1.SwitchToGreek()

        MemberControl2.values.TextGR = "Υποστύλωμα"
        MemberControl2.SwitchToGreek()

        BoltsControl1.values.TextGR = "Κοχλίες"
        BoltsControl1.SwitchToGreek()

        LoadCasesGrid1.TextGR = "Συνδυασμοί φόρτισης (kN μονάδες)"
        LoadCasesGrid1.SwitchToGreek()

        PlateBolts1.values.TextGR = "Κοχλίες σε σκέλος γωνιακού επί δοκού"
        PlateBolts1.SwitchToGreek()

        PlateBolts2.values.TextGR = "Κοχλίες σε σκέλος γωνιακού επί υποστυλώματος"
        PlateBolts2.SwitchToGreek()

        LegChannels1.values.TextGR = "Διατομή γωνιακών ελασμάτων"
        LegChannels1.SwitchToGreek()

        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()



        GroupBox7.Text = "Γωνιακά ελάσματα"
        Label25.Text = "Ροπή αντοχής"
        Label24.Text = "Λόγος αστοχίας σε κάμψη"
        Label32.Text = "Τέμνουσα αντοχής"
        Label33.Text = "Λόγος αστοχίας σε διάτμηση"

        GroupBox6.Text = "Σύνδεση υποστυλώματος"
        Label16.Text = "Αντοχή κοχλιών σε διάτμηση"
        Label14.Text = "Λόγος αστοχίας κοχλιών σε διάτμηση"
        Label28.Text = "Αντοχή κοχλιών σε σύνθλιψη άντυγας"
        Label7.Text = "Λόγος αστοχίας κοχλιών σε σύνθλιψη άντυγας"
        Label18.Text = "Αντοχή σκέλους γωνιακού επί υποστυλώματος σε απόσχιση τεμαχίου"
        Label35.Text = "Λόγος αστοχίας σκέλους γωνιακού επί υποστυλώματος σε απόσχιση τεμαχίου"

        GroupBox8.Text = "Σύνδεση δοκού"
        Label41.Text = "Αντοχή κοχλιών σε διάτμηση"
        Label40.Text = "Λόγος αστοχίας κοχλιών σε διάτμηση"
        Label44.Text = "Αντοχή κοχλιών σε σύνθλιψη άντυγας"
        Label39.Text = "Λόγος αστοχίας κοχλιών σε σύνθλιψη άντυγας"
        Label37.Text = "Αντοχή σκέλους γωνιακού επί δοκού σε απόσχιση τεμαχίου"
        Label36.Text = "Λόγος αστοχίας σκέλους γωνιακού επί δοκού σε απόσχιση τεμαχίου"
        Label47.Text = "Αντοχή σε απόσχιση τεμαχίου δοκού"
        Label45.Text = "Λόγος αστοχίας σε απόσχιση τεμαχίου δοκού"

        GroupBox9.Text = "Σύνδεση δοκού"
        Label56.Text = "Αντοχή συγκόλλησης"
        Label55.Text = "Λόγος αστοχίας συγκόλλησης"

        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Startup order matters here: defaults are written into Connection.Data and pushed into their
    ''' editors while bLoading is True; then a file from the command line or the example file may
    ''' replace them; then DEMO limits are applied; the language is chosen last; and the drawing
    ''' window is shown at the end.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' At this point the title is built from whatever DEMO held before the key check on the
        ' next line. The call after the default setup rebuilds the title with the checked value.
        SwitchToGreek()

        ' Timer2 repeats this check every 5000 ms, so losing the key later still puts the form
        ' into DEMO mode.
        DEMO = Not CheckHasp(True)
        Timer2.Interval = 5000
        Timer2.Start()

        bLoading = True
        TabControl1.Height = GroupBox1.Height - 40

        ' Starts the error panel collapsed at width 30, the same lower limit Timer1_Tick stops at.
        TabControl2.Size = New Size(30, 160)
        ' Every page except TabPage1 is shown once and given AutoScroll.
        For Each tab As TabPage In TabControl1.TabPages
            If tab.Name <> "TabPage1" Then
                tab.Show()
                tab.AutoScroll = True
            End If
        Next
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each tab As TabPage In TabControl1.TabPages
            If tab IsNot TabControl1.SelectedTab Then tab.Hide()
        Next


        ' A single placeholder load case with ID "1" and value 0.0 is added, so the list is not
        ' empty before any file loads.
        Connection.LoadCases.Add(New LoadCaseV("1", 0.0))
        DataChanged = False
        TabControl1.SelectedIndex = 1

        SplitContainer1.SplitterDistance = 372
        TabControl1.Width = 360
        PlateBolts1.values.PlateDimsEnabled = False
        PlateBolts2.values.PlateDimsEnabled = False

        Connection.Data.Beam.SectionName = "IPE300"
        MemberControl1.LoadValues(Connection.Data.Beam)

        ' Exactly one of the four shape flags is set, marking the default column as an H section
        ' to match HE300B.
        Connection.Data.Column.isI = False
        Connection.Data.Column.isH = True
        Connection.Data.Column.isO = False
        Connection.Data.Column.isO2 = False
        Connection.Data.Column.SectionName = "HE300B"
        MemberControl2.LoadValues(Connection.Data.Column)

        'set leg channel
        Connection.Data.LegChannel.SectionName = "L90X10"
        LegChannels1.LoadValues(Connection.Data.LegChannel)

        'bolts on beam
        Connection.Data.BoltsOnBeam.e2 = 60
        ' Both bolt groups get the same default e1 and e2 distances. Each group is written into
        ' Connection.Data before LoadValues copies it into its editor.
        Connection.Data.BoltsOnBeam.e2tonos = 60
        Connection.Data.BoltsOnBeam.e1 = 20
        PlateBolts1.LoadValues(Connection.Data.BoltsOnBeam)

        'bolts on column
        Connection.Data.BoltsOnColumn.e2tonos = 60
        Connection.Data.BoltsOnColumn.e2 = 60
        Connection.Data.BoltsOnColumn.e1 = 20
        PlateBolts2.LoadValues(Connection.Data.BoltsOnColumn)
        Connection.Data.Bolts.Type = "M12"
        BoltsControl1.LoadValues(Connection.Data.Bolts)


        ' Rebuilds the title now that DEMO reflects the key check.
        SwitchToGreek()

        DataChanged = False
        bLoading = False

        'Load model
        Dim args() As [String] = System.Environment.GetCommandLineArgs()
        Dim s As String
        If args.GetLength(0) > 1 Then
            s = ""
            For i As Integer = 1 To args.GetLength(0) - 1
                s = s + args(i) + " "
            Next i
            s = s.TrimEnd()
            ' The arguments are rejoined with single spaces, so a path the shell split at spaces
            ' comes back whole, without the trailing space. A leading "-p " means the rest of the text is a model file to
            ' open.
            If s.StartsWith("-p ") Then
                bOpening = True
                Dim loader As New BeamColumnDoubleCleatFileLoader
                Try
                    ' Bindings are removed before the loader overwrites Connection and restored in
                    ' Finally. This way the editors are rebound even when the file is rejected,
                    ' and LoadData has already refreshed them on success.
                    RemoveDataBindings()
                    loader.Open(s.Remove(0, 3), Connection)

                    LoadData()
                    CurrentFile = s.Remove(0, 3)
                    bModelOpened = True
                    DataChanged = False
                    ' Keeps the title up to its last four-space run and appends the new path. For
                    ' example "Name    " becomes "Name    C:\m.dat".
                    Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) + "    " + s.Remove(0, 3)
                Catch
                    If LanguageIsGreek Then
                        MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Finally
                    AddDataBindings()
                End Try
                bOpening = False
            Else
                ' Any other argument text is read as "<one char><model file>#<output folder>". For
                ' example "xC:\j.dat#D:\out " gives modelFile "C:\j.dat" and OutFolder "D:\out",
                ' since the spaces around the folder part are stripped. Without a "#", the whole
                ' text is the model file.
                Dim modelFile As String = s
                If s.IndexOf("#") >= 0 Then
                    Dim tempfile As String = s.Remove(s.IndexOf("#"), s.Length - s.IndexOf("#"))
                    modelFile = tempfile.Remove(0, 1)
                    OutFolder = s.Substring(s.IndexOf("#"), s.Length - s.IndexOf("#")).Replace("#", "")
                    OutFolder = OutFolder.Trim()
                End If
                bOpening = True
                Dim loader As New BeamColumnDoubleCleatFileLoader
                Try
                    RemoveDataBindings()
                    loader.Open(modelFile, Connection)
                    LoadData()
                    CurrentFile = modelFile
                    bModelOpened = True
                    DataChanged = False
                    Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) + "    " + modelFile
                Catch
                    If LanguageIsGreek Then
                        MessageBox.Show("Το αρχείο δεν έίναι έγκυρο.", "Σφάλμα", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Invalid file format", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Finally
                    AddDataBindings()
                End Try
                bOpening = False
            End If
        End If


        ' Owning the drawing window keeps it in front of the main form and minimizes it with the
        ' main form.
        DrawForm.Owner = Me
        ' Places the window right of GroupBox1 and 85 pixels below the load case grid, then sizes
        ' it to fill the rest of the main form. For example, a form 1200 wide with GroupBox1 at X
        ' 10 and width 360 gives X 375 and width 815.
        DrawForm.Location = New Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20

        ' The example file is only opened when no argument was given at all, so it never overrides
        ' a model named on the command line.
        If OutFolder = "" And args.GetLength(0) = 1 Then
            Dim myFile As String
            myFile = Application.StartupPath + "\example" + FileExtension
            If File.Exists(myFile) Then
                bOpening = True
                RemoveDataBindings()
                Dim loader As New BeamColumnDoubleCleatFileLoader
                ' bModelOpened stays False, so the example counts as never saved: on close the
                ' user is asked to save to a new file rather than over the example.
                loader.Open(myFile, Connection)
                knot.connection = Connection
                LoadData()
                AddDataBindings()
                bModelOpened = False
                DataChanged = False

                ' Results stored in the example file are cleared, so no failing combinations are
                ' listed until the user calculates.
                If Not Connection.Outputs Is Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If
                bOpening = False
                GetInputErrors()
            End If
        End If

        ' In DEMO mode the load cases are fixed at two values and the grid is disabled. Connection
        ' receives a shallow Clone, so it holds its own list that shares the same LoadCaseV
        ' objects with the grid's list.
        If DEMO Then
            Dim lsc As New ArrayList()
            lsc.Add(New LoadCaseV("lc1", 250.0))
            lsc.Add(New LoadCaseV("lc2", 110.0))
            LoadCasesGrid1.LoadValues(lsc)
            Connection.LoadCases = CType(lsc.Clone(), ArrayList)
            LoadCasesGrid1.Enabled = False
        Else
            LoadCasesGrid1.Enabled = True
        End If

        ' By default the beam side is not bolted. The weld results in GroupBox9 take the place of
        ' the bolted beam results in GroupBox8, and the beam-side cleat bolt editor is hidden.
        Connection.BoltedConnectionOnBeam = False
        Connection.BoltedConnectionOnBeam = False
        aTextBox.Visible = True
        Label4.Visible = True
        PictureBox3.Visible = True
        PlateBolts1.Visible = False
        GroupBox8.Visible = False
        GroupBox9.Visible = True
        GroupBox9.Location = GroupBox8.Location

        ' Final language choice: "el" picks Greek and any other culture picks English, overriding
        ' the Greek calls made earlier.
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "el" Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If
        ' The relabelling above must not count as a user edit, so the flag is cleared again before
        ' the first draw.
        DataChanged = False

        SetGroupBoxesPosition()
        knot.connection = Connection


        ExecuteCommand("Draw")
        DrawForm.Show()

    End Sub
    Private Sub toolstrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ' The clicked item's Tag text is used as the command name, the same names the menu and
        ' button handlers pass as literals.
        ExecuteCommand(CStr(e.ClickedItem.Tag))
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim FileName As String
        If LanguageIsGreek Then
            ' The manuals sit in a Manuals folder beside the startup folder. The startup path is
            ' cut at its last separator to reach the parent. For example "C:\App\bin" leads to
            ' "C:\App\Manuals\TechNotes.pdf".
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotes.pdf"
        Else
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotesEN.pdf"
        End If
        Process.Start(FileName)
    End Sub
    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim selected As String
        selected = FailComboBox.Text
        Dim count As Integer = 0
        ' Converts the chosen load case ID into a 1-based row for ShowOutputs. If two load cases
        ' share the ID, ShowOutputs runs for each match and the last match stays selected.
        For Each lc As LoadCaseV In Connection.LoadCases
            If lc.ID = selected Then
                SelectedLoadCaseRow = count + 1
                ShowOutputs()
            End If
            count += 1
        Next
    End Sub
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetGroupBoxesPosition()
    End Sub
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        SetGroupBoxesPosition()
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim FileName As String
        If LanguageIsGreek Then
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelp.chm"
        Else
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelpEN.chm"
        End If
        ' Opens the help file in the matching language at topic id "6".
        Help.ShowHelp(Me, FileName, HelpNavigator.TopicId, "6")
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim FileName As String
        If LanguageIsGreek Then
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReference.pdf"
        Else
            FileName = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReferenceEN.pdf"
        End If
        Process.Start(FileName)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ExecuteCommand("Draw")
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' SelectedLoadCaseRow is 1-based, so the next and previous buttons keep it between 1 and
        ' the grid's row count. Past either end the click does nothing.
        If SelectedLoadCaseRow < LoadCasesGrid1.al.Count Then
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
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwitchToGreek()
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwitchToEnglish()
    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        Dim about As New AboutForm()
        about.LanguageIsGreek = LanguageIsGreek
        about.ShowDialog()
        about.Dispose()
    End Sub
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        ' A click anywhere on the error tab toggles the panel between expanded and collapsed.
        If ShowErrors Then
            HideInputErrors()
        Else
            ShowInputErrors()
        End If
    End Sub
    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        ' Keeps the tab control 15 pixels narrower than its group box, then repositions the other
        ' group boxes to match.
        TabControl1.Width = GroupBox1.Width - 15
        GroupBox1.BringToFront()
        SetGroupBoxesPosition()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Grows or shrinks the error panel by 40 pixels per tick, clamped to 340 and 30, and stops
        ' the timer at either limit. From 30 it takes eight ticks (the eighth would reach 350 and
        ' is clamped). The panel's X is recomputed each tick, so its right edge stays fixed
        ' against Panel2's right side.
        If ShowErrors Then
            errorPanelWidth += 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Timer1.Stop()
            End If
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)
        Else
            errorPanelWidth -= 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Timer1.Stop()
            End If
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'Check again for the hardware key
        DEMO = Not CheckHasp(False)
        ' When the key is present nothing changes here. Without it, the two fixed DEMO load cases
        ' are reloaded every tick, replacing whatever the grid and Connection held.
        If DEMO Then
            Dim lsc As New ArrayList()
            lsc.Add(New LoadCaseV("lc1", 250.0))
            lsc.Add(New LoadCaseV("lc2", 110.0))
            LoadCasesGrid1.LoadValues(lsc)
            Connection.LoadCases = CType(lsc.Clone(), ArrayList)
            LoadCasesGrid1.Enabled = False
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExecuteCommand("OpenFile")
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ExecuteCommand("SaveFileAs")
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExecuteCommand("SaveFile")
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ExecuteCommand("DXF")
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Close()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ExecuteCommand("Calculate")
    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ExecuteCommand("ShowResults")
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExecuteCommand("Calculate")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

    Private Sub projectTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectTextBox.MouseEnter
        ' Each of these handlers calls the form's Focus when the pointer enters the text box.
        Focus()
    End Sub
    Private Sub connectionTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.MouseEnter
        Focus()
    End Sub
    Private Sub aTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aTextBox.MouseEnter
        Focus()
    End Sub
    Private Sub TextBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.MouseEnter
        Focus()
    End Sub
    Private Sub TextBox11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.MouseEnter
        Focus()
    End Sub
    Private Sub TextBox5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.MouseEnter
        Focus()
    End Sub
    Private Sub TextBox6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.MouseEnter
        Focus()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' When HaspOK is False the handler returns before any prompt, so neither the save question
        ' nor DrawForm.close_me runs.
        If Not HaspOK Then
            Exit Sub
        End If
        ' Moving focus to GroupBox1 makes the control being edited lose focus first, so its
        ' validation runs before DataChanged is read.
        GroupBox1.Focus()
        Dim result As System.Windows.Forms.DialogResult
        If LanguageIsGreek Then
            ' Yes saves and lets the close continue (a cancelled file dialog keeps the form open),
            ' No closes without saving, and Cancel keeps the form open. A model never saved to a
            ' file gets SaveFileAs instead of SaveFile.
            If bModelOpened And DataChanged Then
                result = MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case result
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            If Not bModelOpened And DataChanged Then
                result = MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case result
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Else
            If bModelOpened And DataChanged Then
                result = MessageBox.Show("Do you want to save the changes you made to your project?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case result
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            If Not bModelOpened And DataChanged Then
                result = MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case result
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If
        ' The drawing window is closed only when the close actually goes ahead. A cancelled close
        ' leaves both forms open.
        If Not e.Cancel Then
            DrawForm.close_me()
        End If
    End Sub

End Class
