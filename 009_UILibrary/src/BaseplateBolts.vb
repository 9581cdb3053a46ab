''' <summary>
''' Base plate and anchor bolt input: plate size, overhangs and steel, the bolt columns and rows
''' above, beside and below the column flanges and their distances.
''' </summary>
Public Class BaseplateBolts
    Public Event Changes()
    Public values As New BaseplateBoltsvalues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 44, 166, 96)
        Fields.Target = values
        Fields.AddEndPlateRows(GroupBox1)
        Fields.Add(GroupBox1, "e1tonos", "e1' (mm)", "e1' (mm)", 1, 5)
        Fields.Add(GroupBox1, "b_over", "b over (mm)", "b υπερ. (mm)", 0, 10)
    End Sub

    ''' <summary>
    ''' Takes a copy of v; strengths still 0 are filled from the steel grade.
    ''' </summary>
    Public Sub LoadValues(ByVal v As BaseplateBoltsvalues)
        v.CopyTo(values)
        If values.fy = 0 And values.fu = 0 Then FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Target = values
        Loading = True
        QualityComboBox.SelectedItem = values.SteelQuality
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    '' <summary>
    '' Brings the plate overhangs and bolt distances within the plate and the column
    '' (hcolumn, tfcolumn, bcolumn): an overhang is kept between 0 and the room beside the column,
    '' and a pair of distances along one side that is longer than the room there is scaled down
    '' to fit it.
    '' </summary>
    Public Sub ValidateDistances()
        With values
            .h_over = Math.Min(Math.Max(.h_over, 0), Math.Max(.height - .hcolumn, 0))
            .b_over = Math.Min(Math.Max(.b_over, 0), Math.Max(.width - .bcolumn, 0))
            FitPair(.e1, .e1tonos, .width)
            FitPair(.e2up, .e2tonosup, .h_over)
            FitPair(.e2beside, .e2tonosbeside, .hcolumn - 2 * .tfcolumn)
            FitPair(.e2below, .e2tonosbelow, .height - .h_over - .hcolumn)
        End With
        Fields.Fill()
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
