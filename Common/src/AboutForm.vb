''' <summary>
''' The About box: the program's name, version and copyright, in Greek or English after
''' LanguageIsGreek. Shown with ShowDialog; OK closes it.
''' </summary>
Public Class AboutForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only by the Load handler, so it must be set before ShowDialog; changing it later does
    ''' not relabel an open form.
    ''' </summary>
    Public LanguageIsGreek As Boolean

    Friend WithEvents InfoLabel As New Label
    Friend WithEvents OKButton As New Button

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 150)
        InfoLabel.SetBounds(12, 12, 336, 90)
        OKButton.SetBounds(273, 114, 75, 25)
        OKButton.Text = "OK"
        ' With both AcceptButton and CancelButton set to this button, Enter and Esc each close the
        ' dialog with DialogResult.OK.
        OKButton.DialogResult = DialogResult.OK
        Me.AcceptButton = OKButton
        Me.CancelButton = OKButton
        Me.Controls.Add(InfoLabel)
        Me.Controls.Add(OKButton)
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim program As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
        ' GetEntryAssembly returns Nothing when there is no managed entry point, so the assembly
        ' holding this form is used instead.
        If program Is Nothing Then program = Reflection.Assembly.GetExecutingAssembly()
        Dim name As String = program.GetName().Name
        Dim copyright As String = ""
        For Each a As Reflection.AssemblyCopyrightAttribute In program.GetCustomAttributes(GetType(Reflection.AssemblyCopyrightAttribute), False)
            copyright = a.Copyright
        Next
        If LanguageIsGreek Then
            Me.Text = "Πληροφορίες"
            InfoLabel.Text = name & vbCrLf & "Έκδοση " & program.GetName().Version.ToString() & vbCrLf & copyright
        Else
            Me.Text = "About"
            InfoLabel.Text = name & vbCrLf & "Version " & program.GetName().Version.ToString() & vbCrLf & copyright
        End If
    End Sub

End Class
