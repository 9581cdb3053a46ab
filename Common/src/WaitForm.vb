Public Class WaitForm

    Public Sub New(ByVal _LanguageisGreek As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        LanguageisGreek = _LanguageisGreek
    End Sub

    Public LanguageisGreek As Boolean

    ''' <summary>
    ''' Load overwrites the designer's Greek default from LanguageisGreek, so the field must be
    ''' set before the form is first shown.
    ''' </summary>
    Private Sub WaitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LanguageisGreek = True Then
            Label1.Text = "Παρακαλώ περιμένετε, δημιουργία βάσης δεδομένων..."
        Else
            Label1.Text = "Please wait, creating database..."
        End If
    End Sub

End Class
