''' <summary>
''' Plate and bolt pattern input: plate size (editable only when values.PlateDimsEnabled), steel,
''' rows and columns of bolts and their edge distances.
''' </summary>
Public Class PlateBolts
    Public Event Changes()
    Public values As New PlateBoltsValues

    Private WithEvents Fields As FieldRows
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        QualityComboBox.Items.AddRange(FieldRows.SteelGrades)
        Fields = New FieldRows(8, 45, 166, 96, 24)
        Fields.Target = values
        Fields.Add(GroupBox1, "Columns", "columns", "στήλες", 0, 0)
        Fields.Add(GroupBox1, "Rows", "rows", "σειρές", 1, 0)
        ' The thickness box (here) and the height box (row 4, 40 wide) lie where 004 lays its own
        ' read-only boxes over them, at 42,69 and 104,141.
        Fields.Add(GroupBox1, "thickness", "t (mm)", "t (mm)", New Rectangle(8, 72, 34, 16), New Rectangle(42, 69, 40, 20))
        Fields.Add(GroupBox1, "e1", "e1 (mm)", "e1 (mm)", 0, 2)
        Fields.Add(GroupBox1, "e1tonos", "e1' (mm)", "e1' (mm)", 1, 2)
        Fields.Add(GroupBox1, "e2", "e2 (mm)", "e2 (mm)", 0, 3)
        Fields.Add(GroupBox1, "e2tonos", "e2' (mm)", "e2' (mm)", 1, 3)
        Fields.Add(GroupBox1, "height", "height (mm)", "ύψος (mm)", 0, 4).Width = 40
        Fields.Add(GroupBox1, "width", "width (mm)", "πλάτος (mm)", 1, 4)
        Fields.Add(GroupBox1, "fy", "fy (N/mm²)", "fy (N/mm²)", 0, 5)
        Fields.Add(GroupBox1, "fu", "fu (N/mm²)", "fu (N/mm²)", 1, 5)
    End Sub

    ''' <summary>
    ''' Takes a copy of v. PlateDimsEnabled stays the control's own setting; strengths still 0 are
    ''' filled from the steel grade.
    ''' </summary>
    Public Sub LoadValues(ByVal v As PlateBoltsValues)
        Dim dimsEnabled As Boolean = values.PlateDimsEnabled
        v.CopyTo(values)
        values.PlateDimsEnabled = dimsEnabled
        If values.fy = 0 And values.fu = 0 Then FieldRows.SteelStrengths(values.SteelQuality, values.fy, values.fu)
        Fields.Target = values
        Loading = True
        QualityComboBox.SelectedItem = values.SteelQuality
        Fields.SetReadOnly(Not values.PlateDimsEnabled, "width", "height", "thickness")
        Fields.Fill()
        Loading = False
        RaiseEvent Changes()
    End Sub

    ''' <summary>
    ''' Brings the edge distances within the plate: a single column or row sits at e1 or e2', the
    ''' opposite distance taking the rest of the side; otherwise a pair wider than the side is
    ''' scaled down to fit it.
    ''' </summary>
    Public Sub ValidateDistances()
        With values
            If .Columns = 1 Then
                .e1 = Math.Min(Math.Max(.e1, 0), .width)
                .e1tonos = .width - .e1
            Else
                FitPair(.e1, .e1tonos, .width)
            End If
            If .Rows = 1 Then
                .e2tonos = Math.Min(Math.Max(.e2tonos, 0), .height)
                .e2 = .height - .e2tonos
            Else
                FitPair(.e2, .e2tonos, .height)
            End If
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
