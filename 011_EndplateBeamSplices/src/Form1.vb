' Runs the main window for designing an endplate beam splice connection. At start-up it sets the
' UI language, loads a connection model from the command line or from an example file, and places
' the drawing window. Most menu, toolbar and button clicks go to ExecuteCommand by command name.
' Controls edit the shared Connection object through data bindings. These bindings are removed
' while a file is read into Connection and added back afterwards. The DataChanged, bModelOpened
' and DEMO flags tie together loading, saving and closing. Timer1 animates the input-error panel,
' and Timer2 rechecks CheckHasp every five seconds.
Imports System.Management
Imports System.IO
Imports System.Runtime.InteropServices
Imports Tao.OpenGl
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents FailCombosLabel As System.Windows.Forms.Label
    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents EndplateBolts1 As UILibrary.EndplateBolts
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents UseOfHaunchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents haunchControl As UILibrary.MemberControl
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents UseBeamStiffenerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents fy_stiff_beamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveDXFFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents _DXF As System.Windows.Forms.ToolStripButton
    Friend WithEvents degreesTextBox As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before AddDataBindings attaches
    ''' them to Connection.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddDataBindings()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is disposed only on an explicit Dispose, not from the finalizer
        ' path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' This is the single model shared by every input control, the file loader, knot and the close
    ''' prompts. File loading fills this same instance rather than replacing the field.
    ''' </summary>
    Public Connection As EvlaVo.EndPlateBeamSplicesConnection = New EvlaVo.EndPlateBeamSplicesConnection
    ''' <summary>
    ''' DataChanged is read on closing to decide whether to offer a save. The load code resets it to
    ''' False after each model load.
    ''' </summary>
    Private DataChanged As Boolean
    ''' <summary>
    ''' bModelOpened is True only after a file named on the command line loads. The example file
    ''' leaves it False, so closing offers Save As instead of Save.
    ''' </summary>
    Private bModelOpened As Boolean
    ''' <summary>
    ''' bOpening is set only while a file is being read into Connection.
    ''' </summary>
    Private bOpening As Boolean
    ''' <summary>
    ''' bLoading is set only during the first part of Form1_Load, up to the command-line handling.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' FileExtension supplies the extension of the example file looked for next to the executable.
    ''' </summary>
    Private FileExtension As String = ".ecp3j11"
    Private CurrentFile As String
    Private LanguageIsGreek As Boolean
    ''' <summary>
    ''' SelectedLoadCaseRow is a 1-based row of the load cases. Button3 and Button4 keep it between
    ''' 1 and LoadCasesGrid1.al.Count.
    ''' </summary>
    Private SelectedLoadCaseRow As Int32
    ''' <summary>
    ''' errorPanelWidth is the current width of the error panel. Timer1 keeps it between 30 when
    ''' collapsed and 340 when open.
    ''' </summary>
    Private errorPanelWidth As Int32
    ''' <summary>
    ''' ShowErrors decides whether Timer1 widens or narrows the error panel, and whether a click on
    ''' its tab hides or shows it.
    ''' </summary>
    Private ShowErrors As Boolean
    Private HaspOK As Boolean = True
    ''' <summary>
    ''' DEMO is the negation of the last CheckHasp result. While it is True, the load cases are
    ''' replaced by two fixed cases and the grid is locked.
    ''' </summary>
    Private DEMO As Boolean
    ''' <summary>
    ''' OutFolder is filled only from the text after "#" in the command-line arguments. It stays
    ''' Nothing otherwise.
    ''' </summary>
    Private OutFolder As String
    ''' <summary>
    ''' DrawForm is created with the form, owned by it, and closed through close_me when the main
    ''' form closes.
    ''' </summary>
    Private DrawForm As New TaoForm



#Region " UI Commands "
    ''' <summary>
    ''' Relabels every control in English and records the choice in LanguageIsGreek, which message
    ''' boxes and manual paths read later. The user controls get their caption first and then switch
    ''' their own labels.
    ''' </summary>
    Private Sub SwitchToEnglish()
        LanguageIsGreek = False

        Button5.Text = "Draw"


        ' Toolbar items are addressed by position, so items 0 to 3 must stay in the order Open,
        ' Save, DXF export, Show results.
        toolbar1.Items.Item(0).ToolTipText = "Open"
        toolbar1.Items.Item(1).ToolTipText = "Save"
        toolbar1.Items.Item(2).ToolTipText = "Export to .dxf"
        toolbar1.Items.Item(3).ToolTipText = "Show results"


        MenuItem3.Text = "File"
        MenuItem4.Text = "Open"
        MenuItem5.Text = "Save As"
        MenuItem6.Text = "Save"
        MenuItem7.Text = " Export to .dxf"
        MenuItem8.Text = "Exit"
        MenuItem9.Text = "Connection"
        MenuItem10.Text = "Calculate (EC3)"
        MenuItem11.Text = "Show results"
        MenuItem12.Text = "Language"
        MenuItem13.Text = "Greek"
        MenuItem14.Text = "English"
        MenuItem15.Text = "Help"
        ' Only one of the two language menu items is checked at a time; SwitchToGreek sets the
        ' opposite pair.
        MenuItem13.Checked = False
        MenuItem16.Text = "User manual"
        MenuItem14.Checked = True
        MenuItem17.Text = "Analysis reference and verification examples"
        MenuItem18.Text = "About"

        GroupBox2.Text = "Actions"
        Button1.Text = "Calculate (EC3)"
        Button2.Text = "Predesign"
        TabPage1.Text = "Results"

        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"


        GroupBox1.Text = "Connection's properties"
        TabControl2.TabPages(0).Text = "Input errors"
        UseOfHaunchCheckBox.Text = "Use of haunch"
        Label44.Text = "Weld thickness between haunch and beam flange"
        Label11.Text = "Angle between beam and haunch flange"
        Label7.Text = "degrees"
        UseBeamStiffenerCheckBox.Text = "Use of beam web stiffener"
        GroupBox8.Text = "Beam web stiffener"
        Label9.Text = "Steel quality"
        Label14.Text = "Thickness"

        ToolStripMenuItem1.Text = "Tecnical Notes"

        ' The title ends with four spaces and CurrentFile. The file-open code cuts the title at
        ' the last run of four spaces and appends a new path, so that separator must stay.
        If DEMO Then
            Me.Text = "RennoNix3J - Beam splices connection with endplates [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Beam splices connection with endplates    " & CurrentFile
        End If
        Label19.Text = "Load case"
        FailCombosLabel.Text = "Combinations that fail:"
        FailureLabel.Text = "None of the combinations fails"
        TabPage1.Text = "Results"

        TabPage3.Text = "Bolts"
        TabPage2.Text = "Beam"
        TabPage4.Text = "End plate"
        TabPage5.Text = "Welds"
        TabPage7.Text = "Haunch"

        ' Each user control's English caption is set before its SwitchToEnglish call.
        MemberControl1.values.TextEN = "Beam"
        MemberControl1.SwitchToEnglish()
        BoltsControl1.values.TextEN = "Bolts"
        BoltsControl1.SwitchToEnglish()
        EndplateBolts1.values.TextEN = "End plate"
        EndplateBolts1.SwitchToEnglish()
        LoadCasesGrid1.TextEn = "Load cases (kN-m units)"

        LoadCasesGrid1.SwitchToEnglish()
        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()
        haunchControl.values.TextEN = "Haunch"
        haunchControl.SwitchToEnglish()

        Label5.Text = "Moment strength"
        Label8.Text = "Moment capacity"

        Label20.Text = "Bolts Interaction Capacity"
        Label18.Text = "Shear strength"
        Label16.Text = "Shear capacity"

        Label26.Text = "Weld capacity"

        Label24.Text = "Rotational stiffness of joint"


        ' The input-error list is rebuilt after every label change.
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Mirrors SwitchToEnglish with Greek texts and sets LanguageIsGreek to True. It is called once
    ''' at the start of Form1_Load so every label has a value before the culture check picks the
    ''' final language.
    ''' </summary>
    Private Sub SwitchToGreek()
        LanguageIsGreek = True

        Button5.Text = "Σχεδίαση"


        toolbar1.Items.Item(0).ToolTipText = "Άνοιγμα"
        toolbar1.Items.Item(1).ToolTipText = "Αποθήκευση"
        toolbar1.Items.Item(2).ToolTipText = "Εξαγωγή σε .dxf"
        toolbar1.Items.Item(3).ToolTipText = "Εμφάνισε τεύχος"


        MenuItem3.Text = "Αρχείο"
        MenuItem4.Text = "Άνοιγμα"
        MenuItem5.Text = "Αποθήκευση ως"
        MenuItem6.Text = "Αποθήκευση"
        MenuItem7.Text = "Εξαγωγή σε .dxf"
        MenuItem8.Text = "Έξοδος"
        MenuItem9.Text = "Σύνδεση"
        MenuItem10.Text = "Υπολογισμός κατά ΕΚ3"
        MenuItem11.Text = "Αποτελέσματα"
        MenuItem12.Text = "Γλώσσα"
        MenuItem13.Text = "Ελληνική"
        MenuItem14.Text = "Αγγλική"
        MenuItem15.Text = "Βοήθεια"
        MenuItem14.Checked = False
        MenuItem16.Text = "Εγχειρίδιο χρήσης"
        MenuItem13.Checked = True
        MenuItem17.Text = "Εγχειρίδιο ανάλυσης και παραδειγμάτων επιβεβαίωσης"
        MenuItem18.Text = "Περί"

        GroupBox2.Text = "Ενέργειες"
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Button2.Text = "Προδιαστασιολόγηση"
        TabPage1.Text = "Αποτελέσματα"

        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"

        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        TabControl2.TabPages(0).Text = "Σφάλματα"
        UseOfHaunchCheckBox.Text = "Χρήση υποστηρίγματος"
        Label44.Text = "Πάχος συγκόλλησης μεταξύ υποστηρίγματος και πέλμα δοκού"
        Label11.Text = "Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού"
        Label7.Text = "μοίρες"
        UseBeamStiffenerCheckBox.Text = "Χρήση ενισχυτικού ελάσματος κορμού δοκού"
        GroupBox8.Text = "Ενισχυτικό έλασμα κορμού δοκού"
        Label9.Text = "Ποιότητα χάλυβα"
        Label14.Text = "Πάχος"

        ToolStripMenuItem1.Text = "Τεχνικές οδηγίες"

        ' The same four-space separator before CurrentFile is kept here for the title rewrite done
        ' on file open.
        If DEMO Then
            Me.Text = "RennoNix3J - Αποκατάσταση συνέχειας δοκού με μετωπικές πλάκες [DEMO version]    " & CurrentFile
        Else
            Me.Text = "RennoNix3J - Αποκατάσταση συνέχειας δοκού με μετωπικές πλάκες    " & CurrentFile
        End If
        Label19.Text = "Συνδυασμός φόρτισης"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"

        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        TabPage1.Text = "Αποτελέσματα"

        TabPage3.Text = "Κοχλίες"
        TabPage2.Text = "Δοκός"
        TabPage4.Text = "Μετωπική πλάκα"
        TabPage5.Text = "Συγκολλήσεις"
        TabPage7.Text = "Υποστήριγμα"

        ' As in the English path, each control's caption is assigned before it switches its own
        ' labels.
        MemberControl1.values.TextGR = "Δοκός"
        MemberControl1.SwitchToGreek()
        BoltsControl1.values.TextGR = "Κοχλίες"
        BoltsControl1.SwitchToGreek()
        EndplateBolts1.values.TextGR = "Μετωπική πλάκα"
        EndplateBolts1.SwitchToGreek()
        LoadCasesGrid1.TextGR = "Εντατικά μεγέθη (kN-m μονάδες)"
        LoadCasesGrid1.SwitchToGreek()
        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()
        haunchControl.values.TextGR = "Υποστήριγμα"
        haunchControl.SwitchToGreek()

        Label5.Text = "Ροπή αντοχής"
        Label8.Text = "Λόγος αστοχίας σε ροπή"

        Label20.Text = "Λόγος αστοχίας κοχλιών σε αλληλεπίδραση εφελκυσμού-διάτμησης"
        Label18.Text = "Τέμνουσα δύναμη αντοχής"
        Label16.Text = "Λόγος αστοχίας σε διάτμηση"

        Label26.Text = "Λόγος αστοχίας τάσεων συγκόλλησης"

        Label24.Text = "Στροφική δυσκαμψία κόμβου"


        ' Rebuilds the error list in the new language's wording.
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' The load runs in a fixed order. It sets default labels and checks CheckHasp, lays out the
    ''' tabs, and seeds a default model. It then opens a file from the arguments or the example
    ''' file, forces the demo load cases if needed, and picks the language by culture. Finally it
    ''' resets DataChanged, positions the panels, and draws before showing the drawing window.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SwitchToGreek()

        ' CheckHasp is called with True here and with False from Timer2.
        DEMO = Not CheckHasp(True)

        ' From now on, Timer2 repeats the CheckHasp test every five seconds for the life of the
        ' form.
        Timer2.Interval = 5000
        Timer2.Start()

        bLoading = True

        ' This leaves 40 pixels of the group box for its caption and margins.
        TabControl1.Height = GroupBox1.Height - 40

        ' The stiffener steel quality starts at the first list entry.
        fy_stiff_beamComboBox.SelectedIndex = 0

        ' The error panel starts collapsed to the 30-pixel width that Timer1 uses as its minimum,
        ' at the 160-pixel height Timer1 always keeps.
        TabControl2.Size = New Size(30, 160)

        Dim tab As TabPage
        ' The results page, TabPage1, is skipped. Every other page is shown and made scrollable so
        ' its contents are laid out.
        For Each tab In TabControl1.TabPages
            If tab.Name <> "TabPage1" Then
                tab.Show()
                tab.AutoScroll = True
            End If
        Next
        ' Hides the unselected pages, which Mono's TabControl leaves visible after Show.
        For Each tab In TabControl1.TabPages
            If tab IsNot TabControl1.SelectedTab Then tab.Hide()
        Next
        ' A zero load case with ID "1" is added so the model never starts with an empty load-case
        ' list.
        Connection.LoadCases.Add(New UILibrary.LoadCaseMNV("1", 0, 0, 0))
        DataChanged = False
        ' This selects the second page in TabControl1's collection.
        TabControl1.SelectedIndex = 1

        SplitContainer1.SplitterDistance = 372
        TabControl1.Width = 360
        ' The default beam section is set on the model and then copied into MemberControl1,
        ' because LoadValues reads from Connection.
        Connection.Data.Beam.SectionName = "IPE300"
        MemberControl1.LoadValues(Me.Connection.Data.Beam)
        GetInputErrors()
        ' DataChanged is cleared again because the steps above go through the bound controls.
        DataChanged = False

        bLoading = False

        Dim Args() As String
        Args = System.Environment.GetCommandLineArgs
        ' Args(0) is the executable itself, so a count above 1 means at least one real argument
        ' was passed.
        If Args.GetLength(0) > 1 Then
            'Load the model been processed sent as an argument
            Dim path As String = ""
            Dim i As Int32

            ' Arguments are re-joined with one space each, so a path split across several
            ' arguments is rebuilt. The result always ends with a space, which is cut from the file
            ' name, as Windows cuts it.
            For i = 1 To Args.GetLength(0) - 1
                path = path + Args(i) + " "
            Next
            ' For "-p", the model path is everything after the first three characters, with the
            ' trailing space removed. For example, arguments "-p" and "C:\a.ecp3j11" join to "-p
            ' C:\a.ecp3j11 " and open "C:\a.ecp3j11".
            If path.StartsWith("-p ") Then
                bOpening = True
                Dim loader As New EvlaVo.EndPlateBeamSplicesFileLoader
                Try
                    ' Bindings are detached while the loader rewrites Connection and are
                    ' re-attached in Finally, so the controls are bound again even when the file
                    ' is rejected.
                    RemoveDataBindings()
                    loader.Open(path.Remove(0, 3).TrimEnd(), Connection)
                    LoadData()

                    CurrentFile = path.Remove(0, 3).TrimEnd()
                    bModelOpened = True
                    DataChanged = False
                    ' Everything from the last four-space separator in the title onward is cut
                    ' off, and the separator plus the new path is appended. The language prefix
                    ' and DEMO marker are kept.
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + path.Remove(0, 3).TrimEnd()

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
                Dim filenameC As String
                Dim beforeHash As String
                ' Any other argument form is split at the first "#": the text before it, minus its
                ' first character, is the file to open, and the text after it becomes OutFolder.
                ' The arguments were joined with single spaces, so "Xa.ext" "#C:\out" gives path
                ' "Xa.ext #C:\out " and OutFolder "C:\out". Without a "#", the whole argument is
                ' the file to open.
                If path.IndexOf("#") < 0 Then
                    filenameC = path.TrimEnd()
                Else
                    beforeHash = path.Remove(path.IndexOf("#"), path.Length - path.IndexOf("#"))
                    filenameC = beforeHash.Remove(0, 1).TrimEnd()
                    OutFolder = path.Substring(path.IndexOf("#"), path.Length - path.IndexOf("#")).Replace("#", "")
                    ' Spaces around the folder are stripped; spaces inside the folder name stay.
                    OutFolder = OutFolder.Trim()
                End If

                ' This is the same guarded open sequence as the "-p" branch, applied to the file
                ' name taken before "#".
                bOpening = True
                Dim loader As New EvlaVo.EndPlateBeamSplicesFileLoader
                Try
                    RemoveDataBindings()
                    loader.Open(filenameC, Connection)
                    LoadData()

                    CurrentFile = filenameC
                    bModelOpened = True
                    DataChanged = False
                    Me.Text = Me.Text.Remove(Me.Text.LastIndexOf("    "), Me.Text.Length - Me.Text.LastIndexOf("    ")) + "    " + filenameC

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

        ' As the owner, the main form keeps DrawForm above itself. DrawForm is placed right of
        ' GroupBox1, 5 pixels away, and 85 pixels below the load cases grid.
        DrawForm.Owner = Me
        DrawForm.Location = New Point(GroupBox1.Location.X + GroupBox1.Width + 5, LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + 85)
        ' The width and height fill the rest of the main window, less 10 and 20 pixel margins.
        DrawForm.Width = Me.Width - DrawForm.Location.X - 10
        DrawForm.Height = Me.Height - DrawForm.Location.Y - 20
        ' In Visual Basic, a Nothing string compares equal to "", so an unset OutFolder passes
        ' this test. The example file is tried only when no arguments were given at all.
        If OutFolder = "" And Args.GetLength(0) = 1 Then
            Dim filenameC As String = Application.StartupPath & "\example" & FileExtension
            If File.Exists(filenameC) Then
                bOpening = True
                RemoveDataBindings()
                Dim loader As New EvlaVo.EndPlateBeamSplicesFileLoader
                ' Unlike the command-line branches, this open is not wrapped in Try.
                loader.Open(filenameC, Connection)
                ' knot gets the connection before LoadData runs.
                knot.connection = Connection
                LoadData()
                AddDataBindings()
                ' The example counts as not opened, so saving later goes through Save As and the
                ' example file is not overwritten.
                bModelOpened = False
                DataChanged = False
                ' Results stored in the example file are discarded so no stale outputs or failing
                ' combinations are shown.
                If Connection.Outputs IsNot Nothing Then
                    Connection.Outputs.Clear()
                    FailComboBox.Items.Clear()
                End If
                bOpening = False
                GetInputErrors()
            End If

        End If

        ' In DEMO mode, the grid shows two fixed load cases and is disabled.
        If DEMO = True Then
            Dim newCases As New ArrayList
            newCases.Add(New UILibrary.LoadCaseMNV("lc1", 20, 50, 70))
            newCases.Add(New UILibrary.LoadCaseMNV("lc2", 50, 30, 110))
            LoadCasesGrid1.LoadValues(newCases)
            ' ArrayList.Clone is a shallow copy. The model gets its own list holding the same
            ' load-case objects that the grid shows.
            Connection.LoadCases = newCases.Clone
            LoadCasesGrid1.Enabled = False
        Else
            LoadCasesGrid1.Enabled = True
        End If
        ' The four user controls are set to Greek here, then the current UI culture picks the
        ' final language below.
        EndplateBolts1.SwitchToGreek()
        haunchControl.SwitchToGreek()
        MemberControl1.SwitchToGreek()
        BoltsControl1.SwitchToGreek()
        ' "el" is the two-letter ISO code for Greek; any other culture gets English.
        If Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "el" Then
            SwitchToGreek()
        Else
            SwitchToEnglish()
        End If

        ' This clears whatever the loading and language steps above flagged, so closing right
        ' after start-up asks nothing.
        DataChanged = False
        SetGroupBoxesPosition()
        ' knot is pointed at Connection again, because the example-file branch may not have run.
        knot.connection = Me.Connection

        ' The connection is drawn before DrawForm becomes visible.
        ExecuteCommand("Draw")
        DrawForm.Show()
    End Sub

    ''' <summary>
    ''' The manuals folder is a sibling of the startup folder. For example, a startup path of
    ''' "C:\App\bin" gives "C:\App\Manuals\TechNotes.pdf", and Process.Start opens it with the
    ''' associated viewer.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim filepath As String
        If LanguageIsGreek Then
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Manuals\TechNotes.pdf"
        Else
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Manuals\TechNotesEN.pdf"
        End If
        System.Diagnostics.Process.Start(filepath)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim f As New AboutForm()
        f.LanguageIsGreek = LanguageIsGreek
        f.ShowDialog()
        ' The About form is shown modally and disposed right after it closes.
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The row is the 1-based position of the load case whose ID matches the selected text. For IDs
    ''' "1", "2", "3", choosing "2" gives row 2. With duplicate IDs, ShowOutputs runs for each match
    ''' and the last one stays shown.
    ''' </summary>
    Private Sub FailComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FailComboBox.SelectedIndexChanged
        Dim S As String = FailComboBox.Text
        Dim i As Int32
        i = 0
        For Each lc As UILibrary.LoadCaseMNV In Connection.LoadCases
            If lc.ID = S Then
                SelectedLoadCaseRow = i + 1
                ShowOutputs()
            End If
            i = i + 1
        Next

    End Sub

    ''' <summary>
    ''' Resizing or moving the form re-runs the panel layout.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        SetGroupBoxesPosition()
    End Sub


    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' The analysis reference is found in the same sibling Manuals folder as the technical notes,
    ''' with an "EN" suffix for English.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim filepath As String
        If LanguageIsGreek Then
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Manuals\SteelConDesignReference.pdf"
        Else
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Manuals\SteelConDesignReferenceEN.pdf"
        End If
        System.Diagnostics.Process.Start(filepath)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ExecuteCommand("Draw")
    End Sub

    ''' <summary>
    ''' This steps to the next load case, stopping at the last row of LoadCasesGrid1.al.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SelectedLoadCaseRow < LoadCasesGrid1.al.Count Then
            SelectedLoadCaseRow = SelectedLoadCaseRow + 1
            ShowOutputs()
        End If

    End Sub

    ''' <summary>
    ''' This steps to the previous load case, never below row 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If SelectedLoadCaseRow > 1 Then
            SelectedLoadCaseRow = SelectedLoadCaseRow - 1
            ShowOutputs()
        End If
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim filepath As String
        If LanguageIsGreek Then
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Help\RennoNix3JHelp.chm"
        Else
            filepath = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Help\RennoNix3JHelpEN.chm"
        End If
        ' The compiled help file opens at topic ID "10".
        Help.ShowHelp(Me, filepath, HelpNavigator.TopicId, "10")
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        SwitchToGreek()
    End Sub


    ''' <summary>
    ''' Any mouse press on the error panel toggles it between shown and hidden.
    ''' </summary>
    Private Sub TabControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseDown
        If ShowErrors Then HideInputErrors() Else ShowInputErrors()
    End Sub

    Private Sub GroupBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Resize
        ' TabControl1 is kept 15 pixels narrower than its group box.
        TabControl1.Width = GroupBox1.Width - 15
        GroupBox1.BringToFront()
        SetGroupBoxesPosition()
    End Sub

    ''' <summary>
    ''' Each tick moves the panel width 40 pixels toward its limit and stops the timer there. From
    ''' 30, opening goes 70, 110, and so on to 310, then 350 is clamped to 340 on the eighth tick.
    ''' Closing from 340 reaches 30 after eight ticks in the same way.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ShowErrors Then
            errorPanelWidth = errorPanelWidth + 40
            If errorPanelWidth > 340 Then
                errorPanelWidth = 340
                Timer1.Stop()
            End If
            ' The x position is Panel2's width minus the panel width, so the panel grows leftward
            ' while its right edge stays against Panel2's right side.
            TabControl2.Location = New System.Drawing.Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New System.Drawing.Size(errorPanelWidth, 160)
        Else
            errorPanelWidth = errorPanelWidth - 40
            If errorPanelWidth < 30 Then
                errorPanelWidth = 30
                Timer1.Stop()
            End If
            TabControl2.Location = New System.Drawing.Point(SplitContainer1.Panel2.Width - errorPanelWidth, TabControl2.Location.Y)
            TabControl2.Size = New System.Drawing.Size(errorPanelWidth, 160)
        End If

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' If this tick's check fails, DEMO is set again and the two fixed load cases overwrite the
        ' model's load cases.
        DEMO = Not CheckHasp(False)
        If DEMO = True Then
            Dim newCases As New ArrayList
            newCases.Add(New UILibrary.LoadCaseMNV("lc1", 20, 50, 70))
            newCases.Add(New UILibrary.LoadCaseMNV("lc2", 50, 30, 110))
            ' The grid is emptied first and then given the two fixed cases.
            LoadCasesGrid1.LoadValues(New ArrayList)
            LoadCasesGrid1.LoadValues(newCases)
            Connection.LoadCases = newCases.Clone
            LoadCasesGrid1.Enabled = False
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ExecuteCommand("OpenFile")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExecuteCommand("SaveFileAs")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ExecuteCommand("SaveFile")
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ExecuteCommand("DXF")
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Me.Close()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ExecuteCommand("ShowResults")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExecuteCommand("Calculate")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExecuteCommand("Predesign")
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        SwitchToEnglish()
    End Sub


    ''' <summary>
    ''' Each of these MouseEnter handlers moves focus to the form when the pointer enters the box,
    ''' so focus leaves whichever control held it.
    ''' </summary>
    Private Sub projectTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles projectTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub connectionTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connectionTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub aflTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aflTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub awTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles awTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub degreesTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles degreesTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub thetaTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thetaTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub ah_fcolTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ah_fcolTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub tst_beamTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tst_beamTextBox.MouseEnter
        Me.Focus()
    End Sub

    Private Sub bst_beamTextBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bst_beamTextBox.MouseEnter
        Me.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Toolbar buttons carry their command name in Tag, and that name is passed unchanged to
    ''' ExecuteCommand.
    ''' </summary>
    Private Sub toolbar1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolbar1.ItemClicked
        ExecuteCommand(CStr(e.ClickedItem.Tag))
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' When HaspOK is False, the form closes with no save prompt and DrawForm is not closed
        ' here.
        If HaspOK = False Then
            Exit Sub
        End If
        ' Focus is moved to GroupBox1 first, so the control being edited loses focus before
        ' DataChanged is read.
        Me.GroupBox1.Focus()
        If LanguageIsGreek = True Then
            If bModelOpened AndAlso DataChanged Then
                Select Case MessageBox.Show("Να αποθηκευτούν οι αλλαγές που έγιναν;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            ' For a model that never came from a file, Save As is offered. If DataChanged is still
            ' set after the save command, closing is cancelled.
            If Not bModelOpened AndAlso DataChanged Then
                Select Case MessageBox.Show("Θέλετε να σώσετε τη σύνδεση σε ένα νέο αρχείο;", "Αποθήκευση", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If

        Else
            If bModelOpened AndAlso DataChanged Then
                Select Case MessageBox.Show("Do you want to save the changes you made to your project?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFile")
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
            ' This is the English counterpart of the Save As prompt. If DataChanged is still set
            ' after the save command, the form stays open.
            If Not bModelOpened AndAlso DataChanged Then
                Select Case MessageBox.Show("Do you want to save your project to a new file?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ExecuteCommand("SaveFileAs")
                        e.Cancel = DataChanged
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If

        End If

        ' DrawForm is closed only when no prompt cancelled the close.
        If Not e.Cancel Then
            DrawForm.close_me()
        End If


    End Sub



End Class
