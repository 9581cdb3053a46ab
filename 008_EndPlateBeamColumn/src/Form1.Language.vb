Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Language "

    ''' <summary>
    ''' Switches every caption the form owns to English and then has each child control do the same.
    ''' LanguageIsGreek is cleared first, because HideInputErrors reads it to pick the error tab's
    ''' caption and GetInputErrors runs last, so both see English. MenuItem15 and MenuItem16 are the
    ''' Greek and English menu entries, and exactly one of them is left checked.
    ''' </summary>
    Private Sub SwitchToEnglish()
        LanguageIsGreek = False
        MenuItem15.Checked = False
        MenuItem16.Checked = True

        ' Toolbar buttons get their translated text through ToolTipText rather than through Text.
        OpenFile.ToolTipText = "Open"
        SaveFile.ToolTipText = "Save"
        _DXF.ToolTipText = "Export to .dxf"
        ShowResults.ToolTipText = "Show results"

        ' Most captions below come in identical pairs, one for each side's copy of the same field
        ' (GroupBox5 and GroupBox6 are the left and right connection). When adding a field,
        ' caption both copies here and in SwitchToGreek, or one side keeps the text of the
        ' previous language after a switch.
        GroupBox1.Text = "Connection's properties"
        TabPage1.Text = "Results"
        Label19.Text = "Load case"
        FailureLabel.Text = "None of the combinations fails"
        FailCombosLabel.Text = "Combinations that fail:"
        GroupBox5.Text = "Left Connection"
        GroupBox6.Text = "Right Connection"
        Label31.Text = "Exceeds 5% of member axial strength"
        Label30.Text = "Exceeds 5% of member axial strength"
        Label27.Text = "Bolt interaction capacity"
        Label28.Text = "Bolt interaction capacity"
        Label18.Text = "Joint classification by strength"
        Label17.Text = "Joint classification by strength"
        Label20.Text = "Joint classification by stiffness"
        Label16.Text = "Joint classification by stiffness"
        Label59.Text = "Weld capacity"
        Label60.Text = "Weld capacity"
        Label61.Text = "Stiffness capacity"
        Label62.Text = "Stiffness capacity"
        Label55.Text = "Shear capacity"
        Label63.Text = "Shear capacity"
        Label58.Text = "Shear strength"
        Label65.Text = "Shear strength"
        Label56.Text = "Moment capacity"
        Label66.Text = "Moment capacity"
        Label5.Text = "Moment strength"
        Label68.Text = "Moment strength"
        Button6.Text = "Critical mechanisms of bolt rows under tension"
        Button7.Text = "Critical mechanisms of bolt rows under tension"
        Label8.Text = "Total moment capacity"
        Label74.Text = "Column web plates weld capacity"
        TabPage9.Text = "Right beam"
        TabPage2.Text = "Left beam"
        Label54.Text = "Dimensions in mm"
        Label53.Text = "Dimensions in mm"
        Label52.Text = "Dimensions in mm"
        Label51.Text = "Beam length"
        Label48.Text = "Beam length"
        Stiffener_beam_rightCheckBox.Text = "Stiffener"
        Stiffener_beam_leftCheckBox.Text = "Stiffener"
        GroupBox7.Text = "Beam web stiffener"
        GroupBox8.Text = "Beam web stiffener"
        Label29.Text = "Stiffener steel quality:"
        Label4.Text = "Stiffener steel quality:"
        ' TabPage7, TabPage8 and the end plate, bolt and weld tabs below use the same wording as
        ' the captions given to the matching child controls at the end of this method, so a tab
        ' and its content read alike.
        TabPage7.Text = "General"
        CheckrotationalcapacityCheckBox.Text = "Check rotational capacity"
        Button8.Text = "Make the left connection the same as the right one"
        Left_ConnectionCheckBox.Text = "Left connection"
        NoupperfloorCheckBox.Text = "No upper floor"
        Lateral_Unbraced_FrameCheckBox.Text = "Lateral unbraced frame"
        TabPage8.Text = "Column"
        GroupBox11.Text = "Backing plates"
        Label77.Text = "Thickness"
        Label70.Text = "Thickness"
        Label76.Text = "Steel quality"
        Label22.Text = "Steel quality"
        BackingPlateDown_leftCheckBox.Text = "Back. plate"
        BackingPlateUp_leftCheckBox.Text = "Back. plate"
        BackingPlateUp_rightCheckBox.Text = "Back. plate"
        BackingPlateDown_rightCheckBox.Text = "Back. plate"
        GroupBox10.Text = "Column web plates"
        Label73.Text = "Weld thickness to the column"
        UseOfColumnWebPlatesCheckBox.Text = "Use of plates on both sides of the column web"
        ' Stiffener_below takes the singular caption and Stiffener_over the plural one, and
        ' SwitchToGreek keeps the same split.
        Stiffener_belowCheckBox.Text = "Stiffener"
        Stiffener_overCheckBox.Text = "Stiffeners"
        GroupBox9.Text = "Column transverse stiffeners"
        TabPage12.Text = "Right end plate"
        TabPage4.Text = "Left end plate"
        TabPage10.Text = "Right bolts"
        TabPage3.Text = "Left bolts"
        TabPage11.Text = "Right welds"
        TabPage5.Text = "Left welds"
        Label10.Text = "degrees"
        Label7.Text = "degrees"
        Label11.Text = "Angle between beam and haunch flange"
        Label9.Text = "Angle between beam and haunch flange"
        Label44.Text = "Weld thickness between haunch and beam flange"
        Label47.Text = "Weld thickness between haunch and beam flange"
        RightHaunchCheckBox.Text = "Use of right haunch"
        LeftHaunchCheckBox.Text = "Use of left haunch"
        ' GroupBox2 is also the box that SetGroupBoxesPosition places to the right of the load
        ' case grid.
        GroupBox2.Text = "Actions"
        Button2.Text = "Predesign"
        ' Button1 and MenuItem11 share the caption "Calculate (EC3)", so a wording change belongs
        ' in both.
        Button1.Text = "Calculate (EC3)"
        Button5.Text = "Draw"
        ' Menu entries are renamed by their generated names; MenuItem15 and MenuItem16 always read
        ' Greek and English in the current language, and the check mark set at the top of the
        ' method shows which one is active.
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
        MenuItem16.Text = "English"
        MenuItem8.Text = "Help"
        MenuItem18.Text = "User Manual"
        MenuItem17.Text = "Analysis reference and verification examples"
        ToolStripMenuItem3.Text = "Technical notes"
        MenuItem13.Text = "About"
        Label1.Text = "Project's name:"
        Label2.Text = "Connection's name:"
        ' This is the same caption HideInputErrors writes when the language is English;
        ' ShowInputErrors replaces it with "X" while the error panel is open.
        TabControl2.TabPages(0).Text = "Input errors"

        ' The title is rebuilt from scratch on each switch, so CurrentFile is appended again after
        ' four spaces; DEMO only adds the bracketed marker.
        If DEMO Then
            Me.Text = "Beam to column connection with end plates [DEMO version]    " & CurrentFile
        Else
            Me.Text = "Beam to column connection with end plates    " & CurrentFile
        End If

        ' Each child control gets its caption in values.TextEN before its own SwitchToEnglish
        ' call, so the caption is already in place when the control switches. Only the English
        ' text is written here; the Greek text is written in SwitchToGreek.
        ColumnControl.values.TextEN = "Column"
        ColumnControl.SwitchToEnglish()
        RightBeamControl.values.TextEN = "Right beam"
        RightBeamControl.SwitchToEnglish()
        LeftBeamControl.values.TextEN = "Left beam"
        LeftBeamControl.SwitchToEnglish()
        RightHaunchControl.values.TextEN = "Right haunch"
        RightHaunchControl.SwitchToEnglish()
        LeftHaunchControl.values.TextEN = "Left haunch"
        LeftHaunchControl.SwitchToEnglish()
        RightBoltsControl.values.TextEN = "Right bolts"
        RightBoltsControl.SwitchToEnglish()
        LeftBoltsControl.values.TextEN = "Left bolts"
        LeftBoltsControl.SwitchToEnglish()
        RightEndplateBolts.values.TextEN = "Right end plate"
        RightEndplateBolts.SwitchToEnglish()
        LeftEndplateBolts.values.TextEN = "Left end plate"
        LeftEndplateBolts.SwitchToEnglish()
        ' The load case grid and the input error list take their caption as a direct property
        ' instead of through values, but they follow the same set-then-switch order. The caption
        ' states that load values are given in kN and m.
        LoadCasesGrid1.TextEn = "Load cases (kN-m units)"
        LoadCasesGrid1.SwitchToEnglish()
        InputErrors1.TextEN = "Input errors"
        InputErrors1.SwitchToEnglish()

        ' The error list is rebuilt in the new language.
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' This is the Greek counterpart of SwitchToEnglish and touches the same controls in the same
    ''' order, so any caption added to one method needs an entry here too. LanguageIsGreek is set
    ''' first for the same reason as in English: HideInputErrors and the trailing GetInputErrors
    ''' both read it.
    ''' </summary>
    Private Sub SwitchToGreek()
        LanguageIsGreek = True
        MenuItem15.Checked = True
        MenuItem16.Checked = False

        ' Greek tooltips for the same four toolbar buttons, set through ToolTipText as in the
        ' English method.
        OpenFile.ToolTipText = "Άνοιγμα"
        SaveFile.ToolTipText = "Αποθήκευση"
        _DXF.ToolTipText = "Εξαγωγή σε .dxf"
        ShowResults.ToolTipText = "Εμφάνισε τεύχος"

        ' The paired-caption rule from SwitchToEnglish holds here too: both members of each pair
        ' get the same Greek text unless a pair is deliberately worded apart.
        GroupBox1.Text = "Ιδιότητες σύνδεσης"
        TabPage1.Text = "Αποτελέσματα"
        Label19.Text = "Συνδυασμός φόρτισης"
        FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        GroupBox5.Text = "Αριστερή σύνδεση"
        GroupBox6.Text = "Δεξιά σύνδεση"
        Label31.Text = "Υπέρβαση 5% αξονικής αντοχής μέλους"
        Label30.Text = "Υπέρβαση 5% αξονικής αντοχής"
        Label27.Text = "Λόγος αστοχίας κοχλιών σε αλληλεπίδραση"
        Label28.Text = "Λόγος αστοχίας κοχλιών σε αλληλεπίδραση"
        Label18.Text = "Κατάταξη κόμβου ως προς την αντοχή"
        Label17.Text = "Κατάταξη κόμβου ως προς την αντοχή"
        Label20.Text = "Κατάταξη κόμβου ως προς τη δυσκαμψία"
        Label16.Text = "Κατάταξη κόμβου ως προς τη δυσκαμψία"
        Label59.Text = "Λόγος αστοχίας συγκολλήσεων"
        Label60.Text = "Λόγος αστοχίας συγκολλήσεων"
        Label61.Text = "Στροφή κόμβου"
        Label62.Text = "Στροφή κόμβου"
        Label55.Text = "Λόγος αστοχίας σε διάτμηση"
        Label63.Text = "Λόγος αστοχίας σε διάτμηση"
        Label58.Text = "Τέμνουσα αντοχής"
        Label65.Text = "Τέμνουσα αντοχής"
        Label56.Text = "Λόγος αστοχίας σε ροπή"
        Label66.Text = "Λόγος αστοχίας σε ροπή"
        Label5.Text = "Ροπή αντοχής"
        Label68.Text = "Ροπή αντοχής"
        Button6.Text = "Κρίσιμοι μηχανισμοί εφελκυόμενων σειρών κοχλιών"
        Button7.Text = "Κρίσιμοι μηχανισμοί εφελκυόμενων σειρών κοχλιών"
        Label8.Text = "Συνολικός λόγος αστοχίας σε ροπή"
        Label74.Text = "Λόγος αστοχίας συγκολλήσεων ελασμάτων κορμού υποστυλώματος"
        TabPage9.Text = "Δεξιά δοκός"
        TabPage2.Text = "Αριστερή δοκός"
        Label54.Text = "Διαστάσεις σε mm"
        Label53.Text = "Διαστάσεις σε mm"
        Label52.Text = "Διαστάσεις σε mm"
        Label51.Text = "Μήκος δοκού"
        Label48.Text = "Μήκος δοκού"
        Stiffener_beam_rightCheckBox.Text = "Νεύρωση"
        Stiffener_beam_leftCheckBox.Text = "Νεύρωση"
        GroupBox7.Text = "Ενισχυτικό έλασμα κορμού"
        GroupBox8.Text = "Ενισχυτικό έλασμα κορμού"
        Label29.Text = "Ποιότητα χάλυβα νεύρωσης:"
        Label4.Text = "Ποιότητα χάλυβα νεύρωσης:"
        TabPage7.Text = "Γενικά"
        CheckrotationalcapacityCheckBox.Text = "Έλεγχος ικανότητας στροφής"
        Button8.Text = "Η αριστερή σύνδεση να γίνει ίδια με τη δεξιά"
        Left_ConnectionCheckBox.Text = "Αριστερή σύνδεση"
        NoupperfloorCheckBox.Text = "Χωρίς υπερκείμενο όροφο"
        Lateral_Unbraced_FrameCheckBox.Text = "Πλευρικά μη δεσμευμένο πλαίσιο"
        TabPage8.Text = "Υποστύλωμα"
        GroupBox11.Text = "Ελάσματα όπισθεν του πέλματος"
        Label77.Text = "Πάχος"
        Label70.Text = "Πάχος"
        Label76.Text = "Ποιότητα χάλυβα"
        Label22.Text = "Ποιότητα χάλυβα"
        BackingPlateDown_leftCheckBox.Text = "Έλασμα"
        BackingPlateUp_leftCheckBox.Text = "Έλασμα"
        BackingPlateUp_rightCheckBox.Text = "Έλασμα"
        BackingPlateDown_rightCheckBox.Text = "Έλασμα"
        GroupBox10.Text = "Ελάσματα κορμού υποστυλώματος"
        Label73.Text = "Πάχος συγκόλλησης με υποστύλωμα"
        UseOfColumnWebPlatesCheckBox.Text = "Χρήση ελασμάτων εκατέρωθεν του κορμού του υποστυλώματος"
        Stiffener_belowCheckBox.Text = "Νεύρωση"
        Stiffener_overCheckBox.Text = "Νευρώσεις"
        GroupBox9.Text = "Εγκάρσιο ενισχυτικό έλασμα πέλματος"
        TabPage12.Text = "Δεξιά μετωπική πλάκα"
        TabPage4.Text = "Αριστερή μετωπική πλάκα"
        TabPage10.Text = "Δεξιοί κοχλίες"
        TabPage3.Text = "Αριστεροί κοχλίες"
        TabPage11.Text = "Δεξιές συγκολλήσεις"
        TabPage5.Text = "Αριστερές συγκολλήσεις"
        Label10.Text = "μοίρες"
        Label7.Text = "μοίρες"
        Label11.Text = "Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού"
        Label9.Text = "Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού"
        Label44.Text = "Πάχος συγκόλλησης μεταξύ υποστηρίγματος και πέλματος δοκού"
        Label47.Text = "Πάχος συγκόλλησης μεταξύ υποστηρίγματος και πέλματος δοκού"
        RightHaunchCheckBox.Text = "Χρήση δεξιού υποστηρίγματος"
        LeftHaunchCheckBox.Text = "Χρήση αριστερού υποστηρίγματος"
        GroupBox2.Text = "Ενέργειες"
        Button2.Text = "Προδιαστασιολόγηση"
        Button1.Text = "Υπολογισμός κατά ΕΚ3"
        Button5.Text = "Σχεδίαση"
        ' Menu captions are set under the same generated names as in English, so the menu
        ' structure does not change with the language.
        MenuItem1.Text = "Αρχείο"
        MenuItem3.Text = "Άνοιγμα"
        MenuItem4.Text = "Αποθήκευση ως"
        MenuItem5.Text = "Αποθήκευση"
        MenuItem6.Text = "Εξαγωγή σε .dxf"
        MenuItem9.Text = "Έξοδος"
        MenuItem10.Text = "Σύνδεση"
        MenuItem11.Text = "Υπολογισμός κατά ΕΚ3"
        MenuItem12.Text = "Αποτελέσματα"
        MenuItem14.Text = "Γλώσσα"
        MenuItem15.Text = "Ελληνικά"
        MenuItem16.Text = "Αγγλικά"
        MenuItem8.Text = "Βοήθεια"
        MenuItem18.Text = "Εγχειρίδιο χρήσης"
        MenuItem17.Text = "Εγχειρίδιο ανάλυσης και παραδειγμάτων επιβεβαίωσης"
        ToolStripMenuItem3.Text = "Τεχνικές οδηγίες"
        MenuItem13.Text = "Περί"
        Label1.Text = "Όνομα έργου:"
        Label2.Text = "Όνομα σύνδεσης:"
        ' This is the Greek caption HideInputErrors writes when LanguageIsGreek is true, so hiding
        ' the error panel after this switch leaves the same text on the tab.
        TabControl2.TabPages(0).Text = "Σφάλματα"

        ' The title follows the same rule as in SwitchToEnglish; only the base text changes, while
        ' the DEMO marker and the CurrentFile suffix are built the same way.
        If DEMO Then
            Me.Text = "Σύνδεση δοκού-υποστυλώματος με μετωπική πλάκα [DEMO version]    " & CurrentFile
        Else
            Me.Text = "Σύνδεση δοκού-υποστυλώματος με μετωπική πλάκα    " & CurrentFile
        End If

        ' Greek captions are written to values.TextGR, a property separate from the TextEN that
        ' SwitchToEnglish fills, and each one is set before that control's SwitchToGreek call.
        ColumnControl.values.TextGR = "Υποστύλωμα"
        ColumnControl.SwitchToGreek()
        RightBeamControl.values.TextGR = "Δεξιά δοκός"
        RightBeamControl.SwitchToGreek()
        LeftBeamControl.values.TextGR = "Αριστερή δοκός"
        LeftBeamControl.SwitchToGreek()
        RightHaunchControl.values.TextGR = "Δεξί υποστήριγμα"
        RightHaunchControl.SwitchToGreek()
        LeftHaunchControl.values.TextGR = "Αριστερό υποστήριγμα"
        LeftHaunchControl.SwitchToGreek()
        RightBoltsControl.values.TextGR = "Δεξιοί κοχλίες"
        RightBoltsControl.SwitchToGreek()
        LeftBoltsControl.values.TextGR = "Αριστεροί κοχλίες"
        LeftBoltsControl.SwitchToGreek()
        RightEndplateBolts.values.TextGR = "Δεξιά μετωπική πλάκα"
        RightEndplateBolts.SwitchToGreek()
        LeftEndplateBolts.values.TextGR = "Αριστερή μετωπική πλάκα"
        LeftEndplateBolts.SwitchToGreek()
        ' As in English, the grid and the error list take their caption through their own TextGR
        ' property; the error list's caption here is longer than the tab caption set above.
        LoadCasesGrid1.TextGR = "Εντατικά μεγέθη (kN-m μονάδες)"
        LoadCasesGrid1.SwitchToGreek()
        InputErrors1.TextGR = "Σφάλματα εισαγωγής"
        InputErrors1.SwitchToGreek()

        ' The error list is rebuilt in the new language.
        GetInputErrors()
    End Sub

#End Region

End Class
