' Relabels the main bracing-connection window in Greek or English, sets up the form at startup,
' opens a file named on the command line or an example file, routes menu, toolbar and button
' clicks, slides the input-error panel, repeats the CheckHasp check that sets DEMO, and asks about
' saving on close. Both language routines rewrite every caption, push the matching text into the
' child controls, and end the window title with a four-space separator followed by CurrentFile.
' The file-open code depends on that separator. Form1_Load fills in defaults, may load a model,
' applies the demo load cases when DEMO is set, picks the language from the current culture and
' draws. Most click handlers only pass a command name to ExecuteCommand. The handlers share
' DataChanged, bModelOpened, bOpening, LanguageIsGreek and SelectedLoadCaseRow.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Globalization
Imports System.Drawing.Drawing2D
Imports UILibrary
Imports EvlaVo
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Language"

    ''' <summary>
    ''' LanguageIsGreek is set first. Every window title set here must end with four spaces, because
    ''' the file-open code uses the last four-space run to find where the file path goes.
    ''' The current file's path goes back after them.
    ''' </summary>
    Private Sub SwitchToEnglish()
        LanguageIsGreek = False

        Button5.Text = "Draw"

        toolbar1.Items.Item(0).ToolTipText = "Open"
        toolbar1.Items.Item(1).ToolTipText = "Save"
        toolbar1.Items.Item(2).ToolTipText = "Export to .dxf"
        toolbar1.Items.Item(3).ToolTipText = "Show results"

        MenuItem1.Text = "File"
        MenuItem3.Text = "Open"
        MenuItem4.Text = "Save As"
        MenuItem5.Text = "Save"
        MenuItem6.Text = "Export to .dxf"
        MenuItem9.Text = "Exit"
        MenuItem10.Text = "Connection"
        MenuItem11.Text = "Calculate (EC3)"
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
        Button1.Text = "Calculate (EC3)"
        Button2.Text = "Predesign"

        TabPage1.Text = "Results"

        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"
        GroupBox1.Text = "Connection's properties"
        GroupBox6.Text = "Weld thickness between brace and steel plate"
        TabControl2.TabPages.Item(0).Text = "Input errors"
        Label33.Text = "Dimensions in mm"
        ToolStripMenuItem3.Text = "Tecnical Notes"

        ' In demo mode the title gets a demo marker before the separator. CurrentFile stays at the
        ' end in both cases, so changing language keeps the shown path.
        If DEMO Then
            Me.Text = "RennoNix3J - Bracing connection [DEMO Version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Bracing connection    " & CurrentFile
        End If

        Label19.Text = "Load case"
        FailCombosLabel.Text = "Combinations that fail:"
        FailureLabel.Text = "None of the combinations fails"
        Label37.Text = "acd coefficient"
        DuctilityDesignCheckBox.Text = "Ductility design of braces"
        WeldedConnectionCheckBox.Text = "Use of a welded connection between brace and steel plate"
        Label30.Text = "Angle between brace and horizontal axis"
        GroupBox5.Text = "Connection type"
        Label32.Text = "Thickness"
        Label36.Text = "Steel quality"
        TabPage1.Text = "Results"

        TabPage3.Text = "Bolts"
        TabPage7.Text = "Column"
        TabPage2.Text = "Beam"
        TabPage4.Text = "Steel plate"
        TabPage5.Text = "Plate welds"
        TabPage9.Text = "Brace"
        TabPage10.Text = "Ductility design"
        TabPage8.Text = "General"

        ' Each child control gets its English caption first and is then told to switch. Its
        ' SwitchToEnglish can therefore show the caption that was just set.
        MemberControl1.values.TextEN = "Beam"
        MemberControl1.SwitchToEnglish()
        MemberControl2.values.TextEN = "Column"
        MemberControl2.SwitchToEnglish()
        SectionsControl1.values.TextEN = "Brace section"
        SectionsControl1.SwitchToEnglish()
        BoltsControl1.values.TextEN = "Bolts"
        BoltsControl1.SwitchToEnglish()
        LoadCasesGrid1.TextEn = "Load cases (kN units)"
        LoadCasesGrid1.SwitchToEnglish()
        PlateBolts1.values.TextEN = "Steel plate"
        PlateBolts1.SwitchToEnglish()
        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()

        Label47.Text = "Weld length between brace and steel plate"
        Label5.Text = "Bolts shear strength"
        Label8.Text = "Bolts shear capacity"
        Label10.Text = "Bearing strength"
        Label12.Text = "Bearing capacity"
        Label20.Text = "Brace failure ductility"
        Label18.Text = "Bolts failure ductility"
        Label29.Text = "Brace tension strength"
        Label27.Text = "Brace tension capacity"
        ' The four plate-weld labels depend on the connection type. With Type1 or Type1b the plate
        ' is welded to the column, so the wording names the column. Otherwise it refers to the
        ' plate alone. The labels only change when the language is switched, not when the type
        ' changes.
        If Connection.Data.Type1 = True Or Connection.Data.Type1b = True Then
            Label39.Text = "Equal stress weld strength between plate and column"
            Label38.Text = "Equal stress weld capacity between plate and column"
            Label17.Text = "Normal stress weld strength between plate and column"
            Label15.Text = "Normal stress weld capacity between plate and column"
        Else
            Label39.Text = "Equal stress weld strength of plate"
            Label38.Text = "Equal stress weld capacity of plate"
            Label17.Text = "Normal stress weld strength of plate"
            Label15.Text = "Normal stress weld capacity of plate"
        End If
        Label16.Text = "Equal stress weld strength between plate and beam"
        Label14.Text = "Equal stress weld capacity between plate and beam"
        Label23.Text = "Normal stress weld strength between plate and beam"
        Label21.Text = "Normal stress weld capacity between plate and beam"
        Label28.Text = "Stress weld strength between plate and brace"
        Label26.Text = "Stress weld capacity between plate and brace"

        ' This runs last, after LanguageIsGreek has been updated, so any text it produces can
        ' follow the new language.
        GetInputErrors()


    End Sub

    ''' <summary>
    ''' Mirrors SwitchToEnglish control by control, with the Greek text and the opposite menu check
    ''' marks. The title keeps the same four-space separator before CurrentFile.
    ''' </summary>
    Private Sub SwitchToGreek()
        LanguageIsGreek = True

        Button5.Text = "Σχεδίαση"
        toolbar1.Items.Item(0).ToolTipText = "Άνοιγμα"
        toolbar1.Items.Item(1).ToolTipText = "Αποθήκευση"
        toolbar1.Items.Item(2).ToolTipText = "Εξαγωγή σε .dxf"
        toolbar1.Items.Item(3).ToolTipText = "Εμφάνισε τεύχος"

        MenuItem1.Text = "Αρχείο"
        MenuItem3.Text = "Άνοιγμα"
        MenuItem4.Text = "Αποθήκευση ως"
        MenuItem5.Text = "Αποθήκευση"
        MenuItem6.Text = "Εξαγωγή σε .dxf"
        MenuItem9.Text = "Έξοδος"
        MenuItem10.Text = "Σύνδεση"
        MenuItem11.Text = "Υπολογισμός κατά ΕΚ3"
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
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Button2.Text = "Προδιαστασιολόγηση"
        TabPage1.Text = "Αποτελέσματα"

        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"
        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        GroupBox6.Text = "Πάχος συγκόλλησης χιαστί συνδέσμου με κομβοέλασμα"
        TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Label33.Text = "Διαστάσεις σε mm"
        ToolStripMenuItem3.Text = "Τεχνικές οδηγίες"
        ' The same DEMO choice as in English. It reads DEMO as it stands when the method runs, so
        ' the first call in Form1_Load uses whatever DEMO held before CheckHasp was first called.
        If DEMO Then
            Me.Text = "RennoNix3J - Σύνδεση χιαστί συνδέσμων [DEMO Version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Σύνδεση χιαστί συνδέσμων    " & CurrentFile
        End If

        Label19.Text = "Συνδυασμός φόρτισης"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Label37.Text = "Συντελεστής ικανοτικής μεγέθυνσης acd"
        DuctilityDesignCheckBox.Text = "Ικανοτικός σχεδιασμός χιαστί συνδέσμων"
        WeldedConnectionCheckBox.Text = "Συγκόλληση αντί για κοχλίωση μεταξύ κομβοελάσματος - διαγωνίου"
        Label30.Text = "Γωνία διαγωνίου μέλους με την οριζόντια"
        GroupBox5.Text = "Τύπος σύνδεσης"
        Label32.Text = "Πάχος"
        Label36.Text = "Ποιότητα χάλυβα"
        TabPage1.Text = "Αποτελέσματα"

        TabPage3.Text = "Κοχλίες"
        TabPage7.Text = "Υποστύλωμα"
        TabPage2.Text = "Δοκός"
        TabPage4.Text = "Έλασμα σύνδεσης"
        TabPage5.Text = "Συγκολλήσεις πλάκας"
        TabPage9.Text = "Χιαστί σύνδεσμος"
        TabPage10.Text = "Ικανοτικός σχεδιασμός"
        TabPage8.Text = "Γενικά"
        MemberControl1.values.TextGR = "Δοκός"
        MemberControl1.SwitchToGreek()
        MemberControl2.values.TextGR = "Υποστύλωμα"
        MemberControl2.SwitchToGreek()
        SectionsControl1.values.TextGR = "Διατομή χιαστί συνδέσμου"
        SectionsControl1.SwitchToGreek()
        BoltsControl1.values.TextGR = "Κοχλίες"
        BoltsControl1.SwitchToGreek()
        LoadCasesGrid1.TextGR = "Συνδυασμοί φόρτισης (kN units)"
        LoadCasesGrid1.SwitchToGreek()
        PlateBolts1.values.TextGR = "Κομβοέλασμα"
        PlateBolts1.SwitchToGreek()
        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()

        Label47.Text = "Μήκος ραφής μεταξύ συνδέσμου και ελάσματος"
        Label5.Text = "Αντοχή κοχλιών σε διάτμηση"
        Label8.Text = "Λόγος αστοχίας κοχλιών σε διάτμηση"
        Label10.Text = "Αντοχή σε σύνθλιψη άντυγας"
        Label12.Text = "Λόγος αστοχίας σε σύνθλιψη άντυγας"
        Label20.Text = "Όλκιμη συμπεριφορά συνδέσμου σε εφελκυσμό"
        Label18.Text = "Όλκιμη συμπεριφορά κοχλίωσης"
        Label29.Text = "Αντοχή συνδέσμου σε εφελκυσμό"
        Label27.Text = "Λόγος αστοχίας συνδέσμου σε εφελκυσμό"
        ' The same Type1/Type1b choice as in English, so both languages describe the same weld.
        If Connection.Data.Type1 = True Or Connection.Data.Type1b = True Then
            Label39.Text = "Ισοδύναμη τάση αντοχής συγκόλλησης κομβοελάσματος με υποστύλωμα"
            Label38.Text = "Λόγος αστοχίας ισοδύναμης τάσης συγκόλλησης κομβοελάσματος με υποστύλωμα"
            Label17.Text = "Κύρια τάση αντοχής συγκόλλησης κομβοελάσματος με υποστύλωμα"
            Label15.Text = "Λόγος αστοχίας κύριας τάσης συγκόλλησης κομβοελάσματος με υποστύλωμα"
        Else
            Label39.Text = "Ισοδύναμη τάση αντοχής συγκόλλησης κομβοελάσματος"
            Label38.Text = "Λόγος αστοχίας ισοδύναμης τάσης συγκόλλησης κομβοελάσματος"
            Label17.Text = "Κύρια τάση αντοχής συγκόλλησης κομβοελάσματος"
            Label15.Text = "Λόγος αστοχίας κύριας τάσης συγκόλλησης κομβοελάσματος"
        End If
        Label16.Text = "Ισοδύναμη τάση αντοχής συγκόλλησης κομβοελάσματος με δοκό"
        Label14.Text = "Λόγος αστοχίας ισοδύναμης τάσης συγκόλλησης κομβοελάσματος με δοκό"
        Label23.Text = "Κύρια τάση αντοχής συγκόλλησης κομβοελάσματος με δοκό"
        Label21.Text = "Λόγος αστοχίας κύριας τάσης συγκόλλησης κομβοελάσματος με δοκό"
        Label28.Text = "Τάση αντοχής συγκόλλησης μεταξύ συνδέσμου και κομβοελάσματος"
        Label26.Text = "Λόγος αστοχίας τάσης συγκόλλησης μεταξύ συνδέσμου και κομβοελάσματος"

        ' As in English, the error list is rebuilt only after the Greek flag is set.
        GetInputErrors()
    End Sub

#End Region

#Region "Form 1 Events"

    ''' <summary>
    ''' Startup sequence: set a title with its separator, check DEMO and start the five-second
    ''' recheck, lay out the tabs, load the default members and bolts, and open a file from the
    ''' command line or the example file. After that come the demo load cases, the culture-based
    ''' language choice, and finally the drawing window. bLoading covers only the default set-up.
    ''' bOpening is raised separately around each file load.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim t As TabPage

        ' Called before anything else so the title already ends in four spaces when the
        ' command-line branch below searches for LastIndexOf("    ").
        SwitchToGreek()

        ' CheckHasp(True) is used here, while Timer2 later calls it with False. Timer2_Tick
        ' applies the same demo load-case lock every 5000 ms.
        DEMO = Not (CheckHasp(True))
        Timer2.Interval = 5000
        Timer2.Start()
        bLoading = True

        ' The height leaves 40 pixels inside GroupBox1. GroupBox1_Resize keeps the width 15 pixels
        ' narrower.
        TabControl1.Height = GroupBox1.Height - 40

        ' The error panel starts collapsed at 30 pixels wide and 160 high. Those are the lower
        ' width bound and the fixed height Timer1_Tick uses.
        TabControl2.Size = New Size(30, 160)
        For Each t In TabControl1.TabPages
            If t.Name <> "TabPage1" Then
                t.Show()
                t.AutoScroll = True
            End If
        Next t
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each t In TabControl1.TabPages
            If t IsNot TabControl1.SelectedTab Then t.Hide()
        Next t

        ' The plate dimension fields are enabled before any model is loaded.
        PlateBolts1.values.PlateDimsEnabled = True

        ' Shows the connection's current thickness. Option Strict Off lets the value be assigned
        ' to Text without an explicit conversion.
        tPlateTextBox.Text = Connection.Data.Thickness

        ' Adds one load case, "1" with both values 0, so the connection starts with a case. The
        ' example file or the demo block below may replace it.
        Connection.LoadCases.Add(New LoadCaseN("1", 0, 0))

        DataChanged = False
        ' Index 1 is the second page, not the results page TabPage1 that the loop above skipped.
        TabControl1.SelectedIndex = 1
        SplitContainer1.SplitterDistance = 372

        TabControl1.Width = 360

        'Initialize elements - member & plate & bolts
        Connection.Data.Beam.SectionName = "IPE300"
        ' The section name is set on the data object before LoadValues, so the control receives
        ' the filled-in beam.
        MemberControl1.LoadValues(Connection.Data.Beam)

        ' The column flags are set so that only the H shape is marked, matching the HE300B section
        ' set next, before the control is loaded.
        Connection.Data.Column.isI = False
        Connection.Data.Column.isH = True
        Connection.Data.Column.isO = False
        Connection.Data.Column.isO2 = False
        Connection.Data.Column.SectionName = "HE300B"
        MemberControl2.LoadValues(Connection.Data.Column)
        ' Default bolt size, set on the data before BoltsControl1 reads it.
        Connection.Data.Bolts.Type = "M12"
        BoltsControl1.LoadValues(Connection.Data.Bolts)

        ' Called again after the defaults are loaded into the child controls, so their captions
        ' are refreshed in Greek.
        SwitchToGreek()


        DataChanged = False

        bLoading = False

        Dim strArguments As String()
        Dim argument As String
        Dim s As String

        Dim i As Integer
        Dim ext As String
        Dim CommandLine As String

        strArguments = System.Environment.GetCommandLineArgs
        ' GetCommandLineArgs puts the program itself at index 0, so a length above 1 means at
        ' least one real argument.
        If strArguments.GetLength(0) > 1 Then
            CommandLine = ""
            ' The arguments are rejoined with single spaces. A path the shell split at spaces
            ' becomes whole again, e.g. "-p", "C:\My", "m.brc" gives "-p C:\My m.brc ".
            For i = 1 To strArguments.GetLength(0) - 1
                CommandLine = CommandLine + strArguments(i) + " "
            Next
            ' Windows drops the trailing space from a path; other systems keep it, so it goes here.
            CommandLine = CommandLine.TrimEnd()

            ' "-p " marks the plain form. Remove(0, 3) drops those three characters, so "-p
            ' C:\m.brc" opens "C:\m.brc".
            If CommandLine.StartsWith("-p ") Then

                Dim FileLoader As BracingFileLoader


                ' The bindings are detached before Open and reattached in Finally, so the controls
                ' are bound again whether or not the file loads.
                bOpening = True

                FileLoader = New BracingFileLoader
                Try
                    RemoveDataBindings()
                    FileLoader.Open(CommandLine.Remove(0, 3), Connection)
                    LoadData()
                    CurrentFile = CommandLine.Remove(0, 3)
                    bModelOpened = True
                    DataChanged = False
                    ' The title keeps its four-space separator. Everything from the last separator
                    ' onward is replaced by the separator plus the path, e.g. "RennoNix3J -
                    ' Bracing connection    " becomes "RennoNix3J - Bracing connection
                    ' C:\m.brc".
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + CommandLine.Remove(0, 3)
                Catch
                    ' Any exception from removing bindings, opening or LoadData ends up here.
                    ' CurrentFile, bModelOpened and the title are then left as they were.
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
                ' In the other form, the text before the first "#" (minus its first character) is
                ' the file, and the text after it is OutFolder. For example, "*C:\m.brc#C:\out "
                ' gives s = "C:\m.brc" and OutFolder = "C:\out". The "#" and any leading or
                ' trailing spaces are stripped from OutFolder.
                argument = CommandLine

                ' With a "#", the first character of the part before it is dropped. Without a "#",
                ' the whole trimmed line is taken as the path and nothing is dropped.
                If argument.IndexOf("#") >= 0 Then
                    ext = argument.Remove(argument.IndexOf("#"), argument.Length - argument.IndexOf("#"))
                    s = ext.Remove(0, 1)

                    ' Substring starts at the "#" itself, which is why the Replace below removes
                    ' it.
                    OutFolder = argument.Substring(argument.IndexOf("#"), argument.Length - argument.IndexOf("#"))
                Else
                    s = argument.Trim()
                    OutFolder = ""
                End If

                OutFolder = OutFolder.Replace("#", "")
                OutFolder = OutFolder.Trim()

                Dim FileLoader As BracingFileLoader

                bOpening = True
                FileLoader = New BracingFileLoader
                Try
                    RemoveDataBindings()
                    FileLoader.Open(s, Connection)
                    LoadData()
                    CurrentFile = s
                    bModelOpened = True
                    DataChanged = False
                    ' The same title rewrite as the "-p" branch, using the parsed path s.
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + s
                Catch ex As Exception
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


        ' The drawing window is owned by this form. Its left edge sits 5 pixels right of GroupBox1
        ' and its top 85 pixels below the load-case grid. The size fills the rest of the form,
        ' less 10 pixels on the right and 20 at the bottom.
        DrawForm.Owner = Me
        DrawForm.Location = New Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20

        Dim ExamplePath As String

        ' The example model opens only when no argument was given at all. Any command-line
        ' argument, even a file that failed to open, skips it.
        If OutFolder = "" And strArguments.GetLength(0) = 1 Then
            ' The example file is "example" plus FileExtension in the program's own folder.
            ExamplePath = (((Application.StartupPath + "\") + "example") & FileExtension)

            If System.IO.File.Exists(ExamplePath) Then
                bOpening = True
                RemoveDataBindings()

                Dim FileLoader As BracingFileLoader

                FileLoader = New BracingFileLoader

                FileLoader.Open(ExamplePath, Connection)

                ' knot gets the connection before LoadData. It is set again just before the first
                ' draw at the end of the load.
                knot.connection = Connection

                LoadData()
                AddDataBindings()

                ' bModelOpened stays False, so closing after edits asks for a new file rather than
                ' saving over the example.
                bModelOpened = False
                DataChanged = False

                ' Stored outputs and the failing-combination list are cleared so the example shows
                ' no results until a calculation is run.
                If Not Connection.Outputs Is Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If

                bOpening = False

                GetInputErrors()

            End If
        End If

        ' In demo mode the grid is locked to two fixed cases, "lc1" at 60/60 and "lc2" at 100/100.
        ' Connection receives a Clone of that ArrayList, a separate list holding the same case
        ' objects.
        If DEMO Then
            Dim templc As New ArrayList

            templc.Add(New UILibrary.LoadCaseN("lc1", 60, 60))
            templc.Add(New UILibrary.LoadCaseN("lc2", 100, 100))

            LoadCasesGrid1.LoadValues(templc)
            Connection.LoadCases = templc.Clone
            LoadCasesGrid1.Enabled = False

        Else
            LoadCasesGrid1.Enabled = True

        End If

        ' The final language follows the current culture: Greek for "el", English otherwise. This
        ' overrides the two earlier Greek calls and rewrites the title, keeping CurrentFile at the
        ' end.
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "el" Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If

        DataChanged = False
        ' Layout, connection hand-off and the first draw come last, after the model and language
        ' are final. The drawing window is shown only after that first Draw.
        SetGroupBoxesPosition()
        knot.connection = Connection
        ExecuteCommand("Draw")
        DrawForm.Show()


    End Sub


    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim s As String

        ' Both manuals sit in a Help folder next to the program's folder, with an EN suffix for
        ' English. The help file is opened at topic id "11".
        If LanguageIsGreek = True Then
            ' StartupPath has no trailing "\", so cutting at the last "\" gives its parent folder.
            ' For example, "C:\Prog\Bin" becomes "C:\Prog\Help\RennoNix3JHelp.chm".
            s = (Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelp.chm")
        Else
            s = (Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelpEN.chm")
        End If


        Help.ShowHelp(Me, s, HelpNavigator.TopicId, "11")
    End Sub


    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim s As String

        ' The technical notes are looked for in a Manuals folder beside the program folder.
        ' Process.Start opens the PDF with whatever the system uses for that file type.
        If LanguageIsGreek = True Then
            s = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotes.pdf"
            Process.Start(s)
        Else
            s = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotesEN.pdf"
            Process.Start(s)
        End If

    End Sub


    ''' <summary>
    ''' The selected text is matched against each load case ID. A match sets the 1-based row (index
    ''' + 1) and shows its outputs. If two cases share an ID, ShowOutputs runs for each match and
    ''' the last one stays on screen.
    ''' </summary>
    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim S As String
        Dim lc As LoadCaseN
        Dim i As Integer

        S = FailComboBox.Text

        i = 0
        For Each lc In Connection.LoadCases
            If lc.ID = S Then
                SelectedLoadCaseRow = i + 1
                ShowOutputs()
            End If
            i = i + 1
        Next
    End Sub

