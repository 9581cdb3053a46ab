' Main window for designing a beam splice joined by flange and web plates. The window keeps one
' Connection model, binds the input controls to it, switches every caption between Greek and
' English, and sends toolbar, menu and button actions to ExecuteCommand as command strings.
' Form1_Load builds the default model, then opens a file named on the command line or, with no
' arguments, the example file; data bindings are removed during each load and added again
' afterwards. The flags DataChanged and bModelOpened decide which save prompt Form1_Closing shows.
' Timer1 animates the error panel, and Timer2 repeats the CheckHasp test every five seconds and
' resets the load cases whenever DEMO is set.
Imports evlavo
Imports UILibrary
Imports LicenseValidator
Partial Public Class Form1

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The single model for the window. File loaders fill it in place, LoadData copies it to the
    ''' controls, and knot.connection is pointed at it before drawing.
    ''' </summary>
    Public Connection As FlangeWebPlatesBeamsConnection = New FlangeWebPlatesBeamsConnection
    ''' <summary>
    ''' Reset to False after every default setup and file load so that no save prompt appears.
    ''' Form1_Closing reads it to decide whether to ask about saving, and reads it again after a
    ''' Save As to decide whether the close goes ahead.
    ''' </summary>
    Private DataChanged As Boolean
    ''' <summary>
    ''' Set True only after a file named on the command line opens. The example load leaves it
    ''' False, so on closing the user is offered a new file instead of a save to the current one.
    ''' </summary>
    Private bModelOpened As Boolean
    ''' <summary>
    ''' Set True around each file load, including the loads that fail, and set back to False when
    ''' the load ends.
    ''' </summary>
    Private bOpening As Boolean
    ''' <summary>
    ''' True only while Form1_Load sets the default model. It is cleared before any command-line
    ''' file is opened.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' Used to build the example file's name: the startup folder, then "\example", then this
    ''' extension.
    ''' </summary>
    Private FileExtension As String = ".ecp3j14"
    ''' <summary>
    ''' Appended to the window title after four spaces by both language switches. Form1_Load cuts
    ''' the title at that last four-space run when it replaces the file name.
    ''' </summary>
    Private CurrentFile As String
    Private LanguageIsGreek As Boolean
    ''' <summary>
    ''' Holds a 1-based row number. FailComboBox sets it to the load case's list index plus 1, and
    ''' Button3 and Button4 keep it between 1 and LoadCasesGrid1.al.Count.
    ''' </summary>
    Private SelectedLoadCaseRow As Integer
    ''' <summary>
    ''' Current width of the error tab control. Timer1_Tick moves it in steps of 40 and clamps it
    ''' between 30 (collapsed) and 340 (open).
    ''' </summary>
    Private errorPanelWidth As Integer
    ''' <summary>
    ''' Direction of the error panel animation: True makes Timer1_Tick widen the panel, False
    ''' narrows it.
    ''' </summary>
    Private ShowErrors As Boolean
    ''' <summary>
    ''' Form1_Closing skips every save prompt and closes the drawing window only while this is True.
    ''' </summary>
    Private HaspOK As Boolean = True
    ''' <summary>
    ''' Holds the negation of CheckHasp's result. While True, the load cases are replaced by two
    ''' fixed cases, the grid is disabled, and the title gets a DEMO tag.
    ''' </summary>
    Private DEMO As Boolean
    ''' <summary>
    ''' Filled only from the text after the first "#" in the command line. Because it is empty,
    ''' together with the absence of arguments, the example file gets loaded.
    ''' </summary>
    Private OutFolder As String
    ''' <summary>
    ''' Secondary window for the drawing. It is owned by this form, sized from this form's layout,
    ''' and closed from Form1_Closing.
    ''' </summary>
    Private DrawForm As New TaoForm

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveDXFFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents _DXF As System.Windows.Forms.ToolStripButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before AddDataBindings binds
    ''' them to Connection.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddDataBindings()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the designer's component container, then lets the base Form dispose its own
        ' resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents FailCombosLabel As System.Windows.Forms.Label
    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShowResults As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents BoltsControl1 As UILibrary.BoltsControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents MemberControl1 As UILibrary.MemberControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LeftWeldsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PlateBolts1 As UILibrary.PlateBolts
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents PlateBolts2 As UILibrary.PlateBolts
    Friend WithEvents BoltsControl2 As UILibrary.BoltsControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer


