' Shows a list of critical failure mechanisms and their strengths in a data grid, labelled in
' Greek or English. The caller sets List, RowForces and LanguageIsGreek before the form loads. On
' Load, each entry of List gets a localized label, is paired with the force at the same index, and
' is wrapped in a Mechanism. The Mechanism objects are gathered in an ArrayList and bound to the
' grid. A table style then sets the headers and widths of the three columns.
Option Strict On

Public Class CriticalMechanisms
    Inherits System.Windows.Forms.Form
    Public List() As EvlaVo.CriticalMechanism
    ''' <summary>
    ''' Read by the same index as List, so it needs at least as many entries as List.
    ''' </summary>
    Public RowForces() As Double
    Dim al As New ArrayList()
    Public LanguageIsGreek As Boolean

    Private Sub CriticalMechanisms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(8, 200)
        DataGrid1.Width = Me.Width - 10

        If LanguageIsGreek = True Then
            Button1.Text = "Κλείσιμο"
            Me.Text = "Κρίσιμοι μηχανισμοί"
        Else
            Button1.Text = "Close"
            Me.Text = "Critical mechanisms"
        End If

        Dim RowName As String
        ' The order of List sets the grid row order and the row numbers.
        For I As Integer = 0 To List.GetLength(0) - 1
            If LanguageIsGreek = True Then
                Select Case List(I)
                Case EvlaVo.CriticalMechanism.BeamWebTens : RowName = "Κορμός δοκού σε εφελκυσμό"
                Case EvlaVo.CriticalMechanism.ColFlangeBend : RowName = "Πέλμα υποστυλώματος σε κάμψη"
                Case EvlaVo.CriticalMechanism.ColWebTens : RowName = "Κορμός υποστυλώματος σε εφελκυσμό"
                Case EvlaVo.CriticalMechanism.EndPlateBending : RowName = "Μετωπική πλάκα σε κάμψη"
                Case EvlaVo.CriticalMechanism.ColWebComp : RowName = "Κορμός υποστυλώματος σε θλίψη"
                Case EvlaVo.CriticalMechanism.ColWebShear : RowName = "Κορμός υποστυλώματος σε διάτμηση"
                Case EvlaVo.CriticalMechanism.BeamWebFlangeComp : RowName = "Κορμός και πέλμα δοκού σε θλίψη"
            End Select
                ' I + 1 makes the row numbers 1-based, so the first mechanism shows as row 1.
                al.Add(New Mechanism(RowName, I + 1, RowForces(I)))
            Else
                Select Case List(I)
                Case EvlaVo.CriticalMechanism.BeamWebTens : RowName = "Beam web under tension"
                Case EvlaVo.CriticalMechanism.ColFlangeBend : RowName = "Column flange under bending"
                Case EvlaVo.CriticalMechanism.ColWebTens : RowName = "Column web under tension"
                Case EvlaVo.CriticalMechanism.EndPlateBending : RowName = "Endplate under bending"
                Case EvlaVo.CriticalMechanism.ColWebComp : RowName = "Column web under compression"
                Case EvlaVo.CriticalMechanism.ColWebShear : RowName = "Column web under shear"
                Case EvlaVo.CriticalMechanism.BeamWebFlangeComp : RowName = "Beam web and flange under compression"
            End Select
                al.Add(New Mechanism(RowName, I + 1, RowForces(I)))
            End If
        Next

        DataGrid1.DataSource = al

        Dim ts1 As New DataGridTableStyle
        ' The grid applies a table style only when its MappingName matches the bound list's type
        ' name, so "ArrayList" ties this style to al.
        ts1.MappingName = "ArrayList"
        ts1.HeaderFont = New Font("Verdana", 9, FontStyle.Regular)

        ' This is the width left for data columns. For example, a client width of 500, a row
        ' header of 35 and a scrollbar of 17 give 448, so the mechanism column gets 448 - 50 - 60
        ' = 338.
        Dim pos As Integer = DataGrid1.ClientSize.Width - ts1.RowHeaderWidth - SystemInformation.VerticalScrollBarWidth
        Dim RowColumnWidth As Integer = 50

        Dim TextCol As DataGridTextBoxColumn
        TextCol = New DataGridTextBoxColumn()
        ' Column mapping names must match the Mechanism property names row, mech and force, or the
        ' column stays empty.
        TextCol.MappingName = "row"
        If LanguageIsGreek = True Then
            TextCol.HeaderText = "Σειρά"
        Else
            TextCol.HeaderText = "Row"
        End If
        TextCol.Width = RowColumnWidth
        ts1.GridColumnStyles.Add(TextCol)

        TextCol = New DataGridTextBoxColumn()
        TextCol.MappingName = "mech"
        If LanguageIsGreek = True Then
            TextCol.HeaderText = "Κρίσιμος μηχανισμός"
        Else
            TextCol.HeaderText = "Critical mechanism"
        End If
        TextCol.Width = pos - RowColumnWidth - 60
        ts1.GridColumnStyles.Add(TextCol)

        TextCol = New DataGridTextBoxColumn()
        TextCol.MappingName = "force"
        If LanguageIsGreek = True Then
            TextCol.HeaderText = "Αντοχή"
        Else
            TextCol.HeaderText = "Strength"
        End If
        TextCol.Width = 60
        ts1.GridColumnStyles.Add(TextCol)

        ' Clearing first ensures that ts1 is the only style the grid can match.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts1)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


End Class
