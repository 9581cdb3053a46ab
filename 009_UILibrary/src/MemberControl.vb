Imports FileLoaders.Libs.Sections

''' <summary>
''' Member section input. A rolled section is picked by series and name and its dimensions and
''' properties come from the section table; a welded one takes h, b, tw and tf as typed and its
''' properties are worked out from them.
''' </summary>
Public Class MemberControl
    Public Event Changes()
    Public values As New Membervalues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        SeriesComboBox.Items.AddRange(New Object() {"IPE", "HEA", "HEB", "HEM", "RHS", "SHS", "CHS"})
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 62, 136, 52)
        Fields.Target = values
        Fields.Add(GroupBox1, "h", "h (mm)", "h (mm)", 0, 0)
        Fields.Add(GroupBox1, "b", "b (mm)", "b (mm)", 1, 0)
        Fields.Add(GroupBox1, "tw", "tw (mm)", "tw (mm)", 0, 1)
        Fields.Add(GroupBox1, "tf", "tf (mm)", "tf (mm)", 1, 1)
        Fields.Add(GroupBox1, "r", "r (mm)", "r (mm)", 0, 2)
        Fields.Add(GroupBox1, "r_weld", "a (mm)", "a (mm)", 1, 2)
    End Sub

    ''' <summary>
    ''' The programs' designers add an empty label over the h, tw and r boxes before this control,
    ''' so the control comes in front of its page's children when it is placed.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        If Parent IsNot Nothing Then BringToFront()
    End Sub

    Public Sub LoadValues(ByVal v As Membervalues)
        v.CopyTo(values)
        Fields.Target = values
        Loading = True
        WeldedCheckBox.Checked = values.Welded
        Dim s As String = SectionTable.Series(values.SectionName)
        If values.Welded OrElse Not SeriesComboBox.Items.Contains(s) Then
            If values.isH Then
                s = "HEB"
            ElseIf values.isO Then
                s = "RHS"
            ElseIf values.isO2 Then
                s = "CHS"
            Else
                s = "IPE"
            End If
        End If
        SeriesComboBox.SelectedItem = s
        FillSectionList()
        If Not values.Welded Then
            SectionComboBox.SelectedItem = values.SectionName
            ApplySection(values.SectionName)
        End If
        QualityComboBox.SelectedItem = values.SteelQuality
        Fields.Fill()
        SetEditable()
        Loading = False
        RaiseEvent Changes()
    End Sub

    Public Sub SwitchToEnglish()
        GroupBox1.Text = values.TextEN
        WeldedCheckBox.Text = "Welded"
        Fields.SwitchLanguage(False)
    End Sub

    Public Sub SwitchToGreek()
        GroupBox1.Text = values.TextGR
        WeldedCheckBox.Text = "Συγκολλητή"
        Fields.SwitchLanguage(True)
    End Sub

    Private Sub FillSectionList()
        SectionComboBox.Items.Clear()
        SectionComboBox.Items.AddRange(SectionTable.Labels(CStr(SeriesComboBox.SelectedItem)))
    End Sub

    Private Sub SetEditable()
        Fields.SetReadOnly(Not values.Welded, "h", "b", "tw", "tf", "r_weld")
        Fields.SetReadOnly(True, "r")
        SectionComboBox.Enabled = Not values.Welded
    End Sub

    ''' <summary>
    ''' Shape flag of the chosen series: IPE is I, HE is H, RHS and SHS are O, CHS is O2.
    ''' </summary>
    Private Sub SetShape()
        Select Case CStr(SeriesComboBox.SelectedItem)
            Case "IPE" : values.isI = True
            Case "HEA", "HEB", "HEM" : values.isH = True
            Case "RHS", "SHS" : values.isO = True
            Case "CHS" : values.isO2 = True
        End Select
    End Sub

    ''' <summary>
    ''' Dimensions and properties of a tabled section (mm, mm², mm³, mm⁴). r is the root radius of
    ''' an I or H and the inner corner radius of a box, c the distance from the outer face to the
    ''' end of the root radius.
    ''' </summary>
    Private Sub ApplySection(ByVal label As String)
        Dim s As SectionType = SectionTable.Find(label)
        If s Is Nothing Then Exit Sub
        values.SectionName = label
        Select Case s.TYPE
            Case "I"
                values.h = s.D : values.b = s.BF : values.tw = s.TW : values.tf = s.TF
                values.r = s.KDES - s.TF
                values.t = 0
            Case "B"
                values.h = s.HT : values.b = s.B : values.tw = s.TDES : values.tf = s.TDES
                values.r = s.KDES - s.TDES
                values.t = s.TDES
            Case "P"
                values.h = s.OD : values.b = s.OD : values.tw = s.T : values.tf = s.T
                values.r = 0
                values.t = s.T
        End Select
        values.c = s.KDES
        values.d = values.h - 2 * values.c
        SetShape()
        SetProperties(s.A, s.IX, s.IY, s.ZX, s.ZY)
    End Sub

    Private Sub SetProperties(ByVal A As Double, ByVal Iy As Double, ByVal Iz As Double, ByVal Wply As Double, ByVal Wplz As Double)
        values.Area = A
        values.Iy = Iy
        values.Iz = Iz
        values.Wply = Wply
        values.Wplz = Wplz
        values.Wely = Iy / (values.h / 2)
        values.Welz = Iz / (values.b / 2)
        values.Iradiusy = Math.Sqrt(Iy / A)
        values.Iradiusz = Math.Sqrt(Iz / A)
    End Sub

    ''' <summary>
    ''' Properties of a welded section from its plates, without root radii: an I or H of two
    ''' flanges and a web, a box of wall tw (webs) and tf (flanges), a tube of diameter h and wall tw.
    ''' </summary>
    Private Sub SetWeldedProperties()
        Dim h As Double = values.h, b As Double = values.b, tw As Double = values.tw, tf As Double = values.tf
        Dim hw As Double = h - 2 * tf
        values.r = 0
        values.c = tf
        values.d = hw
        If values.isO2 Then
            Dim di As Double = h - 2 * tw
            values.t = tw
            SetProperties(Math.PI / 4 * (h ^ 2 - di ^ 2), Math.PI / 64 * (h ^ 4 - di ^ 4), Math.PI / 64 * (h ^ 4 - di ^ 4), (h ^ 3 - di ^ 3) / 6, (h ^ 3 - di ^ 3) / 6)
        ElseIf values.isO Then
            Dim bi As Double = b - 2 * tw
            values.t = tw
            SetProperties(b * h - bi * hw, (b * h ^ 3 - bi * hw ^ 3) / 12, (h * b ^ 3 - hw * bi ^ 3) / 12, (b * h ^ 2 - bi * hw ^ 2) / 4, (h * b ^ 2 - hw * bi ^ 2) / 4)
        Else
            SetProperties(2 * b * tf + hw * tw, (b * h ^ 3 - (b - tw) * hw ^ 3) / 12, (2 * tf * b ^ 3 + hw * tw ^ 3) / 12, b * tf * (h - tf) + tw * hw ^ 2 / 4, tf * b ^ 2 / 2 + hw * tw ^ 2 / 4)
        End If
    End Sub

    Private Sub SeriesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeriesComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        Loading = True
        FillSectionList()
        SetShape()
        If values.Welded Then
            SetWeldedProperties()
        ElseIf SectionComboBox.Items.Count > 0 Then
            SectionComboBox.SelectedIndex = SectionComboBox.Items.Count \ 2
            ApplySection(CStr(SectionComboBox.SelectedItem))
        End If
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    Private Sub SectionComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        ApplySection(CStr(SectionComboBox.SelectedItem))
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub WeldedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WeldedCheckBox.CheckedChanged
        If Loading Then Exit Sub
        values.Welded = WeldedCheckBox.Checked
        If values.Welded Then
            SetWeldedProperties()
        Else
            If SectionComboBox.SelectedIndex < 0 AndAlso SectionComboBox.Items.Count > 0 Then SectionComboBox.SelectedIndex = 0
            ApplySection(CStr(SectionComboBox.SelectedItem))
        End If
        Fields.Fill()
        SetEditable()
        RaiseEvent Changes()
    End Sub

    Private Sub QualityComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        values.SteelQuality = CStr(QualityComboBox.SelectedItem)
        FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        RaiseEvent Changes()
    End Sub

    Private Sub Fields_Edited(ByVal name As String) Handles Fields.Edited
        If values.Welded Then SetWeldedProperties()
        RaiseEvent Changes()
    End Sub
End Class
