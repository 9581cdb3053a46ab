Imports FileLoaders.Libs.Sections

''' <summary>
''' Brace section input: single or double angle (L, 2L), single or double channel (U, 2U),
''' rectangular or square hollow (RHS) or circular hollow (CHS) section from the section table,
''' and its steel.
''' </summary>
Public Class SectionsControl
    ''' <summary>
    ''' Lets the user pick a brace section kind, then a section of that kind from SectionTable and a
    ''' steel grade, and writes the section's dimensions and strengths into values. Changes is
    ''' raised after each update. LoadValues copies incoming values, picks the kind from the shape
    ''' flags, refills the section list and selects the named or middle section before setting flags
    ''' and dimensions. The shared Loading flag makes the combo box handlers exit while the code
    ''' itself changes selections. The dimension fields are read-only, so they change only through
    ''' the selected section.
    ''' </summary>
    Public Event Changes()
    Public values As New Sectionsvalues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        KindComboBox.Items.AddRange(New Object() {"L", "2L", "U", "2U", "RHS", "CHS"})
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 44, 132, 64)
        Fields.Target = values
        Fields.Add(GroupBox1, "h", "h (mm)", "h (mm)", 0, 0)
        Fields.Add(GroupBox1, "d", "d (mm)", "d (mm)", 0, 1)
        Fields.Add(GroupBox1, "b", "b (mm)", "b (mm)", 1, 1)
        Fields.Add(GroupBox1, "t", "t (mm)", "t (mm)", 0, 2)
        Fields.Add(GroupBox1, "r", "r (mm)", "r (mm)", 1, 2)
        Fields.Add(GroupBox1, "tw", "tw (mm)", "tw (mm)", 0, 3)
        Fields.Add(GroupBox1, "tf", "tf (mm)", "tf (mm)", 1, 3)
        Fields.Add(GroupBox1, "fy", "fy (N/mm²)", "fy (N/mm²)", 0, 4)
        Fields.Add(GroupBox1, "fu", "fu (N/mm²)", "fu (N/mm²)", 1, 4)
        Fields.SetReadOnly(True, "h", "d", "b", "t", "r", "tw", "tf")
    End Sub

    ''' <summary>
    ''' Takes a copy of v. The shape flags pick the kind; a SectionName of another series is
    ''' replaced by a middle size of the kind. Strengths still 0 are filled from the steel grade.
    ''' </summary>
    Public Sub LoadValues(ByVal v As Sectionsvalues)
        v.CopyTo(values)
        ' Strengths come from the grade only when both are 0; if either was loaded nonzero, both
        ' stay as loaded.
        If values.fy = 0 And values.fu = 0 Then FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Target = values
        ' Without Loading set, selecting the kind below would run the kind handler, which jumps to
        ' the middle section before SectionName is checked.
        Loading = True
        If values.L Then
            KindComboBox.SelectedItem = "L"
        ElseIf values.L2 Then
            KindComboBox.SelectedItem = "2L"
        ElseIf values.U2 Then
            KindComboBox.SelectedItem = "2U"
        ElseIf values.RHS Then
            KindComboBox.SelectedItem = "RHS"
        ElseIf values.CHS Then
            KindComboBox.SelectedItem = "CHS"
        Else
            KindComboBox.SelectedItem = "U"
        End If
        FillSectionList()
        If SectionComboBox.Items.Contains(values.SectionName) Then
            SectionComboBox.SelectedItem = values.SectionName
        ElseIf SectionComboBox.Items.Count > 0 Then
            SectionComboBox.SelectedIndex = SectionComboBox.Items.Count \ 2
        End If
        ' Runs after the kind is chosen, so exactly one shape flag matches the combo box and any
        ' others are cleared.
        SetKind()
        ApplySection(CStr(SectionComboBox.SelectedItem))
        QualityComboBox.SelectedItem = values.SteelQuality
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    Public Sub SwitchToEnglish()
        GroupBox1.Text = values.TextEN
        Fields.SwitchLanguage(False)
    End Sub

    Public Sub SwitchToGreek()
        GroupBox1.Text = values.TextGR
        Fields.SwitchLanguage(True)
    End Sub

    Private Sub FillSectionList()
        SectionComboBox.Items.Clear()
        Select Case CStr(KindComboBox.SelectedItem)
            Case "L", "2L" : SectionComboBox.Items.AddRange(SectionTable.Labels("L"))
            Case "U", "2U" : SectionComboBox.Items.AddRange(SectionTable.Labels("UPN"))
            ' Labels sorts by series first, so every RHS label comes before every SHS label in
            ' this list.
            Case "RHS" : SectionComboBox.Items.AddRange(SectionTable.Labels("RHS", "SHS"))
            Case "CHS" : SectionComboBox.Items.AddRange(SectionTable.Labels("CHS"))
        End Select
    End Sub

    Private Sub SetKind()
        Dim k As String = CStr(KindComboBox.SelectedItem)
        values.L = (k = "L")
        values.L2 = (k = "2L")
        values.U = (k = "U")
        values.U2 = (k = "2U")
        values.RHS = (k = "RHS")
        values.CHS = (k = "CHS")
    End Sub

    ''' <summary>
    ''' Angles: legs d and b, thickness t. Channels: depth d, flange b, tw, tf. RHS: depth h (and
    ''' d), width b, wall tw = tf = t. CHS: diameter d, wall t. r is the root or inner corner radius.
    ''' </summary>
    Private Sub ApplySection(ByVal label As String)
        Dim s As SectionType = SectionTable.Find(label)
        If s Is Nothing Then Exit Sub
        With values
            .SectionName = label
            ' All dimensions are zeroed first, so values a shape does not use keep no trace of the
            ' previous section.
            .h = 0 : .d = 0 : .b = 0 : .t = 0 : .tw = 0 : .tf = 0 : .r = 0
            Select Case s.TYPE
                Case "L"
                    ' r is taken as KDES less the thickness; channels subtract TF instead of T.
                    .d = s.D : .b = s.B : .t = s.T : .r = s.KDES - s.T
                Case "C"
                    .d = s.D : .b = s.BF : .tw = s.TW : .tf = s.TF : .r = s.KDES - s.TF
                Case "B"
                    ' Hollow sections carry one wall thickness, TDES, copied to t, tw and tf, and
                    ' their depth HT fills both h and d.
                    .h = s.HT : .d = s.HT : .b = s.B : .t = s.TDES : .tw = s.TDES : .tf = s.TDES : .r = s.KDES - s.TDES
                Case "P"
                    .d = s.OD : .t = s.T
            End Select
        End With
    End Sub

    Private Sub KindComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KindComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        ' Clearing and refilling SectionComboBox fires its handler; Loading stops it from applying
        ' a section before SetKind updates the flags.
        Loading = True
        FillSectionList()
        If SectionComboBox.Items.Count > 0 Then SectionComboBox.SelectedIndex = SectionComboBox.Items.Count \ 2
        SetKind()
        ApplySection(CStr(SectionComboBox.SelectedItem))
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    Private Sub SectionComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionComboBox.SelectedIndexChanged
        ' Ignored while LoadValues or the kind handler select items, since they apply the section
        ' themselves.
        If Loading Then Exit Sub
        ApplySection(CStr(SectionComboBox.SelectedItem))
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub QualityComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        values.SteelQuality = CStr(QualityComboBox.SelectedItem)
        ' Picking a grade always overwrites fy and fu, even edited ones, unlike LoadValues, which
        ' fills only zero strengths.
        FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub Fields_Edited(ByVal name As String) Handles Fields.Edited
        RaiseEvent Changes()
    End Sub
End Class
