' Main window of a beam-on-beam steel connection program: it writes every caption in Greek or
' English, fills Connection.Data with a default connection, and opens a file named on the command
' line or else an example file beside the executable. Menu, toolbar and button clicks pass a
' command name such as "Draw", "Calculate" or "SaveFile" to ExecuteCommand. The handlers share the
' flags LanguageIsGreek, DEMO, bLoading, bOpening, DataChanged and bModelOpened, along with
' CurrentFile and SelectedLoadCaseRow. Each file open keeps the same order: RemoveDataBindings,
' the loader's Open into Connection, LoadData, then AddDataBindings. On closing, the form asks
' whether to save the changes and may cancel the close.
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LanguageIsGreek is set first so that the call to GetInputErrors at the end already sees the
    ''' new language. Every text written here must also be written in SwitchToGreek, or that caption
    ''' keeps the other language after a switch.
    ''' </summary>
    Sub SwitchToEnglish()

        LanguageIsGreek = False

        'Toolbar
        Button5.Text = "Draw"
        ' Tooltips are set by position in the toolbar, so reordering the toolbar items would put
        ' these texts on the wrong buttons.
        toolbar1.Items(0).ToolTipText = "Open"
        toolbar1.Items(1).ToolTipText = "Save"
        toolbar1.Items(2).ToolTipText = "Export to .dxf"
        toolbar1.Items(3).ToolTipText = "Show results"

        'menus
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
        ' Only the entry for the active language is checked; SwitchToGreek sets the reverse pair.
        MenuItem15.Checked = False
        MenuItem16.Text = "English"
        MenuItem16.Checked = True

        'Groups
        GroupBox2.Text = "Actions"
        Button1.Text = "Calculate (EC3)"
        Button2.Text = "Predesign"

        'Tabs
        TabPage1.Text = "Results"
        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"
        GroupBox1.Text = "Connection's properties"
        TabControl2.TabPages(0).Text = "Input errors"

        ToolStripMenuItem3.Text = "Tecnical Notes"

        'text
        If DEMO Then
            Me.Text = "RennoNix3J - Beam on beam connection [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Beam on beam connection    " & CurrentFile
        End If

        Label19.Text = "Load case"
        FailCombosLabel.Text = "Combinations that fail:"
        FailureLabel.Text = "None of the combinations fails"
        Label18.Text = "Dimensions in mm"

        'TAB PAGE
        Me.TabPage1.Text = "Results"
        Me.TabPage7.Text = "Main beam"
        Me.TabPage2.Text = "Sec. beam"
        Me.TabPage4.Text = "Steel Angles"
        Me.TabPage3.Text = "Bolts"
        Me.TabPage8.Text = "Bolts on main beam"
        Me.TabPage5.Text = "Bolts on sec. beam"
        Me.TabPage9.Text = "General"


        ' Each child control gets its English caption before its own SwitchToEnglish call, so the
        ' call runs with the caption already in place.
        Me.MemberControl1.values.TextEN = "Sec. beam"
        Me.MemberControl1.SwitchToEnglish()

        Me.MemberControl2.values.TextEN = "Main beam"
        Me.MemberControl2.SwitchToEnglish()

        Me.BoltsControl1.values.TextEN = "Bolts"
        Me.BoltsControl1.SwitchToEnglish()

        ' The grid and the error list take their caption directly (TextEn, TextEN), not through a
        ' values object.
        Me.LoadCasesGrid1.TextEn = "Load cases (kN units)"
        Me.LoadCasesGrid1.SwitchToEnglish()

        Me.BoltsOnSec.values.TextEN = "Cleat bolts on sec. beam"
        Me.BoltsOnSec.SwitchToEnglish()

        Me.BoltsOnMain.values.TextEN = "Cleat bolts on main beam"
        Me.BoltsOnMain.SwitchToEnglish()

        Me.Legchannels1.values.TextEN = "Angles section"
        Me.Legchannels1.SwitchToEnglish()

        Me.InputErrors1.TextEN = "Input errors"
        Me.InputErrors1.SwitchToEnglish()

        MenuItem17.Text = "Analysis reference and verification examples"
        MenuItem18.Text = "User manual"

        'main beam
        Label5.Text = "Main beam bolts shear strength"
        Label8.Text = "Main beam bolts shear capacity"
        Label10.Text = "Main beam bearing strength"
        Label12.Text = "Main beam bearing capacity"

        'sec beam
        Label20.Text = "Sec. beam bolts shear strength"
        Label16.Text = "Sec. beam bolts shear capacity"
        Label14.Text = "Sec. beam bearing strength"
        Label28.Text = "Sec. beam bearing capacity"

        'cleat
        Label27.Text = "Cleat moment strength"
        Label30.Text = "Cleat bending capacity"

        Label24.Text = "Cleat shear strength"
        Label25.Text = "Cleat shear capacity"

        Label31.Text = "Sec. beam shear block strength"
        Label26.Text = "Sec. beam shear block capacity"

        Label34.Text = "Angle on sec. beam shear block strength"
        Label35.Text = "Angle on sec. beam shear block capacity"

        Label23.Text = "Angle on main beam shear block strength"
        Label32.Text = "Angle on main beam shear block capacity"


        ' This runs last, after every caption and LanguageIsGreek have been updated.
        GetInputErrors()

    End Sub
    ''' <summary>
    ''' Mirror of SwitchToEnglish. It writes the same set of controls in the same way, so any
    ''' control added to one must also be added to the other.
    ''' </summary>
    Sub SwitchToGreek()

        LanguageIsGreek = True

        'fixed
        Button5.Text = "Σχεδιασμός"
        toolbar1.Items(0).ToolTipText = "Άνοιγμα"
        toolbar1.Items(1).ToolTipText = "Αποθήκευση"
        toolbar1.Items(2).ToolTipText = "Εξαγωγή σε .dxf"
        toolbar1.Items(3).ToolTipText = "Εμφάνισε τεύχος"

        'menus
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

        'Groups
        GroupBox2.Text = "Ενέργειες"
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Button2.Text = "Προδιαστασιολόγηση"

        'Tabs
        TabPage1.Text = "Αποτελέσματα"
        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"
        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        TabControl2.TabPages(0).Text = "Σφάλματα"
        ToolStripMenuItem3.Text = "Τεχνικές οδηγίες"
        'text
        If DEMO Then
            Me.Text = "RennoNix3J - Σύνδεση δοκού επί δοκού [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Σύνδεση δοκού επί δοκού    " & CurrentFile
        End If

        Label19.Text = "Συνδυασμός φόρτισης"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Label18.Text = "Διαστάσεις σε mm"

        'TAB PAGE
        Me.TabPage1.Text = "Αποτελέσματα"
        Me.TabPage7.Text = "Κύρια δοκός"
        Me.TabPage2.Text = "Δευτερεύουσα δοκός"
        Me.TabPage4.Text = "Γωνιακά ελάσματα"
        Me.TabPage3.Text = "Κοχλίες"
        Me.TabPage8.Text = "Τοποθέτηση κοχλιών επί κύριας δοκού"
        Me.TabPage5.Text = "Τοποθέτηση κοχλιών επί δευτερεύουσας δοκού"
        Me.TabPage9.Text = "Γενικά"

        Me.MemberControl1.values.TextGR = "Δευτερεύουσα δοκός"
        Me.MemberControl1.SwitchToGreek()
        Me.MemberControl2.values.TextGR = "Κύρια δοκός"
        Me.MemberControl2.SwitchToGreek()

        Me.BoltsControl1.values.TextGR = "Κοχλίες"
        Me.BoltsControl1.SwitchToGreek()

        Me.LoadCasesGrid1.TextGR = "Συνδυασμοί φόρτισης (kN μονάδες)"
        Me.LoadCasesGrid1.SwitchToGreek()

        Me.BoltsOnSec.values.TextGR = "Κοχλίες σε σκέλος γωνιακού επί δευτερεύουσας δοκού"
        Me.BoltsOnSec.SwitchToGreek()
        Me.BoltsOnMain.values.TextGR = "Κοχλίες σε σκέλος γωνιακού επί κύριας δοκού"
        Me.BoltsOnMain.SwitchToGreek()

        Me.Legchannels1.values.TextGR = "Διατομή γωνιακών ελασμάτων"
        Me.Legchannels1.SwitchToGreek()

        Me.InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        Me.InputErrors1.SwitchToGreek()

        'main beam
        Label5.Text = "Αντοχή κοχλιών κύριας δοκού σε διάτμηση"
        Label8.Text = "Λόγος αστοχίας κοχλιών κύριας δοκού σε διάτμηση"
        Label10.Text = "Αντοχή κοχλιών κύριας δοκού σε σύνθλιψη άντυγας"
        Label12.Text = "Λόγος αστοχίας κοχλιών κύριας δοκού σε σύνθλιψη άντυγας"

        'sec beam
        Label20.Text = "Αντοχή κοχλιών δευτερ. δοκού σε διάτμηση"
        Label16.Text = "Λόγος αστοχίας κοχλιών δευτερ. δοκού σε διάτμηση"
        Label14.Text = "Αντοχή κοχλιών δευτερ. δοκού σε σύνθλιψη άντυγας"
        Label28.Text = "Λόγος αστοχίας κοχλιών δευτερ. δοκού σε σύνθλιψη άντυγας"

        'cleat
        Label27.Text = "Ροπή αντοχής γωνιακού"
        Label30.Text = "Λόγος αστοχίας γωνιακού σε κάμψη"

        Label24.Text = "Τέμνουσα αντοχής γωνιακού"
        Label25.Text = "Λόγος αστοχίας γωνιακού σε διάτμηση"

        Label31.Text = "Αντοχή δευτερ. δοκού σε απόσχιση τεμαχίου"
        Label26.Text = "Λόγος αστοχίας δευτερ. δοκού σε απόσχιση τεμαχίου"

        Label34.Text = "Αντοχή σκέλους γωνιακού επί δευτερ. δοκού σε απόσχιση"
        Label35.Text = "Λόγος αστοχίας σκέλους γωνιακού επί δευτερ. δοκού σε απόσχιση"

        Label23.Text = "Αντοχή σκέλους γωνιακού επί κύριας δοκού σε απόσχιση"
        Label32.Text = "Λόγος αστοχίας σκέλους γωνιακού επί κύριας δοκού σε απόσχιση"


        GetInputErrors()

    End Sub

    ''' <summary>
    ''' Startup order matters: defaults are pushed into Connection.Data and then into the controls,
    ''' an optional file replaces them, and the language is chosen from the culture. Drawing happens
    ''' only after all of this.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim str As String
        Dim i As Integer

        ' The texts written here use DEMO before the next line sets it. The later SwitchToGreek
        ' and SwitchToEnglish calls rewrite every caption, including the title.
        SwitchToGreek()
        ' DEMO is the negation of CheckHasp(True). Timer2 repeats the check every 5000 ms, passing
        ' False.
        DEMO = Not CheckHasp(True)

        Timer2.Interval = 5000
        Timer2.Start()

        ' bLoading stays True while the defaults below are loaded into the controls and is cleared
        ' once they are all in.
        bLoading = True
        ' The inner tab control is kept 40 pixels shorter than its group box.
        TabControl1.Height = GroupBox1.Height - 40

        With TabControl2
            ' The error panel starts collapsed at 30 by 160, the same minimum width and fixed
            ' height that Timer1 uses.
            .Size = New System.Drawing.Size(30, 160)
        End With

        Dim aPage As TabPage
        For Each aPage In Me.TabControl1.TabPages
            If aPage.Name <> "TabPage1" Then
                aPage.Show()
                aPage.AutoScroll = True
            End If
        Next
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each aPage In Me.TabControl1.TabPages
            If aPage IsNot Me.TabControl1.SelectedTab Then aPage.Hide()
        Next

        ' One load case with ID "1" and value 0 is added, so the grid has a row before any file is
        ' read.
        Connection.LoadCases.Add(New UILibrary.LoadCaseV("1", 0))

        DataChanged = False
        TabControl1.SelectedIndex = 1
        SplitContainer1.SplitterDistance = 372
        TabControl1.Width = 360

        ' Plate dimension entry is turned off for both groups of cleat bolts.
        BoltsOnSec.values.PlateDimsEnabled = False
        BoltsOnMain.values.PlateDimsEnabled = False

        ' Each default is written into Connection.Data before LoadValues copies it into its
        ' control. Reversing these steps would show the previous values.
        Connection.Data.SecBeam.SectionName = "IPE300"
        Me.MemberControl1.LoadValues(Connection.Data.SecBeam)

        ' The main beam is set as an H section only; the other three shape flags are cleared
        ' before its section name "HE300B" is set.
        Connection.Data.MainBeam.isI = False
        Connection.Data.MainBeam.isH = True
        Connection.Data.MainBeam.isO = False
        Connection.Data.MainBeam.isO2 = False
        Connection.Data.MainBeam.SectionName = "HE300B"
        Me.MemberControl2.LoadValues(Connection.Data.MainBeam)

        Connection.Data.Legchannel.SectionName = "L90X10"
        ' The angle is "L90X10" with L = 160. Both bolt groups get e2 and e2tonos of 60 and e1 and
        ' e1tonos of 20.
        Connection.Data.Legchannel.L = 160
        Legchannels1.LoadValues(Connection.Data.Legchannel)

        Connection.Data.BoltsOnSec.e2 = 60
        Connection.Data.BoltsOnSec.e2tonos = 60
        Connection.Data.BoltsOnSec.e1 = 20
        Connection.Data.BoltsOnSec.e1tonos = 20

        Me.BoltsOnSec.LoadValues(Connection.Data.BoltsOnSec)


        Connection.Data.BoltsOnMain.e2tonos = 60
        Connection.Data.BoltsOnMain.e2 = 60
        Connection.Data.BoltsOnMain.e1 = 20
        Connection.Data.BoltsOnMain.e1tonos = 20

        Me.BoltsOnMain.LoadValues(Connection.Data.BoltsOnMain)


        Connection.Data.Bolts.Type = "M12"
        Me.BoltsControl1.LoadValues(Connection.Data.Bolts)

        ' The Greek captions are applied again now that every control holds its values, then both
        ' flags are reset.
        SwitchToGreek()
        DataChanged = False
        bLoading = False


        Dim args As String() = System.Environment.GetCommandLineArgs()

        ' Element 0 is the executable. The remaining arguments are joined with single spaces, so a
        ' path that was split at its spaces comes back in one piece; the trailing space is dropped.
        If args.GetLength(0) > 1 Then
            str = ""
            For i = 1 To args.GetLength(0) - 1
                str = str & args(i) & " "
            Next
            str = str.TrimEnd(" "c)

            ' The "-p " form holds the path after its first three characters. For example, "-p
            ' C:\a b.ext" opens "C:\a b.ext".
            If str.StartsWith("-p ") Then
                bOpening = True
                Dim loader As New EvlaVo.BeamOnBeamFileLoader

                ' Bindings are removed before the connection is replaced. The Finally block
                ' restores them whether the open succeeded or not, and bOpening stays True for the
                ' whole attempt.
                Try
                    RemoveDataBindings()
                    loader.Open(str.Remove(0, 3), Connection)
                    LoadData()
                    ' CurrentFile, bModelOpened and the title change only if the loader's Open and
                    ' LoadData both return without an exception.
                    CurrentFile = str.Remove(0, 3)
                    bModelOpened = True
                    DataChanged = False
                    ' The title always ends in four spaces. Everything from its last four spaces
                    ' onward is cut off and replaced by four spaces plus the path. For example,
                    ' "RennoNix3J - Beam on beam connection    " becomes "RennoNix3J - Beam on
                    ' beam connection    C:\x.ext".
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + str.Remove(0, 3)
                Catch
                    ' Any exception in the Try block, including one from the title edit, shows the
                    ' invalid-file message in the current language.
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
                Dim file As String
                ' This form expects one leading character, then the file path, then "#", then the
                ' output folder. Without a "#", the whole argument is taken as the file path.
                If str.IndexOf("#") < 0 Then
                    file = str
                Else
                    file = str.Remove(str.IndexOf("#"), str.Length - str.IndexOf("#"))
                    file = file.Remove(0, 1)
                    ' Replace removes every "#" in the folder part, not only the separator.
                    OutFolder = str.Substring(str.IndexOf("#"), str.Length - str.IndexOf("#")).Replace("#", "")
                    ' Spaces around the folder are stripped; spaces inside the folder name stay.
                    OutFolder = OutFolder.Trim()
                End If

                bOpening = True
                Dim loader As New EvlaVo.BeamOnBeamFileLoader

                Try
                    RemoveDataBindings()
                    loader.Open(file, Connection)
                    LoadData()
                    CurrentFile = file
                    bModelOpened = True
                    DataChanged = False
                    ' This is the same title rewrite as in the "-p " branch, using the path
                    ' without its leading character.
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + file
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


        ' DrawForm is owned by this form. It is placed 5 pixels right of GroupBox1 and 85 pixels
        ' below the load case grid, and sized to stop 10 pixels short of this form's right edge
        ' and 20 short of its bottom.
        DrawForm.Owner = Me


        DrawForm.Location = New System.Drawing.Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20


        ' The example file opens only when the program got no arguments and no output folder was
        ' set. Its path is the startup folder plus "\example" plus FileExtension.
        If OutFolder = "" And args.GetLength(0) = 1 Then

            Dim strFile As String
            strFile = System.Windows.Forms.Application.StartupPath + "\" + "example" + FileExtension

            If System.IO.File.Exists(strFile) Then
                bOpening = True
                RemoveDataBindings()
                Dim loader As New EvlaVo.BeamOnBeamFileLoader
                loader.Open(strFile, Connection)

                ' knot.connection is pointed at Connection before LoadData runs.
                knot.connection = Connection
                LoadData()
                AddDataBindings()

                ' bModelOpened stays False for the example, so closing with changes offers
                ' "SaveFileAs" and never "SaveFile".
                bModelOpened = False
                DataChanged = False

                ' Any stored outputs and the list of failing combinations are cleared, so results
                ' saved with the example are not shown.
                If Not Connection.Outputs Is Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If

                bOpening = False
                GetInputErrors()

            End If
        End If


        ' In DEMO mode the load cases become two fixed cases, "lc1" at 300 and "lc2" at 100, and
        ' the grid is locked. ArrayList.Clone is shallow, so the grid and Connection hold separate
        ' lists of the same LoadCaseV objects.
        If DEMO = True Then
            Dim lcs As New ArrayList
            lcs.Add(New UILibrary.LoadCaseV("lc1", 300))
            lcs.Add(New UILibrary.LoadCaseV("lc2", 100))

            LoadCasesGrid1.LoadValues(lcs)
            Connection.LoadCases = lcs.Clone
            LoadCasesGrid1.Enabled = False
        Else
            LoadCasesGrid1.Enabled = True
        End If

        Dim lang As String

        ' The language is finally chosen from the current culture: "el" gives Greek and anything
        ' else gives English. This overrides the earlier Greek switches.
        lang = System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName
        If lang = "el" Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If


        ' The error list is rebuilt and DataChanged is reset after all loading, so the startup
        ' edits do not count as unsaved changes.
        GetInputErrors()
        DataChanged = False

        SetGroupBoxesPosition()

        knot.connection = Connection

        ' The drawing is produced before DrawForm is first shown.
        ExecuteCommand("Draw")
        DrawForm.Show()

    End Sub


    ''' <summary>
    ''' Help files are looked up one folder above the startup folder. For example, StartupPath
    ''' "C:\App\Bin" gives "C:\App\Help\RennoNix3JHelp.chm", opened at topic id "9".
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim str As String
        Dim ind As Integer

        If LanguageIsGreek = True Then
            ' Greek uses RennoNix3JHelp.chm and English uses RennoNix3JHelpEN.chm. StartupPath
            ' must contain a separator, since an index of -1 would make Substring throw.
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Help\RennoNix3JHelp.chm"
        Else
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Help\RennoNix3JHelpEN.chm"
        End If

        System.Windows.Forms.Help.ShowHelp(Me, str, HelpNavigator.TopicId, "9")

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ExecuteCommand("SaveFileAs")
    End Sub

    ''' <summary>
    ''' The technical notes PDF is picked by language from the Manuals folder one level above the
    ''' startup folder. Process.Start opens it with the program the system associates with PDF
    ''' files.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim str As String
        Dim ind As Integer

        If LanguageIsGreek = True Then
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Manuals\TechNotes.pdf"
        Else
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Manuals\TechNotesEN.pdf"
        End If

        System.Diagnostics.Process.Start(str)
    End Sub

    ''' <summary>
    ''' SelectedLoadCaseRow is 1-based: if the third load case's ID matches the selected text, the
    ''' row becomes 3. With duplicate IDs, ShowOutputs runs once for each match and the last one
    ''' stays. With no match, nothing changes.
    ''' </summary>
    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim str As String
        Dim lc As UILibrary.LoadCaseV
        Dim i As Integer

        str = FailComboBox.Text
        i = 0
        For Each lc In Connection.LoadCases

            If lc.ID = str Then
                SelectedLoadCaseRow = i + 1
                ShowOutputs()

            End If

            i = i + 1

        Next

    End Sub


    ''' <summary>
    ''' Group box positions are recomputed whenever the form is resized or moved.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetGroupBoxesPosition()

    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Same lookup as the technical notes, using the SteelConDesignReference PDFs.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim str As String
        Dim ind As Integer

        If LanguageIsGreek = True Then
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Manuals\SteelConDesignReference.pdf"
        Else
            ind = System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            str = System.Windows.Forms.Application.StartupPath.Substring(0, ind) & "\Manuals\SteelConDesignReferenceEN.pdf"
        End If

        System.Diagnostics.Process.Start(str)
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Steps to the next load case. Rows run from 1 to LoadCasesGrid1.al.Count: with 2 cases, row 1
    ''' moves to 2 and row 2 stays where it is.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SelectedLoadCaseRow < LoadCasesGrid1.al.Count Then
            SelectedLoadCaseRow = SelectedLoadCaseRow + 1
            ShowOutputs()
        End If
    End Sub

    ''' <summary>
    ''' Steps back one load case, stopping at row 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If SelectedLoadCaseRow > 1 Then
            SelectedLoadCaseRow = SelectedLoadCaseRow - 1
            ShowOutputs()
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwitchToGreek()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwitchToEnglish()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' The language is passed in before ShowDialog. The dialog is disposed afterwards, since
        ' closing a form shown with ShowDialog does not dispose it.
        Dim a As New AboutForm


        a.LanguageIsGreek = LanguageIsGreek
        a.ShowDialog()
        a.Dispose()

    End Sub

    ''' <summary>
    ''' A click on the error panel's tabs only flips it between shown and hidden; Timer1 does the
    ''' resizing.
    ''' </summary>
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors = True Then
            HideInputErrors()
        Else
            ShowInputErrors()
        End If
    End Sub

    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        ' TabControl1 is kept 15 pixels narrower than GroupBox1, and the group box is brought in
        ' front before the positions are recomputed.
        TabControl1.Width = GroupBox1.Width - 15
        GroupBox1.BringToFront()
        SetGroupBoxesPosition()

    End Sub

    ''' <summary>
    ''' Each tick changes the panel width by 40, clamped between 30 and 340, and the timer stops at
    ''' either limit. Expanding from 30 gives 70, 110, … 310, then 350 clamped to 340, taking 8
    ''' ticks. The X position is Panel2's width minus the panel width, so the right edge stays
    ''' fixed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If ShowErrors Then

            errorPanelWidth += 40

            If errorPanelWidth > 340 Then
                errorPanelWidth = 340

                Timer1.Stop()
            End If
            TabControl2.Location = New Point((SplitContainer1.Panel2.Width - errorPanelWidth), TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)

        Else
            errorPanelWidth -= 40

            If errorPanelWidth < 30 Then
                errorPanelWidth = 30

                Timer1.Stop()
            End If
            TabControl2.Location = New Point((SplitContainer1.Panel2.Width - errorPanelWidth), TabControl2.Location.Y)
            TabControl2.Size = New Size(errorPanelWidth, 160)

        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' This runs every 5 seconds. While DEMO is True, every tick resets the load cases to the
        ' two fixed ones, replacing any edits. When DEMO becomes False, this handler does not
        ' re-enable the grid.
        DEMO = Not CheckHasp(False)

        If DEMO = True Then
            Dim lcs As New ArrayList
            lcs.Add(New UILibrary.LoadCaseV("lc1", 300))
            lcs.Add(New UILibrary.LoadCaseV("lc2", 100))

            LoadCasesGrid1.LoadValues(lcs)
            Connection.LoadCases = lcs.Clone
            LoadCasesGrid1.Enabled = False

        End If

    End Sub

    Private Sub toolbar1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ' The clicked toolbar item's Tag is passed on as the command name, so each item's Tag must
        ' hold a name that ExecuteCommand accepts.
        ExecuteCommand(e.ClickedItem.Tag)

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExecuteCommand("OpenFile")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExecuteCommand("SaveFile")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ExecuteCommand("DXF")
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.Close()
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

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

    ''' <summary>
    ''' For each of these six text boxes, the form takes focus as soon as the mouse enters.
    ''' </summary>
    Private Sub projectTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub connectionTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub cTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub uTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub rTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub wTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wTextBox.MouseEnter
        Me.Focus()
    End Sub

    ''' <summary>
    ''' When HaspOK is False, the form closes with no save prompt and without calling
    ''' DrawForm.close_me. Otherwise focus moves to GroupBox1 before DataChanged is read.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If HaspOK = False Then Exit Sub
        GroupBox1.Focus()

        If LanguageIsGreek = True Then
            ' For a model opened from a file with changes, Yes saves to the current file, No
            ' closes without saving, and Cancel keeps the form open.
            If bModelOpened = True AndAlso DataChanged = True Then
                Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")

                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If

            ' For an unsaved model, the close goes ahead after "SaveFileAs" only if DataChanged is
            ' False once that command returns.
            If bModelOpened = False AndAlso DataChanged = True Then
                Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged

                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True

                End Select
            End If
        Else
            ' Same prompts in English; the two checks differ only in bModelOpened.
            If bModelOpened = True AndAlso DataChanged = True Then
                Select Case MessageBox.Show("Do you want to save the changes you made to your project?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")

                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If

            If bModelOpened = False AndAlso DataChanged = True Then
                Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged

                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If

        ' DrawForm is shut only when the close is really going ahead.
        If e.Cancel = False Then DrawForm.close_me()

    End Sub

End Class
