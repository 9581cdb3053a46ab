''' <summary>
''' Form that lists Lines in a text box, keeps the box sized to the window and switches the group
''' title between two languages.
''' </summary>
Public Class InputErrors
    Public Lines As ArrayList
    Public TextEN, TextGR As String

    Public Sub LoadValues()
        ' Lines must be set first; an empty list gives a zero-length array and clears the box.
        Dim a(Lines.Count - 1) As String
        For i As Integer = 1 To Lines.Count
            a(i - 1) = Lines(i - 1).ToString
        Next
        TextBox1.Lines = a
    End Sub

    Private Sub InputErrors_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TextBox1.Width = Me.Width - 32
        TextBox1.Height = Me.Height - 38
        GroupBox1.Width = Me.Width - 16
        GroupBox1.Height = Me.Height - 14
    End Sub
    Public Sub SwitchToEnglish()
        GroupBox1.Text = TextEN
    End Sub
    Public Sub SwitchToGreek()
        GroupBox1.Text = TextGR
    End Sub
End Class
