Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every caption in English, then rebuilds the input errors and the results shown, so
    ''' they come out in English too. The title keeps the open file after its four spaces.
    ''' </summary>
    Private Sub SwitchToEnglish()
        ' Set first, because ShowOutputs, called at the end, reads LanguageIsGreek to pick between
        ' its Greek and English lines.
        LanguageIsGreek = False

        OpenFile.Text = "Open"
        OpenFile.ToolTipText = "Open"
        SaveFile.Text = "Save"
        SaveFile.ToolTipText = "Save"
        _DXF.ToolTipText = "Export to .dxf"
        ShowResults.Text = "Report"
        ShowResults.ToolTipText = "Show results"

        MenuItem1.Text = "File"
        MenuItem3.Text = "Open"
        MenuItem4.Text = "Save As"
        MenuItem5.Text = "Save"
        MenuItem6.Text = "Export to .dxf"
        MenuItem9.Text = "Exit"
        MenuItem10.Text = "Connection"
        MenuItem11.Text = "Calculate (EC3)"
        MenuItem12.Text = "Show results"
        MenuItem14.Text = "Language"
        MenuItem15.Text = "Greek"
        ' The two language items are checked as a pair, so exactly one shows as active.
        MenuItem15.Checked = False
        MenuItem16.Text = "English"
        MenuItem16.Checked = True

        ' The title is rebuilt with four spaces before CurrentFile, as open and save expect: they
        ' cut the title at its last run of four spaces. Before any open or save, CurrentFile is
        ' Nothing, and the & operator treats it as an empty string, so the bare title remains.
        If DEMO Then
            Me.Text = "Beam to column connection with plate [DEMO version]    " & CurrentFile
        Else
            Me.Text = "Beam to column connection with plate    " & CurrentFile
        End If

        GroupBox1.Text = "Connection's properties"
        GroupBox2.Text = "Actions"
        Button1.Text = "Calculate (EC3)"
        Label19.Text = "Load case"
        FailCombosLabel.Text = "Combinations that fail:"
        ' This label captions aTextBox, whose Text is bound to Connection.Data.a.
        Label1.Text = "Weld thickness a (mm)"
        ' While the error panel is open its tab reads "X".
        If Not ShowErrors Then TabControl2.TabPages(0).Text = "Input errors"

        TabPage1.Text = "Results"
        TabPage3.Text = "Beam"
        TabPage4.Text = "Column"
        TabPage5.Text = "Plate"
        TabPage6.Text = "Bolts"

        MemberControl1.values.TextEN = "Beam"
        MemberControl1.SwitchToEnglish()
        MemberControl2.values.TextEN = "Column"
        MemberControl2.SwitchToEnglish()
        PlateBolts1.values.TextEN = "Plate and bolts"
        PlateBolts1.SwitchToEnglish()
        BoltsControl1.values.TextEN = "Bolts"
        BoltsControl1.SwitchToEnglish()
        LoadCasesGrid1.TextEN = "Load cases (kN units)"
        LoadCasesGrid1.SwitchToEnglish()
        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()

        ' These calls rebuild the texts already on screen in the new language. ShowOutputs exits
        ' at once when Outputs is Nothing or SelectedLoadCaseRow is outside 1 to Outputs.Count. At
        ' startup, LoadDefaults calls this with SelectedLoadCaseRow at 0, so only the input errors
        ' are rebuilt.
        GetInputErrors()
        ShowOutputs()
    End Sub

    ''' <summary>
    ''' Greek counterpart of SwitchToEnglish; it sets the same captions.
    ''' </summary>
    Private Sub SwitchToGreek()
        ' Set first for the same reason as in SwitchToEnglish: ShowOutputs at the end reads this
        ' flag.
        LanguageIsGreek = True

        OpenFile.Text = "Άνοιγμα"
        OpenFile.ToolTipText = "Άνοιγμα"
        SaveFile.Text = "Αποθήκευση"
        SaveFile.ToolTipText = "Αποθήκευση"
        _DXF.ToolTipText = "Εξαγωγή σε .dxf"
        ShowResults.Text = "Τεύχος"
        ShowResults.ToolTipText = "Εμφάνισε τεύχος"

        MenuItem1.Text = "Αρχείο"
        MenuItem3.Text = "Άνοιγμα"
        MenuItem4.Text = "Αποθήκευση ως"
        MenuItem5.Text = "Αποθήκευση"
        MenuItem6.Text = "Εξαγωγή σε .dxf"
        MenuItem9.Text = "Έξοδος"
        MenuItem10.Text = "Σύνδεση"
        MenuItem11.Text = "Υπολογισμός κατά ΕΚ3"
        MenuItem12.Text = "Τεύχος υπολογισμών"
        MenuItem14.Text = "Γλώσσα"
        MenuItem15.Text = "Ελληνική"
        MenuItem15.Checked = True
        MenuItem16.Text = "Αγγλική"
        MenuItem16.Checked = False

        ' Only the product name is translated; the DEMO marker and the four spaces before
        ' CurrentFile stay as open and save expect.
        If DEMO Then
            Me.Text = "Σύνδεση δοκού υποστυλώματος με έλασμα [DEMO version]    " & CurrentFile
        Else
            Me.Text = "Σύνδεση δοκού υποστυλώματος με έλασμα    " & CurrentFile
        End If

        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        GroupBox2.Text = "Ενέργειες"
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Label19.Text = "Συνδυασμός φόρτισης"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        Label1.Text = "Πάχος συγκόλλησης a (mm)"
        ' While the error panel is open, its tab keeps its "X", so the caption is set only when
        ' the panel is closed.
        If Not ShowErrors Then TabControl2.TabPages(0).Text = "Σφάλματα"

        TabPage1.Text = "Αποτελέσματα"
        TabPage3.Text = "Δοκός"
        TabPage4.Text = "Υποστύλωμα"
        TabPage5.Text = "Έλασμα"
        TabPage6.Text = "Κοχλίες"

        MemberControl1.values.TextGR = "Δοκός"
        MemberControl1.SwitchToGreek()
        MemberControl2.values.TextGR = "Υποστύλωμα"
        MemberControl2.SwitchToGreek()
        PlateBolts1.values.TextGR = "Έλασμα και κοχλίες"
        PlateBolts1.SwitchToGreek()
        BoltsControl1.values.TextGR = "Κοχλίες"
        BoltsControl1.SwitchToGreek()
        LoadCasesGrid1.TextGR = "Συνδυασμοί φόρτισης (kN μονάδες)"
        LoadCasesGrid1.SwitchToGreek()
        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()

        ' ShowOutputs rewrites the strength and ratio lines with the Greek labels and the Greek
        ' failure word.
        GetInputErrors()
        ShowOutputs()
    End Sub

End Class
