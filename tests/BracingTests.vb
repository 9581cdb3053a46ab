Imports System.Reflection
Imports EvlaVo
Imports UILibrary

''' <summary>
''' Program 004 Bracing, driven through its Form1 without showing it (showing it would show the 3D
''' view, whose Load never returns). Message boxes and file dialogs are answered by Answers.
''' </summary>
Public Class BracingTests

    ''' <summary>Answers the modal dialogs that open while a command runs, in order.</summary>
    Private Class Answers
        Implements IDisposable
        Public Shown As New List(Of String)
        Private ReadOnly buttons As Queue(Of String)
        Private WithEvents tick As New Timer With {.Interval = 100}

        Public Sub New(ParamArray buttonTexts() As String)
            buttons = New Queue(Of String)(buttonTexts)
            tick.Start()
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs) Handles tick.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not f.Modal OrElse buttons.Count = 0 Then Continue For
                Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & ": " & If(msg Is Nothing, f.GetType().Name, CStr(msg.GetValue(f))))
                Dim b As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(c) c.Text = buttons.Peek())
                buttons.Dequeue()
                If b Is Nothing Then f.Close() Else b.PerformClick()
            Next
        End Sub

        Private Shared Function AllControls(c As Control) As List(Of Control)
            Dim l As New List(Of Control)
            For Each k As Control In c.Controls
                l.Add(k)
                l.AddRange(AllControls(k))
            Next
            Return l
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            tick.Stop()
        End Sub
    End Class

    Private Shared Function Call_(f As Bracing.Form1, name As String, ParamArray args() As Object) As Object
        Return GetType(Bracing.Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Shared Function Field(f As Object, name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>
    ''' A form with the start-up sections (beam IPE300, column HE300B, as Form1_Load sets them),
    ''' plate and brace in S235, and the given load cases (N1 = N2 = N in kN).
    ''' </summary>
    Private Shared Function NewForm(ParamArray loads() As Double) As Bracing.Form1
        Dim f As New Bracing.Form1
        f.Connection.Data.Beam.SectionName = "IPE300"
        f.MemberControl1.LoadValues(f.Connection.Data.Beam)
        f.Connection.Data.Column.SectionName = "HE300B"
        f.MemberControl2.LoadValues(f.Connection.Data.Column)
        f.PlateSteelQualityCombobox.Text = "S235"
        Dim al As New ArrayList
        For i As Integer = 0 To loads.Length - 1
            al.Add(New LoadCaseN("lc" & (i + 1), loads(i), loads(i)))
        Next
        f.LoadCasesGrid1.LoadValues(al)
        f.Connection.LoadCases = al
        Return f
    End Function

End Class