#End Region

#Region "Form 1 - Child Forms Events"

    ''' <summary>
    ''' Resizing and moving the window both lay out the group boxes again through
    ''' SetGroupBoxesPosition.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetGroupBoxesPosition()
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        'In case the window is maximized on load
        SetGroupBoxesPosition()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim s As String

        ' Same parent-folder path logic as the help and notes handlers, opening the design
        ' reference in a Manuals folder.
        If LanguageIsGreek = True Then
            s = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReference.pdf"
            Process.Start(s)
        Else
            s = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReferenceEN.pdf"
            Process.Start(s)
        End If
    End Sub

#End Region

#Region "Some Buttons And Menu Items"

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Next load case. SelectedLoadCaseRow is 1-based and stops at the grid's row count, so with 3
    ''' rows it goes no further than 3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SelectedLoadCaseRow < LoadCasesGrid1.al.Count Then
            SelectedLoadCaseRow = SelectedLoadCaseRow + 1
            ShowOutputs()
        End If
    End Sub

    ''' <summary>
    ''' Previous load case. The row never goes below 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If SelectedLoadCaseRow > 1 Then
            SelectedLoadCaseRow = SelectedLoadCaseRow - 1
            ShowOutputs()
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwitchToGreek()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwitchToEnglish()
    End Sub

    ''' <summary>
    ''' The About dialog gets the current language before it opens modally. It is disposed once it
    ''' closes.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim fr As AboutForm

        fr = New AboutForm
        fr.LanguageIsGreek = LanguageIsGreek
        fr.ShowDialog()
        fr.Dispose()

    End Sub

    ''' <summary>
    ''' A click anywhere on the error tab toggles the panel. Timer1_Tick reads ShowErrors to decide
    ''' whether it widens or narrows.
    ''' </summary>
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors Then
            HideInputErrors()
        Else
            ShowInputErrors()
        End If
    End Sub

#End Region

#Region "Input Errors"

    ''' <summary>
    ''' Keeps the settings tabs 15 pixels narrower than their group box. GroupBox1 is then brought
    ''' in front of overlapping controls before the layout is redone.
    ''' </summary>
    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        TabControl1.Width = GroupBox1.Width - 15

        GroupBox1.BringToFront()
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Each tick changes the error panel's width by 40 pixels, with its right edge held at Panel2's
    ''' right edge so it grows to the left. Opening from 30 goes 70, 110, …, 310, then 350 is
    ''' clamped to 340 and the timer stops after 8 ticks. Closing goes 300, 260, …, 60, then 20 is
    ''' clamped to 30, also 8 ticks.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ShowErrors Then
            errorPanelWidth = errorPanelWidth + 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Timer1.[Stop]()
            End If

            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)

        Else

            errorPanelWidth = errorPanelWidth - 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Timer1.[Stop]()
            End If

            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)

        End If

    End Sub