#Region "Localisation"
    ''' <summary>
    ''' Sets every caption, tooltip and menu text in English and marks the English menu item as
    ''' checked. The title is built as a name, an optional DEMO tag, four spaces and CurrentFile,
    ''' and the file-name replacement in Form1_Load depends on that layout. GetInputErrors runs
    ''' last, once LanguageIsGreek already holds False. Each custom control receives its English
    ''' heading before its own SwitchToEnglish is called, so that the control can use the new
    ''' heading.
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
        MenuItem17.Text = "Analysis reference and verification examples"
        MenuItem18.Text = "User manual"
        MenuItem16.Checked = True
        GroupBox2.Text = "Actions"
        Button1.Text = "Calculate (EC3)"
        Button2.Text = "Predesign"
        TabPage1.Text = "Results"
        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"
        GroupBox1.Text = "Connection's properties"
        TabControl2.TabPages(0).Text = "Input errors"
        ToolStripMenuItem3.Text = "Tecnical Notes"
        ' The DEMO flag only changes the title. The text after the four spaces is the same in both
        ' cases.
        If (DEMO = True) Then
            Me.Text = "RennoNix3J - Flange & web plates beams connection [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Flange & web plates beams connection    " & CurrentFile
        End If
        Label19.Text = "Load case"
        FailCombosLabel.Text = "Combinations that fail:"
        FailureLabel.Text = "None of the combinations fails"
        LeftWeldsCheckBox.Text = "Welded left connection"
        TabPage1.Text = "Results"
        TabPage2.Text = "Beam"
        TabPage4.Text = "Web plate"
        TabPage3.Text = "Web bolts"
        TabPage5.Text = "Welds"
        TabPage7.Text = "Flange plate"
        TabPage8.Text = "Flange bolts"
        TabPage9.Text = "Steel plates"
        MemberControl1.values.TextEN = "Beam"
        MemberControl1.SwitchToEnglish()
        BoltsControl1.values.TextEN = "Bolts on web"
        BoltsControl1.SwitchToEnglish()
        BoltsControl2.values.TextEN = "Bolts on flange"
        BoltsControl2.SwitchToEnglish()
        LoadCasesGrid1.TextEn = "Load cases (kN-m units)"
        LoadCasesGrid1.SwitchToEnglish()
        PlateBolts1.values.TextEN = "Plate on web"
        PlateBolts1.SwitchToEnglish()
        PlateBolts2.values.TextEN = "Plate on flange"
        PlateBolts2.SwitchToEnglish()
        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()
        Label9.Text = "Gap between members"
        Label18.Text = "Checkings"
        Label26.Text = "Strengths"
        Label44.Text = "Capacities"
        Label5.Text = "Beam in bending"
        Label10.Text = "Beam in shear"
        Label20.Text = "Flange bolts in shear"
        Label16.Text = "Flange plate bearing"
        Label28.Text = "Flange plate in axial force"
        Label24.Text = "Web plate in axial force"
        Label4.Text = "Web bolts in shear"
        Label8.Text = "Web plate bearing"
        Label12.Text = "Flange welds"
        Label14.Text = "Web welds"
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Mirrors SwitchToEnglish for Greek, with LanguageIsGreek set True first and GetInputErrors
    ''' called last. The title keeps the same four-space separator before CurrentFile, so the
    ''' file-name replacement in Form1_Load works in either language.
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
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Button2.Text = "Προδιαστασιολόγηση"
        TabPage1.Text = "Αποτελέσματα"
        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"
        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        TabControl2.TabPages(0).Text = "Σφάλματα"
        ToolStripMenuItem3.Text = "Τεχνικές οδηγίες"
        If (DEMO = True) Then
            Me.Text = "RennoNix3J - Αποκατάσταση συνέχειας δοκού με πλάκες πέλματος και κορμού [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Αποκατάσταση συνέχειας δοκού με πλάκες πέλματος και κορμού    " & CurrentFile
        End If
        Label19.Text = "Συνδυασμός φόρτισης"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        LeftWeldsCheckBox.Text = "Οι μεταλλικές πλάκες να συγκολλούνται με την αριστερή δοκό"
        TabPage1.Text = "Αποτελέσματα"
        TabPage2.Text = "Δοκός"
        TabPage4.Text = "Πλάκα κορμού"
        TabPage3.Text = "Κοχλίες κορμού"
        TabPage5.Text = "Συγκολλήσεις"
        TabPage7.Text = "Πλάκα πέλματος"
        TabPage8.Text = "Κοχλίες πέλματος"
        TabPage9.Text = "Πλάκες"
        MemberControl1.values.TextGR = "Δοκός"
        MemberControl1.SwitchToGreek()
        BoltsControl1.values.TextGR = "Κοχλίες κορμού"
        BoltsControl1.SwitchToGreek()
        BoltsControl2.values.TextGR = "Κοχλίες πέλματος"
        BoltsControl2.SwitchToGreek()
        LoadCasesGrid1.TextGR = "Συνδυασμοί φόρτισης (kN-m μονάδες)"
        LoadCasesGrid1.SwitchToGreek()
        PlateBolts1.values.TextGR = "Πλάκα κορμού"
        PlateBolts1.SwitchToGreek()
        PlateBolts2.values.TextGR = "Πλάκα πέλματος"
        PlateBolts2.SwitchToGreek()
        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()
        Label9.Text = "Κενό μεταξύ μελών"
        Label18.Text = "Έλεγχοι"
        Label26.Text = "Αντοχές"
        Label44.Text = "Λόγοι αστοχίας"
        Label5.Text = "Δοκός σε κάμψη"
        Label10.Text = "Δοκός σε διάτμηση"
        Label20.Text = "Κοχλίες πέλματος σε διάτμηση"
        Label16.Text = "Πλάκα πέλματος σε σύνθλιψη άντυγας"
        Label28.Text = "Πλάκα πέλματος σε αξονική δύναμη"
        Label24.Text = "Πλάκα κορμού σε αξονική δύναμη"
        Label4.Text = "Κοχλίες κορμού σε διάτμηση"
        Label8.Text = "Πλάκα κορμού σε σύνθλιψη άντυγας"
        Label12.Text = "Συγκολλήσεις πέλματος"
        Label14.Text = "Συγκολλήσεις κορμού"
        GetInputErrors()
    End Sub

#End Region

    ''' <summary>
    ''' Startup sequence: Greek captions, the CheckHasp test, tab layout, the default model, then
    ''' the command-line file or the example file, then the DEMO load cases. Only after these does
    ''' the language follow the user's culture, and the drawing window is placed and shown last.
    ''' Each file load runs with bOpening set and with data bindings removed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim P As TabPage
        Dim i As Integer
        Dim sArguments As String

        ' Sets the Greek captions before anything else, so the title already ends with four spaces
        ' when a command-line file name is spliced into it.
        SwitchToGreek()

        ' CheckHasp is called with True here but with False from Timer2_Tick, so the first test of
        ' the session is the only one made with True.
        DEMO = Not (CheckHasp(True))
        ' Every 5000 ms Timer2_Tick repeats the test and, while DEMO is set, replaces the load
        ' cases again.
        Timer2.Interval = 5000
        Timer2.Start()
        '--------------------------------------------------------------------------------
        'Initialize the Form
        bLoading = True
        ' Keeps the input tabs 40 pixels shorter than the group box that holds them.
        TabControl1.Height = GroupBox1.Height - 40
        ' The error tab control starts 30 wide, which is the collapsed width that Timer1_Tick uses
        ' as its lower bound.
        TabControl2.Size = New System.Drawing.Size(30, 160)
        ' Every page except TabPage1 is shown once with AutoScroll turned on. The loop that
        ' follows hides them again.
        For Each P In TabControl1.TabPages
            If P.Name <> "TabPage1" Then
                P.Show()
                P.AutoScroll = True
            End If
        Next
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each P In TabControl1.TabPages
            If P IsNot TabControl1.SelectedTab Then P.Hide()
        Next
        ' Seeds the model with one load case, "1", whose three values are all 0, so the load case
        ' list starts with one row.
        Connection.LoadCases.Add(New LoadCaseMNV("1", 0, 0, 0))

        ' Turns off the plate dimension inputs on both plate controls.
        PlateBolts1.values.PlateDimsEnabled = False
        PlateBolts2.values.PlateDimsEnabled = False

        DataChanged = False 'Set to false to avoid unneeded file saving requests.
        ' Selects the second tab of the input control, since index 0 is the first page.
        TabControl1.SelectedIndex = 1
        ' Splitter at 372 and input tabs at 360 wide, which leaves 12 pixels beside the tabs.
        SplitContainer1.SplitterDistance = 372
        TabControl1.Width = 360

        ' The default section name is set on the model first, then MemberControl1.LoadValues shows
        ' it in the beam control.
        Connection.Data.Beam.SectionName = "IPE300"
        MemberControl1.LoadValues(Connection.Data.Beam)

        ' Default widths of 150 for both the flange plate and the web plate. GetInputErrors then
        ' checks this default model.
        Connection.Data.bplate_flange = 150
        Connection.Data.bplate_web = 150
        GetInputErrors()

        SwitchToGreek()

        ' Cleared again because the defaults and the second Greek switch come after the first
        ' reset.
        DataChanged = False
        bLoading = False
        '--------------------------------------------------------------------------------
        'Command line options
        Dim oArgs() As String
        ' Element 0 is the program path, so any count above 1 means the user passed arguments.
        oArgs = System.Environment.GetCommandLineArgs

        If oArgs.GetLength(0) > 1 Then
            sArguments = ""
            ' Arguments are rejoined with one space after each. This rebuilds a path the shell
            ' split at its spaces: "-p", "C:\My", "beam.bsp" gives "-p C:\My beam.bsp ", trailing
            ' space included; it is cut from the file name, as Windows cuts it.
            For i = 1 To oArgs.GetLength(0) - 1
                sArguments = sArguments + oArgs(i) + " "
            Next
            ' A "-p " prefix marks a plain path. Remove(0, 3) drops the prefix and TrimEnd drops
            ' the trailing space that the rejoining loop adds.
            If sArguments.StartsWith("-p ") Then
                bOpening = True
                Dim cFileLoader As FlangeWebPlatesBeamsFileLoader

                cFileLoader = New FlangeWebPlatesBeamsFileLoader
                Try

                    ' Bindings are removed while the loader writes into Connection and LoadData
                    ' copies it to the controls. The Finally block adds them back whether the open
                    ' succeeds or fails.
                    RemoveDataBindings()
                    cFileLoader.Open(sArguments.Remove(0, 3).TrimEnd(), Connection)
                    LoadData()
                    CurrentFile = sArguments.Remove(0, 3).TrimEnd()
                    bModelOpened = True
                    DataChanged = False
                    ' The title is cut from its last four-space run to its end, then four spaces
                    ' and the path are added. For example, "Name    " becomes "Name
                    ' C:\a.ecp3j14".
                    Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) + "    " + sArguments.Remove(0, 3).TrimEnd()
                Catch
                    ' LanguageIsGreek is still True at this point, because of the Greek switch
                    ' above. Load errors here therefore appear in Greek whatever the culture,
                    ' since the culture decides the language only later.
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
                ' Any argument line without the "-p " prefix takes this branch, which also
                ' extracts the output folder.
                Dim sBeforeHash As String
                Dim sModelFile As String

                ' An argument line not starting with "-p " is split at its first "#". Example:
                ' "xC:\m.bsp#C:\out " gives sBeforeHash "xC:\m.bsp", which becomes sModelFile "C:\m.bsp".
                ' Without a "#", the whole line is the model file.
                If sArguments.IndexOf("#") < 0 Then
                    ' Only trailing spaces are trimmed, so the model path is the rejoined argument
                    ' text.
                    sModelFile = sArguments.TrimEnd()
                Else
                    ' sBeforeHash holds the text up to, but not including, the first "#".
                    sBeforeHash = sArguments.Remove(sArguments.IndexOf("#"), sArguments.Length - sArguments.IndexOf("#"))

                    ' The first character is dropped whatever it is, and then the trailing spaces
                    ' are trimmed.
                    sModelFile = sBeforeHash.Remove(0, 1).TrimEnd()
                    ' Everything from the first "#" is taken, every "#" is stripped, and so are the
                    ' spaces around the folder. "#C:\out " becomes "C:\out"; spaces inside the
                    ' folder path stay.
                    OutFolder = sArguments.Substring(sArguments.IndexOf("#"), sArguments.Length - (sArguments.IndexOf("#"))).Replace("#", "")
                    OutFolder = OutFolder.Trim()
                End If

                ' Uses the same load sequence as the "-p " branch, but with the path parsed above.
                ' OutFolder stays set and later stops the example file from loading.
                bOpening = True
                Dim cFileLoader As FlangeWebPlatesBeamsFileLoader

                cFileLoader = New FlangeWebPlatesBeamsFileLoader
                Try

                    RemoveDataBindings()
                    cFileLoader.Open(sModelFile, Connection)
                    LoadData()
                    CurrentFile = sModelFile
                    bModelOpened = True
                    DataChanged = False
                    ' Splices the model path into the title after its last four-space run, in the
                    ' same way as the "-p " branch.
                    Text = Text.Remove(Text.LastIndexOf("    "), Text.Length - Text.LastIndexOf("    ")) + "    " + sModelFile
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

        '-----------------------------------------------------------------------
        ' Form for drawing
        DrawForm.Owner = Me
        ' Places the drawing window to the right of GroupBox1 plus 5, and below the load cases
        ' grid plus 85. Its width and height fill the rest of this form minus 10 and 20. For
        ' example, with a form 1200 wide and an X of 380, the width is 810.
        DrawForm.Location = New System.Drawing.Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20
        '--------------------------------------------------------------------------------
        'Load example
        If OutFolder = "" And oArgs.GetLength(0) = 1 Then
            Dim oOpener As FlangeWebPlatesBeamsFileLoader
            Dim sExampleFileName As String

            ' The example path is the startup folder, then "\example", then FileExtension.
            sExampleFileName = Application.StartupPath + "\example" + FileExtension
            If System.IO.File.Exists(sExampleFileName) Then
                bOpening = True
                RemoveDataBindings()
                oOpener = New FlangeWebPlatesBeamsFileLoader
                oOpener.Open(sExampleFileName, Connection)
                ' knot.connection is pointed at Connection before LoadData runs, and it is set
                ' again near the end of Form1_Load.
                knot.connection = Connection
                LoadData()
                AddDataBindings()
                ' The example counts as unsaved work: bModelOpened stays False, so on closing the
                ' user is asked for a new file instead of a save to the example's path.
                bModelOpened = False
                DataChanged = False
                ' Any results stored in the example are cleared, along with the list of failing
                ' combinations, so that nothing is shown before a calculation runs.
                If Connection.Outputs IsNot Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If
                bOpening = False
                GetInputErrors()
            End If
        End If
        ' Two fixed load cases replace whatever was loaded, and the grid is locked.
        ' ArrayList.Clone makes a shallow copy, so Connection gets its own list that holds the
        ' same LoadCaseMNV objects passed to the grid.
        If (DEMO = True) Then
            Dim cl As New ArrayList
            cl.Add(New UILibrary.LoadCaseMNV("lc1", 50, 80, 100))
            cl.Add(New UILibrary.LoadCaseMNV("lc2", 120, 40, 205))
            Me.LoadCasesGrid1.LoadValues(cl)
            Connection.LoadCases = CType(cl.Clone, ArrayList)
            LoadCasesGrid1.Enabled = False
        Else
            LoadCasesGrid1.Enabled = True
        End If
        ' The final language comes from the current culture: "el" selects Greek and any other
        ' culture selects English.
        If (System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "el") Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If
        DataChanged = False
        ' The layout is arranged, the drawing is bound to the final model, and one "Draw" command
        ' runs before the drawing window is shown.
        SetGroupBoxesPosition()
        knot.connection = Connection
        ExecuteCommand("Draw")
        DrawForm.Show()
    End Sub

    ''' <summary>
    ''' Each toolbar item carries its command string in Tag, so a click sends the same command as
    ''' the matching menu item.
    ''' </summary>
    Private Sub toolbar1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ExecuteCommand(CType(e.ClickedItem.Tag, String))
    End Sub

    ''' <summary>
    ''' The manual sits beside the startup folder rather than inside it. With StartupPath
    ''' "C:\App\bin", the path becomes "C:\App\Manuals\TechNotes.pdf", or TechNotesEN.pdf in
    ''' English.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim sPdfDoc As String

        If LanguageIsGreek Then
            sPdfDoc = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotes.pdf"
        Else
            sPdfDoc = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\TechNotesEN.pdf"
        End If
        System.Diagnostics.Process.Start(sPdfDoc)
    End Sub

    ''' <summary>
    ''' Finds the load case whose ID matches the combo text and shows its outputs as a 1-based row.
    ''' With IDs "lc1" and "lc2", selecting "lc2" gives row 2. If IDs repeat, ShowOutputs runs once
    ''' for each match and the last match wins.
    ''' </summary>
    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim sLoadCase As String
        Dim iLoadCase As Integer

        sLoadCase = FailComboBox.Text
        iLoadCase = 0
        For Each oCase As LoadCaseMNV In Connection.LoadCases
            If oCase.ID = sLoadCase Then
                SelectedLoadCaseRow = iLoadCase + 1
                ShowOutputs()
            End If
            iLoadCase = iLoadCase + 1
        Next
    End Sub

    ''' <summary>
    ''' Moving or resizing the form re-runs SetGroupBoxesPosition so that the group boxes keep their
    ''' placement.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        SetGroupBoxesPosition()
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Opens the compiled help, Greek or English, at topic id "12". The help folder sits beside the
    ''' startup folder in the same way as the manuals.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim HelpFile As String
        If LanguageIsGreek Then
            HelpFile = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelp.chm"
        Else
            HelpFile = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Help\RennoNix3JHelpEN.chm"
        End If
        Help.ShowHelp(Me, HelpFile, HelpNavigator.TopicId, "12")
    End Sub

    ''' <summary>
    ''' Opens the design reference PDF from the Manuals folder beside the startup folder, with an EN
    ''' suffix in English.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim sPdfDoc As String

        If LanguageIsGreek Then
            sPdfDoc = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReference.pdf"
        Else
            sPdfDoc = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\Manuals\SteelConDesignReferenceEN.pdf"
        End If
        System.Diagnostics.Process.Start(sPdfDoc)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click 'Draw button
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' Steps to the next load case. With 2 cases and the row at 2, the test fails and nothing
    ''' changes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SelectedLoadCaseRow < LoadCasesGrid1.al.Count Then
            SelectedLoadCaseRow = SelectedLoadCaseRow + 1
            ShowOutputs()
        End If
    End Sub

    ''' <summary>
    ''' Steps to the previous load case, but never below row 1.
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
    ''' The dialog gets the current language flag, and it is disposed after ShowDialog returns
    ''' because a form shown modally is not disposed when it closes.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim AboutForm1 As AboutForm

        AboutForm1 = New AboutForm
        AboutForm1.LanguageIsGreek = LanguageIsGreek
        AboutForm1.ShowDialog()
        AboutForm1.Dispose()
    End Sub

    ''' <summary>
    ''' A click on the error tab header toggles the panel. ShowErrors decides which way it goes and
    ''' is also the direction Timer1_Tick animates.
    ''' </summary>
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors = True Then
            HideInputErrors()
        Else
            ShowInputErrors()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the input tabs 15 pixels narrower than the group box, keeps the box in front, and lays
    ''' the boxes out again.
    ''' </summary>
    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        TabControl1.Width = GroupBox1.Width - 15
        GroupBox1.BringToFront()
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Moves the panel 40 pixels per tick with its right edge fixed at the Panel2 width. Starting
    ''' from 30, it reaches 310 after seven ticks, and on the eighth tick 350 is clamped to 340 and
    ''' the timer stops. Closing runs the same steps down to 30.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ShowErrors = True Then
            errorPanelWidth = errorPanelWidth + 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Timer1.Stop()
            End If
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New System.Drawing.Size(errorPanelWidth, 160)
        Else
            errorPanelWidth = errorPanelWidth - 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Timer1.Stop()
            End If
            TabControl2.Location = New Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New System.Drawing.Size(errorPanelWidth, 160)
        End If
    End Sub

    ''' <summary>
    ''' Repeats the CheckHasp test. While DEMO is set, the grid is emptied and refilled with the two
    ''' fixed cases on every tick, and Connection gets a fresh shallow copy. Only the DEMO case acts
    ''' here, so the grid's Enabled state is otherwise left as it is.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        DEMO = Not (CheckHasp(False))
        If DEMO = True Then
            Dim cl As New ArrayList
            cl.Add(New UILibrary.LoadCaseMNV("lc1", 50, 80, 100))
            cl.Add(New UILibrary.LoadCaseMNV("lc2", 120, 40, 205))
            Me.LoadCasesGrid1.LoadValues(New ArrayList)
            Me.LoadCasesGrid1.LoadValues(cl)
            Connection.LoadCases = CType(cl.Clone, ArrayList)
            LoadCasesGrid1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The menu items and buttons below only map to command strings for ExecuteCommand. MenuItem11
    ''' and Button1 both send "Calculate".
    ''' </summary>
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
    ''' Closing through the menu goes through Form1_Closing, so the save prompts still apply.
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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

    ''' <summary>
    ''' Hovering over this text box, and over each of the bound text boxes that follow, calls Focus
    ''' on the form itself.
    ''' </summary>
    Private Sub projectTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles projectTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub connectionTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles connectionTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub gapTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gapTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub aflTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles aflTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub awTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles awTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub aplate_flangeTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles aplate_flangeTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub aplate_webTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles aplate_webTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub bplate_flangeTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bplate_flangeTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub bplate_webTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bplate_webTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub tplate_flangeTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tplate_flangeTextBox.MouseEnter
        Focus()
    End Sub

    Private Sub tplate_webTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tplate_webTextBox.MouseEnter
        Focus()
    End Sub

    ''' <summary>
    ''' Runs four prompts, one for each combination of language and bModelOpened. For an opened
    ''' file, Yes saves to it, No closes, and Cancel keeps the form open. For unsaved work, Yes runs
    ''' Save As, and e.Cancel then takes DataChanged, so the form closes only if that save left
    ''' DataChanged False.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If HaspOK = False Then
            Exit Sub
        End If
        GroupBox1.Focus() 'Force a lost forcus event in order 
        'to update the dataBindings

        If LanguageIsGreek Then
            If bModelOpened = True Then
                If DataChanged = True Then
                    Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", _
                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFile")
                        Case DialogResult.No
                        Case DialogResult.Cancel
                            e.Cancel = True
                    End Select
                End If
            Else
                If DataChanged = True Then
                    Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", _
                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFileAs")
                            e.Cancel = DataChanged
                        Case DialogResult.No
                        Case DialogResult.Cancel
                            e.Cancel = True
                    End Select
                End If
            End If
        Else
            If bModelOpened = True Then
                If DataChanged = True Then
                    Select Case MessageBox.Show("Do you want to save the changes you made to your project?", "Save", _
                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFile")
                        Case DialogResult.No
                        Case DialogResult.Cancel
                            e.Cancel = True
                    End Select
                End If
            Else
                If DataChanged = True Then
                    Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", _
                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ExecuteCommand("SaveFileAs")
                            e.Cancel = DataChanged
                        Case DialogResult.No
                        Case DialogResult.Cancel
                            e.Cancel = True
                    End Select
                End If
            End If
        End If
        ' The drawing window is closed only when the close really proceeds, so a cancelled close
        ' leaves both windows open.
        If Not e.Cancel Then
            DrawForm.close_me()
        End If
    End Sub

End Class
