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
        Fields.Add(GroupBox1, "width", "width (mm)", "πλάτος (mm)", 0, 0)
        Fields.Add(GroupBox1, "height", "height (mm)", "ύψος (mm)", 1, 0)
        Fields.Add(GroupBox1, "thickness", "thickness (mm)", "πάχος (mm)", 0, 1)
        Fields.Add(GroupBox1, "h_over", "h over (mm)", "h υπερ. (mm)", 1, 1)
        Fields.Add(GroupBox1, "ColumnsUp", "columns up", "στήλες άνω", 0, 2)
        Fields.Add(GroupBox1, "RowsUp", "rows up", "σειρές άνω", 1, 2)
        Fields.Add(GroupBox1, "ColumnsBeside", "columns beside", "στήλες πλάι", 0, 3)
        Fields.Add(GroupBox1, "RowsBeside", "rows beside", "σειρές πλάι", 1, 3)
        Fields.Add(GroupBox1, "ColumnsBelow", "columns below", "στήλες κάτω", 0, 4)
        Fields.Add(GroupBox1, "RowsBelow", "rows below", "σειρές κάτω", 1, 4)
        Fields.Add(GroupBox1, "e1", "e1 (mm)", "e1 (mm)", 0, 5)
        Fields.Add(GroupBox1, "e2up", "e2 up (mm)", "e2 άνω (mm)", 0, 6)
        Fields.Add(GroupBox1, "e2tonosup", "e2' up (mm)", "e2' άνω (mm)", 1, 6)
        Fields.Add(GroupBox1, "e2beside", "e2 beside (mm)", "e2 πλάι (mm)", 0, 7)
        Fields.Add(GroupBox1, "e2tonosbeside", "e2' beside (mm)", "e2' πλάι (mm)", 1, 7)
        Fields.Add(GroupBox1, "e2below", "e2 below (mm)", "e2 κάτω (mm)", 0, 8)
        Fields.Add(GroupBox1, "e2tonosbelow", "e2' below (mm)", "e2' κάτω (mm)", 1, 8)
        Fields.Add(GroupBox1, "fy", "fy (N/mm²)", "fy (N/mm²)", 0, 9)
        Fields.Add(GroupBox1, "fu", "fu (N/mm²)", "fu (N/mm²)", 1, 9)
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