#End Region

#Region "Check Demo"
    ''' <summary>
    ''' Repeats the check every 5000 ms. Whenever DEMO is True it reloads the two fixed cases and
    ''' locks the grid, which overwrites any other load cases. When DEMO becomes False this handler
    ''' does not unlock the grid.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        DEMO = Not (CheckHasp(False))


        If DEMO Then
            Dim templc As New ArrayList

            templc.Add(New UILibrary.LoadCaseN("lc1", 60, 60))
            templc.Add(New UILibrary.LoadCaseN("lc2", 100, 100))

            LoadCasesGrid1.LoadValues(templc)
            Connection.LoadCases = templc.Clone
            LoadCasesGrid1.Enabled = False

        End If
    End Sub

#End Region

#Region "Toolstrip controls"


    ''' <summary>
    ''' Each toolbar button's Tag holds its command name. Option Strict Off lets the Object Tag be
    ''' passed where ExecuteCommand expects its argument.
    ''' </summary>
    Private Sub toolstrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ExecuteCommand(e.ClickedItem.Tag)
    End Sub


#End Region

#Region "MainMenu"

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

    ''' <summary>
    ''' Close raises Form1_Closing, so Exit goes through the same save prompts as the window's close
    ''' button.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ExecuteCommand("Calculate")
    End Sub


    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ExecuteCommand("ShowResults")
    End Sub

#End Region

#Region "Actions Buttons"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

#End Region

#Region "Text Box Unfocus"
    ''' <summary>
    ''' When the pointer enters either name box, focus moves to the form and leaves whichever
    ''' control held it.
    ''' </summary>
    Private Sub ProjectTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ConnectionTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.MouseEnter
        Me.Focus()
    End Sub
#End Region

#Region "Closing Form1"

    ''' <summary>
    ''' If HaspOK is False, the handler returns before any prompt, and the close goes ahead without
    ''' closing DrawForm here. Otherwise there are two exclusive cases: an opened model with changes
    ''' is offered Save, an unsaved model with changes is offered Save As. Cancel keeps the window
    ''' open, and No closes without saving.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim tempR As DialogResult

        If Not (HaspOK) Then
            Exit Sub
        End If

        ' Focus moves to GroupBox1 before DataChanged is read, so an edit pending in a focused
        ' control can be committed first.
        Me.GroupBox1.Focus()

        If LanguageIsGreek Then
            If bModelOpened And DataChanged Then
                tempR = MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If tempR = Windows.Forms.DialogResult.Yes Then
                    ExecuteCommand("SaveFile")
                ElseIf tempR = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True

                End If

            End If
            If Not (bModelOpened) And DataChanged Then
                tempR = MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If tempR = Windows.Forms.DialogResult.Yes Then
                    ExecuteCommand("SaveFileAs")
                    ' After Save As, the close goes ahead only if DataChanged is now False. If the
                    ' save left it True, for example because no file was chosen, the window stays
                    ' open.
                    e.Cancel = DataChanged
                ElseIf tempR = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True

                End If
            End If

        Else
            If bModelOpened And DataChanged Then
                tempR = MessageBox.Show("Do you want to save the changes you made to your project?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If tempR = Windows.Forms.DialogResult.Yes Then
                    ExecuteCommand("SaveFile")
                ElseIf tempR = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            If Not (bModelOpened) And DataChanged Then
                tempR = MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If tempR = Windows.Forms.DialogResult.Yes Then
                    ExecuteCommand("SaveFileAs")
                    ' The English branch uses the same rule: the window closes only if Save As
                    ' left DataChanged False.
                    e.Cancel = DataChanged
                ElseIf tempR = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True

                End If
            End If
        End If
        ' The drawing window is closed only when the main window is really closing, so a cancelled
        ' close leaves both open.
        If Not (e.Cancel) Then
            DrawForm.close_me()
        End If
    End Sub


#End Region

End Class
