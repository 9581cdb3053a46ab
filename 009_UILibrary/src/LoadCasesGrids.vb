''' <summary>
''' Load-case grid of LoadCaseV (ID, V).
''' </summary>
Public Class LoadCasesGridV
    Inherits LoadCasesGrid

    Protected Overrides Function CaseType() As Type
        Return GetType(LoadCaseV)
    End Function

    Protected Overrides Function CaseProperties() As String()
        Return New String() {"ID", "Ved"}
    End Function
End Class

''' <summary>
''' Load-case grid of LoadCaseN (ID, N1, N2).
''' </summary>
Public Class LoadCasesGridN
    Inherits LoadCasesGrid

    Protected Overrides Function CaseType() As Type
        Return GetType(LoadCaseN)
    End Function

    Protected Overrides Function CaseProperties() As String()
        Return New String() {"ID", "Ned1", "Ned2"}
    End Function

    ''' <summary>
    ''' n = 2 shows ID and N1, n = 3 also N2.
    ''' </summary>
    Public Sub ChangeColNr(ByVal n As Integer)
        DataGridView1.Columns("Ned2").Visible = (n >= 3)
    End Sub
End Class

''' <summary>
''' Load-case grid of LoadCase_biaxial (ID, N, Vy, Vz, My, Mz).
''' </summary>
Public Class LoadCasesGridBiaxial
    Inherits LoadCasesGrid

    Protected Overrides Function CaseType() As Type
        Return GetType(LoadCase_biaxial)
    End Function

    Protected Overrides Function CaseProperties() As String()
        Return New String() {"ID", "Ned", "Vedy", "Vedz", "Medy", "Medz"}
    End Function
End Class

''' <summary>
''' Load-case grid of LoadCase_10: N, V and M of the column (c), the left beam (bl) and the right
''' beam (br).
''' </summary>
Public Class LoadCasesGrid10
    Inherits LoadCasesGrid

    Protected Overrides Function CaseType() As Type
        Return GetType(LoadCase_10)
    End Function

    Protected Overrides Function CaseProperties() As String()
        Return New String() {"ID", "Nedc", "Vedc", "Medc", "Nedbl", "Vedbl", "Medbl", "Nedbr", "Vedbr", "Medbr"}
    End Function

    ''' <summary>
    ''' Shows the left beam's columns only when there is a left beam.
    ''' </summary>
    Public Sub ChangeColNr(ByVal leftConnection As Boolean)
        For Each p As String In New String() {"Nedbl", "Vedbl", "Medbl"}
            DataGridView1.Columns(p).Visible = leftConnection
        Next
    End Sub
End Class
