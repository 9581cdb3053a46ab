''' <summary>
''' Bolt input: size M12-M36 and grade 4.6-10.9. Boltvalues fills the dimensions and fyb/fub from
''' them; with custom dimensions they are typed instead.
''' </summary>
Public Class BoltsControl
    Public Event Changes()
    Public values As New Boltvalues

    Private WithEvents Fields As FieldRows
    ''' <summary>
    ''' Set while LoadValues pushes values into the controls, so their change handlers exit at once
    ''' instead of writing half-loaded state back or raising Changes once per control.
    ''' </summary>
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        ' The selected text is copied unchanged into values.Type, so these strings are what
        ' Boltvalues receives as the bolt size.
        TypeComboBox.Items.AddRange(New Object() {"M12", "M16", "M20", "M22", "M24", "M27", "M30", "M36"})
        QualityComboBox.Items.AddRange(New Object() {"4.6", "4.8", "5.6", "5.8", "6.8", "8.8", "10.9"})
        Fields = New FieldRows(8, 64, 88, 34)
        Fields.Target = values
        Fields.Add(GroupBox1, "d", "d", "d", 0, 0)
        Fields.Add(GroupBox1, "d0", "d0", "d0", 1, 0)
        Fields.Add(GroupBox1, "dw", "dw", "dw", 2, 0)
        Fields.Add(GroupBox1, "dn", "dn", "dn", 0, 1)
        Fields.Add(GroupBox1, "th", "th", "th", 1, 1)
        Fields.Add(GroupBox1, "tn", "tn", "tn", 2, 1)
        Fields.Add(GroupBox1, "tw", "tw", "tw", 0, 2)
        Fields.Add(GroupBox1, "fyb", "fyb", "fyb", 1, 2)
        Fields.Add(GroupBox1, "fub", "fub", "fub", 2, 2)
        Fields.Add(GroupBox1, "BoltArea", "A", "A", 0, 3)
        Fields.Add(GroupBox1, "BoltEffectiveArea", "As", "As", 1, 3)
    End Sub

    ''' <summary>
    ''' Takes a copy of v.
    ''' </summary>
    Public Sub LoadValues(ByVal v As Boltvalues)
        ' values stays the same object and only its contents are replaced, so handlers holding it
        ' keep working.
        v.CopyTo(values)
        Fields.Target = values
        Loading = True
        TypeComboBox.SelectedItem = values.Type
        QualityComboBox.SelectedItem = values.Quality
        CustomDimsCheckBox.Checked = values.CustomDims
        OversizeHolesCheckBox.Checked = values.OversizeHoles
        UseAsCheckBox.Checked = values.UseAs
        Fields.Fill()
        ' Fill runs before locking, and the eleven dimension and strength fields stay read-only
        ' unless CustomDims is set, so table values cannot be typed over.
        Fields.SetReadOnly(Not values.CustomDims, "d", "d0", "dw", "dn", "th", "tn", "tw", "fyb", "fub", "BoltArea", "BoltEffectiveArea")
        Loading = False
        ' A single Changes is raised for the whole load, since the handlers were muted by Loading.
        RaiseEvent Changes()
    End Sub

    Public Sub SwitchToEnglish()
        GroupBox1.Text = values.TextEN
        CustomDimsCheckBox.Text = "Custom dimensions"
        OversizeHolesCheckBox.Text = "Oversize holes"
        UseAsCheckBox.Text = "Shear on thread (As)"
    End Sub

    Public Sub SwitchToGreek()
        GroupBox1.Text = values.TextGR
        CustomDimsCheckBox.Text = "Δικές διαστάσεις"
        OversizeHolesCheckBox.Text = "Διευρυμένες οπές"
        UseAsCheckBox.Text = "Σπείρωμα (As)"
    End Sub

    ''' <summary>
    ''' Shared tail of the combo and checkbox handlers; it refills every field because a new size,
    ''' grade or flag can change values shown in other rows.
    ''' </summary>
    Private Sub Edited()
        If Loading Then Exit Sub
        Fields.Fill()
        RaiseEvent Changes()
    End Sub

    Private Sub TypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        values.Type = CStr(TypeComboBox.SelectedItem)
        Edited()
    End Sub

    Private Sub QualityComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityComboBox.SelectedIndexChanged
        If Loading Then Exit Sub
        values.Quality = CStr(QualityComboBox.SelectedItem)
        Edited()
    End Sub

    ''' <summary>
    ''' Leaving custom dimensions fills the tabled ones again for the chosen size and grade.
    ''' </summary>
    Private Sub CustomDimsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomDimsCheckBox.CheckedChanged
        If Loading Then Exit Sub
        values.CustomDims = CustomDimsCheckBox.Checked
        If Not values.CustomDims Then
            ' The self-assignments are what bring back the tabled dimensions and strengths when
            ' custom dimensions are switched off, so they must not be removed as no-ops.
            values.Type = values.Type
            values.Quality = values.Quality
        End If
        Fields.SetReadOnly(Not values.CustomDims, "d", "d0", "dw", "dn", "th", "tn", "tw", "fyb", "fub", "BoltArea", "BoltEffectiveArea")
        Edited()
    End Sub

    Private Sub OversizeHolesCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OversizeHolesCheckBox.CheckedChanged
        If Loading Then Exit Sub
        values.OversizeHoles = OversizeHolesCheckBox.Checked
        Edited()
    End Sub

    Private Sub UseAsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseAsCheckBox.CheckedChanged
        If Loading Then Exit Sub
        values.UseAs = UseAsCheckBox.Checked
        Edited()
    End Sub

    ''' <summary>
    ''' Typed edits only raise Changes: no Fill follows, so other rows are not redrawn after a
    ''' single field is edited.
    ''' </summary>
    Private Sub Fields_Edited(ByVal name As String) Handles Fields.Edited
        RaiseEvent Changes()
    End Sub
End Class
