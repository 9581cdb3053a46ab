''' <summary>
''' Asks before a report whether it covers all load cases or one, picked by ID from the
''' connection's LoadCases. connection may be any connection class: it is read late-bound.
''' </summary>
Public Class LoadCases
    Public LanguageIsGreek As Boolean
    Public AllLoadCases As Boolean = True
    Public LoadCaseName As String = ""

    Private _connection As Object

    Public Property connection() As Object
        Get
            Return _connection
        End Get
        Set(ByVal value As Object)
            ' Each ID of the connection's LoadCases is listed as a string, and the first is
            ' preselected so that OK in one-case mode has a choice.
            _connection = value
            ComboBox1.Items.Clear()
            For Each lc As Object In CType(_connection.LoadCases, IEnumerable)
                ComboBox1.Items.Add(CStr(lc.ID))
            Next
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        End Set
    End Property

    Private Sub LoadCases_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The Greek texts are applied on Load, so LanguageIsGreek has to be set before the form is
        ' shown.
        If LanguageIsGreek Then
            Me.Text = "Συνδυασμοί φόρτισης"
            AllRadioButton.Text = "Όλοι οι συνδυασμοί"
            OneRadioButton.Text = "Συνδυασμός"
            Cancel_Button.Text = "Άκυρο"
        End If
    End Sub

    Private Sub OneRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OneRadioButton.CheckedChanged
        ' The list can only be used in one-case mode.
        ComboBox1.Enabled = OneRadioButton.Checked
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' An empty LoadCaseName together with AllLoadCases = True means all cases. With no items,
        ' CStr of the missing selection also gives an empty string.
        AllLoadCases = AllRadioButton.Checked
        If AllLoadCases Then
            LoadCaseName = ""
        Else
            LoadCaseName = CStr(ComboBox1.SelectedItem)
        End If
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
