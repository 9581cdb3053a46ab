Imports System.Reflection

''' <summary>
''' Drives a program's Form1 without showing it (showing it starts the 3D view's endless loop): its
''' Friend and Private members are reached by reflection.
''' </summary>
Friend Module FormDriving
    Friend Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The property or, where there is none, the field of o called name.</summary>
    Friend Function Member(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Friend Sub SetField(ByVal o As Object, ByVal name As String, ByVal value As Object)
        o.GetType().GetField(name, Flags).SetValue(o, value)
    End Sub

    Friend Function Run(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function

    ''' <summary>
    ''' Raises a control's Click as a user's click does (PerformClick needs a shown form).
    ''' </summary>
    Friend Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Closes a form whose data changed, answering Yes to saving and then cancelling the file dialog;
    ''' whether the close was stopped.
    ''' </summary>
    Friend Function ClosingWithItsSaveCancelledIsStopped(ByVal f As Form) As Boolean
        Dim e As New System.ComponentModel.CancelEventArgs
        SetField(f, "DrawForm", Nothing)   ' a close that went ahead would end the process there
        Using a As New DialogAnswerer(Nothing, Member(f, "SaveFileDialog"))
            a.Answer = DialogResult.Yes
            Run(f, "Form1_Closing", f, e)
        End Using
        Return e.Cancel
    End Function

    ''' <summary>
    ''' New on a program that has a file open, answering No to a save prompt if one is shown: the
    ''' program lets the file go, so a later Save asks for a name.
    ''' </summary>
    Friend Sub NewLetsTheOpenedFileGo(ByVal f As Form)
        Using a As New DialogAnswerer("")
            a.Answer = DialogResult.No
            Run(f, "ExecuteCommand", "NewFile")
        End Using
        Assert.Equal("", Member(f, "CurrentFile"))
        Assert.False(CBool(Member(f, "bModelOpened")))
    End Sub
End Module

''' <summary>
''' Answers the modal windows a job opens, as a user does: each message box's text is kept in
''' Messages and answered with Answer; the given file dialogs get File typed in and OK (Cancel when
''' File is Nothing); any other modal dialog (load case choice, About) is accepted with OK and its
''' type name kept in Shown.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable
    Public Messages As New List(Of String)
    Public Shown As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly t As New Timer With {.Interval = 150}
    Private ReadOnly dialogs() As FileDialog
    Private ReadOnly file As String

    Public Sub New(ByVal file As String, ByVal ParamArray dialogs() As FileDialog)
        Me.file = file
        Me.dialogs = dialogs
        AddHandler t.Tick, AddressOf Tick
        t.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each m As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not m.Visible OrElse Not m.Modal Then Continue For
            If m.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(m.GetType().GetField("msgbox_text", Flags).GetValue(m)))
                m.DialogResult = Answer
            ElseIf Not m.GetType().Namespace.StartsWith("System.Windows.Forms") Then
                Shown.Add(m.GetType().Name)
                m.DialogResult = DialogResult.OK
            End If
        Next
        For Each dlg As FileDialog In dialogs
            Dim df As Form = CType(GetType(FileDialog).GetField("form", Flags).GetValue(dlg), Form)
            If df Is Nothing OrElse Not df.Visible Then Continue For
            If file Is Nothing Then
                GetType(FileDialog).GetMethod("OnClickCancelButton", Flags).Invoke(dlg, {Nothing, EventArgs.Empty})
                Continue For
            End If
            CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dlg), ComboBox).Text = file
            GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Flags).Invoke(dlg, {Nothing, EventArgs.Empty})
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        t.Dispose()
    End Sub
End Class
