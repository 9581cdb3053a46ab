''' <summary>
''' End plate and bolt input: plate size and steel, the bolt columns and rows above, beside and
''' below the beam flanges and their distances.
''' </summary>
Public Class EndplateBolts
    Public Event Changes()
    Public values As New EndplateBoltsvalues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 44, 166, 96)
        Fields.Target = values
        Fields.AddEndPlateRows(GroupBox1)
    End Sub

    ''' <summary>
    ''' Takes a copy of v; strengths still 0 are filled from the steel grade.
    ''' </summary>
    Public Sub LoadValues(ByVal v As EndplateBoltsvalues)
        v.CopyTo(values)
        If values.fy = 0 And values.fu = 0 Then FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Target = values
        Loading = True
        QualityComboBox.SelectedItem = values.SteelQuality
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    Public Sub SwitchToEnglish()
        GroupBox1.Text = values.TextEN
        QualityLabel.Text = "Steel"
        Fields.SwitchLanguage(False)
    End Sub

    Public Sub SwitchToGreek()
        GroupBox1.Text = values.TextGR
        QualityLabel.Text = "Χάλυβας"
        Fields.SwitchLanguage(True)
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
