Imports System.Collections.Generic

''' <summary>
''' Label and text box pairs shared by the input controls. Each box shows one property of Target,
''' found by name, and an edit that parses as a number is stored back and reported by Edited.
''' </summary>
Friend Class FieldRows
    Public Target As Object
    Public Event Edited(ByVal name As String)

    Private ReadOnly Boxes As New Dictionary(Of String, TextBox)
    Private ReadOnly Captions As New List(Of Label)
    Private ReadOnly CaptionsEN As New List(Of String)
    Private ReadOnly CaptionsGR As New List(Of String)
    Private Filling As Boolean
    Private ReadOnly Left, Top, ColWidth, LabelWidth, RowHeight As Integer

    Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal colWidth As Integer, ByVal labelWidth As Integer, Optional ByVal rowHeight As Integer = 22)
        Me.Left = left
        Me.Top = top
        Me.ColWidth = colWidth
        Me.LabelWidth = labelWidth
        Me.RowHeight = rowHeight
    End Sub

    ''' <summary>
    ''' Places a pair at column col and row row of the grid this instance was made with.
    ''' </summary>
    Public Function Add(ByVal parent As Control, ByVal name As String, ByVal en As String, ByVal gr As String, ByVal col As Integer, ByVal row As Integer) As TextBox
        Return Add(parent, name, en, gr, New Rectangle(Left + col * ColWidth, Top + row * RowHeight + 3, LabelWidth, 16), New Rectangle(Left + col * ColWidth + LabelWidth, Top + row * RowHeight, ColWidth - LabelWidth - 6, 20))
    End Function

    ''' <summary>
    ''' Places a pair off the grid: the label and the box where given.
    ''' </summary>
    Public Function Add(ByVal parent As Control, ByVal name As String, ByVal en As String, ByVal gr As String, ByVal labelBounds As Rectangle, ByVal boxBounds As Rectangle) As TextBox
        Dim l As New Label
        l.Text = en
        l.Bounds = labelBounds
        Dim t As New TextBox
        t.Name = name & "TextBox"
        t.Tag = name
        t.Bounds = boxBounds
        AddHandler t.TextChanged, AddressOf Box_TextChanged
        parent.Controls.Add(l)
        parent.Controls.Add(t)
        Boxes(name) = t
        Captions.Add(l)
        CaptionsEN.Add(en)
        CaptionsGR.Add(gr)
        Return t
    End Function

    ''' <summary>
    ''' The plate, bolt-group and steel rows that the end-plate and base-plate inputs share
    ''' (EndplateBoltsvalues and BaseplateBoltsvalues name these values alike).
    ''' </summary>
    Public Sub AddEndPlateRows(ByVal parent As Control)
        Add(parent, "width", "width (mm)", "πλάτος (mm)", 0, 0)
        Add(parent, "height", "height (mm)", "ύψος (mm)", 1, 0)
        Add(parent, "thickness", "thickness (mm)", "πάχος (mm)", 0, 1)
        Add(parent, "h_over", "h over (mm)", "h υπερ. (mm)", 1, 1)
        Add(parent, "ColumnsUp", "columns up", "στήλες άνω", 0, 2)
        Add(parent, "RowsUp", "rows up", "σειρές άνω", 1, 2)
        Add(parent, "ColumnsBeside", "columns beside", "στήλες πλάι", 0, 3)
        Add(parent, "RowsBeside", "rows beside", "σειρές πλάι", 1, 3)
        Add(parent, "ColumnsBelow", "columns below", "στήλες κάτω", 0, 4)
        Add(parent, "RowsBelow", "rows below", "σειρές κάτω", 1, 4)
        Add(parent, "e1", "e1 (mm)", "e1 (mm)", 0, 5)
        Add(parent, "e2up", "e2 up (mm)", "e2 άνω (mm)", 0, 6)
        Add(parent, "e2tonosup", "e2' up (mm)", "e2' άνω (mm)", 1, 6)
        Add(parent, "e2beside", "e2 beside (mm)", "e2 πλάι (mm)", 0, 7)
        Add(parent, "e2tonosbeside", "e2' beside (mm)", "e2' πλάι (mm)", 1, 7)
        Add(parent, "e2below", "e2 below (mm)", "e2 κάτω (mm)", 0, 8)
        Add(parent, "e2tonosbelow", "e2' below (mm)", "e2' κάτω (mm)", 1, 8)
        Add(parent, "fy", "fy (N/mm²)", "fy (N/mm²)", 0, 9)
        Add(parent, "fu", "fu (N/mm²)", "fu (N/mm²)", 1, 9)
    End Sub

    ''' <summary>
    ''' Shows every bound property of Target without reporting edits.
    ''' </summary>
    Public Sub Fill()
        Filling = True
        For Each kv As KeyValuePair(Of String, TextBox) In Boxes
            kv.Value.Text = CStr(Math.Round(CDbl(CallByName(Target, kv.Key, CallType.Get)), 2))
        Next
        Filling = False
    End Sub

    Public Sub SetReadOnly(ByVal ro As Boolean, ByVal ParamArray names() As String)
        For Each n As String In names
            Boxes(n).ReadOnly = ro
        Next
    End Sub

    Public Sub SwitchLanguage(ByVal greek As Boolean)
        For i As Integer = 0 To Captions.Count - 1
            If greek Then
                Captions(i).Text = CaptionsGR(i)
            Else
                Captions(i).Text = CaptionsEN(i)
            End If
        Next
    End Sub

    Private Sub Box_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Filling Then Exit Sub
        Dim t As TextBox = CType(sender, TextBox)
        Dim v As Double
        If t.ReadOnly OrElse Not Double.TryParse(t.Text, v) Then Exit Sub
        CallByName(Target, CStr(t.Tag), CallType.Let, v)
        RaiseEvent Edited(CStr(t.Tag))
    End Sub

    ''' <summary>
    ''' Yield and ultimate strength (N/mm²) of the structural steel grades, EN 1993-1-1 Table 3.1
    ''' for t ≤ 40 mm (S420 and S460 from EN 10025-4).
    ''' </summary>
    Public Shared ReadOnly SteelGrades() As String = {"S235", "S275", "S355", "S420", "S460"}

    Public Shared Sub SteelStrengths(ByVal grade As String, ByRef fy As Double, ByRef fu As Double)
        Select Case grade
            Case "S235" : fy = 235 : fu = 360
            Case "S275" : fy = 275 : fu = 430
            Case "S355" : fy = 355 : fu = 510
            Case "S420" : fy = 420 : fu = 520
            Case "S460" : fy = 460 : fu = 540
        End Select
    End Sub
End Class

Friend Module Distances
    ''' <summary>
    ''' Where two distances along one side add up to more than the room there, both are scaled
    ''' down in proportion so that they just fill it; a negative room leaves both at 0.
    ''' </summary>
    Public Sub FitPair(ByRef a As Double, ByRef b As Double, ByVal room As Double)
        If a + b <= room Then Exit Sub
        If room <= 0 Or a + b <= 0 Then
            a = 0 : b = 0
        Else
            Dim k As Double = room / (a + b)
            a *= k : b *= k
        End If
    End Sub
End Module
