Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports EvlaVo
Imports UILibrary

' 002 BeamOnBeam through its Form1. The form is created and driven without being shown (showing
' it starts the 3D view's endless loop); its controls and state are Friend/Private and are reached
' by reflection. Modal boxes the code raises are answered by Answer.
' Hand values (EN 1993-1-8, kN and mm): M12 grade 4.6 sheared through the thread,
'  Fv,Rd = 0.6 * 400 * 84.3 / 1.25 = 16.186 kN per bolt (Table 3.4);
'  cleat bolts on the main beam, two cleats of 2 x 2 bolts: 8 * 16.186 = 129.49 kN.
Public Class BeamOnBeamTests
    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Const FvMain As Double = 8 * 0.6 * 400 * 84.3 / 1.25 / 1000

    Shared Function Member(o As Object, name As String) As Object
        Dim p = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function
    Shared Sub SetField(o As Object, name As String, value As Object)
        o.GetType().GetField(name, Flags).SetValue(o, value)
    End Sub
    Shared Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function
    Shared Function Ctl(f As Object, name As String) As Control
        Return DirectCast(Member(f, name), Control)
    End Function

    ' Answers what the code shows modally while a test drives it: every message box gets Reply and
    ' its text goes to Seen; Dialog, when given, gets FileName and OK; any other dialog form gets Reply.
    Class Answer
        Implements IDisposable
        Public Seen As New List(Of String)
        Public Reply As DialogResult = DialogResult.OK
        Public Others As New List(Of String)
        ReadOnly Dialog As FileDialog, FileName As String
        WithEvents T As New Timer With {.Interval = 100}
        Sub New(Optional dlg As Object = Nothing, Optional file As String = Nothing)
            Dialog = dlg : FileName = file : T.Start()
        End Sub
        Sub Tick() Handles T.Tick
            If Dialog IsNot Nothing Then
                Dim df As Form = GetType(FileDialog).GetField("form", Flags).GetValue(Dialog)
                If df IsNot Nothing AndAlso df.Visible Then
                    DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dialog), ComboBox).Text = FileName
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Flags).Invoke(Dialog, {Nothing, EventArgs.Empty})
                    Return
                End If
            End If
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.GetType().Name = "MessageBoxForm" Then
                    Seen.Add(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                    f.DialogResult = Reply
                ElseIf f.Modal AndAlso f.GetType().Name <> "DialogForm" Then
                    Others.Add(f.GetType().Name)
                    f.DialogResult = Reply
                End If
            Next
        End Sub
        Sub Dispose() Implements IDisposable.Dispose
            T.Dispose()
        End Sub
    End Class

    ' ---- Start with a file on the command line, as a user would, in a process of its own.

    Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Declare Function XInternAtom Lib "libX11.so.6" (ByVal d As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Declare Function XSendEvent Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal e() As Long) As Integer
    Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal d As IntPtr) As Integer

    ' Top-level and child X windows by name, as xwininfo lists them.
    Shared Function Windows() As List(Of KeyValuePair(Of String, String))
        Dim p = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim list As New List(Of KeyValuePair(Of String, String))
        For Each m As Match In Regex.Matches(p.StandardOutput.ReadToEnd(), "(0x[0-9a-f]+) ""([^""]*)""")
            list.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value))
        Next
        p.WaitForExit()
        Return list
    End Function

    ' What the window manager's close button sends.
    Shared Sub CloseWindow(id As String)
        Dim d = XOpenDisplay(IntPtr.Zero)
        Dim e(23) As Long
        e(0) = 33 : e(2) = 1 : e(3) = d.ToInt64() : e(4) = Convert.ToInt64(id, 16)
        e(5) = XInternAtom(d, "WM_PROTOCOLS", False).ToInt64() : e(6) = 32 : e(7) = XInternAtom(d, "WM_DELETE_WINDOW", False).ToInt64()
        XSendEvent(d, New IntPtr(e(4)), False, IntPtr.Zero, e)
        XCloseDisplay(d)
    End Sub

    <Fact> Sub StartWithFileOnCommandLineOpensItAndClosingEnds()
        Dim dir = Path.Combine(Path.GetTempPath(), "bob dir " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "cmd line.ecp3j02")
        Dim c As New BeamOnBeamConnection
        c.LoadCases.Add(New LoadCaseV("From the command line", 10))
        c.Outputs = New ArrayList From {New BeamOnBeamOutputs}
        Call New BeamOnBeamFileExporter().Save(file, c)

        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "BeamOnBeam.exe") & """ -p " & file) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p = Process.Start(psi)
        Try
            Dim opened As String = Nothing, boxes As New List(Of String)
            Dim until = DateTime.Now.AddSeconds(90)
            Do While opened Is Nothing AndAlso DateTime.Now < until
                Threading.Thread.Sleep(500)
                For Each w In Windows()
                    ' The licence box (and a rejected file's box) come first, titled "Error" in Greek.
                    If w.Value = "Σφάλμα" AndAlso Not boxes.Contains(w.Key) Then boxes.Add(w.Key) : CloseWindow(w.Key)
                    If w.Value = "From the command line" Then opened = w.Key
                Next
            Loop
            Assert.NotNull(opened)                ' the Results tab shows the file's load case
            Assert.Single(boxes)                  ' only the licence message, no "invalid file"
            Dim main = Windows().First(Function(w) w.Value.StartsWith("RennoNix3J")).Key
            CloseWindow(main)                     ' nothing changed, so no save prompt
            Assert.True(p.WaitForExit(30000))
        Finally
            If Not p.HasExited Then p.Kill()
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
