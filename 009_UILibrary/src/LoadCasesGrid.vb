''' <summary>
''' Load-case table: one row per case, the ID and the forces in kN and kNm. al holds the cases
''' shown, as objects of the grid's load-case class; every edit rebuilds al from the rows and
''' raises Changes. This grid holds LoadCaseMNV; LoadCasesGridV, N, Biaxial and 10 hold the
''' other classes with the same code.
''' </summary>
Public Class LoadCasesGrid
    Public Event Changes()
    Public al As New ArrayList
    Public TextEN, TextGR As String

    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        For Each p As String In CaseProperties()
            DataGridView1.Columns.Add(p, p.Replace("ed", ""))
        Next
    End Sub

    ''' <summary>
    ''' The load-case class of the rows.
    ''' </summary>
    Protected Overridable Function CaseType() As Type
        Return GetType(LoadCaseMNV)
    End Function

    ''' <summary>
    ''' The properties of CaseType shown as columns, in the order of its constructor's arguments.
    ''' </summary>
    Protected Overridable Function CaseProperties() As String()
        Return New String() {"ID", "Ned", "Ved", "Med"}
    End Function

    ''' <summary>
    ''' Shows the cases of list; al becomes a copy of it.
    ''' </summary>
    Public Sub LoadValues(ByVal list As ArrayList)
        al = New ArrayList(list)
        Loading = True
        DataGridView1.Rows.Clear()
        For Each lc As Object In al
            Dim cells As New ArrayList
            For Each p As String In CaseProperties()
                cells.Add(CallByName(lc, p, CallType.Get))
            Next
            DataGridView1.Rows.Add(cells.ToArray())
        Next
        Loading = False
    End Sub

    ''' <summary>
    ''' Highlights row (1-based).
    ''' </summary>
    Public Sub SelectRow(ByVal row As Integer)
        DataGridView1.ClearSelection()
        If row >= 1 And row <= al.Count Then DataGridView1.Rows(row - 1).Selected = True
    End Sub

    ''' <summary>
    ''' One case per filled row. An empty ID takes the row number, an empty or unreadable force is 0.
    ''' </summary>
    Private Sub ReadRows()
        al = New ArrayList
        For Each r As DataGridViewRow In DataGridView1.Rows
            If r.IsNewRow Then Continue For
            Dim args As New ArrayList
            For Each p As String In CaseProperties()
                Dim v As Object = r.Cells(p).Value
                If p = "ID" Then
                    If v Is Nothing OrElse CStr(v) = "" Then v = CStr(r.Index + 1)
                    args.Add(CStr(v))
                Else
                    Dim d As Double
                    If v IsNot Nothing Then Double.TryParse(CStr(v), d)
                    args.Add(d)
                End If
            Next
            al.Add(Activator.CreateInstance(CaseType(), args.ToArray()))
        Next
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Loading Then Exit Sub
        ReadRows()
        RaiseEvent Changes()
    End Sub

    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        If Loading Then Exit Sub
        ReadRows()
        RaiseEvent Changes()
    End Sub

    Public Sub SwitchToEnglish()
        GroupBox1.Text = TextEN
    End Sub

    Public Sub SwitchToGreek()
        GroupBox1.Text = TextGR
    End Sub
End Class
