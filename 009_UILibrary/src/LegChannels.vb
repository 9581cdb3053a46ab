Imports FileLoaders.Libs.Sections

''' <summary>
''' Cleat angle input: an equal angle from the section table, its length and its steel.
''' </summary>
Public Class LegChannels
    Public Event Changes()
    Public values As New LegChannelvalues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        SectionComboBox.Items.AddRange(SectionTable.Labels("L"))
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 44, 140, 64)
        Fields.Target = values
        Fields.Add(GroupBox1, "L", "L (mm)", "L (mm)", 0, 0)
        Fields.Add(GroupBox1, "t", "t (mm)", "t (mm)", 1, 0)
        Fields.Add(GroupBox1, "d", "d (mm)", "d (mm)", 0, 1)
        Fields.Add(GroupBox1, "b", "b (mm)", "b (mm)", 1, 1)
        Fields.Add(GroupBox1, "fy", "fy (N/mm²)", "fy (N/mm²)", 0, 2)
        Fields.Add(GroupBox1, "fu", "fu (N/mm²)", "fu (N/mm²)", 1, 2)
        Fields.SetReadOnly(True, "t", "d", "b")
    End Sub

    ''' <summary>
    ''' Takes a copy of v and fills the angle's dimensions and properties from the table by
    ''' SectionName; strengths still 0 are filled from the steel grade.
    ''' </summary>
    Public Sub LoadValues(ByVal v As LegChannelvalues)
        v.CopyTo(values)
        If values.fy = 0 And values.fu = 0 Then FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Target = values
        Loading = True
        SectionComboBox.SelectedItem = values.SectionName
        ApplySection(values.SectionName)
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

    ''' <summary>
    ''' Legs d and b, thickness t and the properties about the axes parallel to the legs.
    ''' </summary>
    Private Sub ApplySection(ByVal label As String)
        Dim s As SectionType = SectionTable.Find(label)
        If s Is Nothing Then Exit Sub
        With values
            .SectionName = label
            .d = s.D
            .b = s.B
            .t = s.T
            .Area = s.A
            .Iy = s.IX
            .Iz = s.IY
            .Wply = s.ZX
            .Wplz = s.ZY
            .Iradiusy = Math.Sqrt(s.IX / s.A)
            .Iradiusz = Math.Sqrt(s.IY / s.A)
        End With
    End Sub

    Private Sub SectionComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        ApplySection(CStr(SectionComboBox.SelectedItem))
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub QualityComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        values.SteelQuality = CStr(QualityComboBox.SelectedItem)
        FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub Fields_Edited(ByVal name As String) Handles Fields.Edited
        RaiseEvent Changes()
    End Sub
End Class
