' Lays out the form's controls and toggles the input-errors tab. SetGroupBoxesPosition places
' DrawForm, LoadCasesGrid1, GroupBox2 and TabControl2 from the right split panel. HideInputErrors
' and ShowInputErrors set opposite ShowErrors and errorPanelWidth values, start Timer1 and relabel
' the first tab.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Private declarations"

#End Region

#Region " Windows Form Designer generated code "

#End Region

#Region "Form element position"
    Private Sub SetGroupBoxesPosition()
        Dim GapWidth As Integer

        DrawForm.Size = New System.Drawing.Size(Me.SplitContainer1.Panel2.Width - 30, Me.SplitContainer1.Panel2.Height - Me.LoadCasesGrid1.Height - 20)
        ' The location starts from the form's own position and adds the menu, toolbar and grid
        ' heights, so DrawForm sits below the grid.
        DrawForm.Location = New Point(Me.Location.X + Me.SplitContainer1.Panel1.Width + 20, Me.Location.Y + Me.LoadCasesGrid1.Location.Y + Me.LoadCasesGrid1.Height + Me.MainMenu1.Height + toolbar1.Height + 30 + 9)


        Me.LoadCasesGrid1.Width = Me.SplitContainer1.Panel2.Width - 110 - 20 - Me.GroupBox2.Width

        ' The grid width leaves 130 pixels beside GroupBox2, so the gap is 130 / 3, which converts
        ' to 43.
        GapWidth = (Me.SplitContainer1.Panel2.Width - Me.LoadCasesGrid1.Width - Me.GroupBox2.Width) / 3
        If GapWidth < 5 Then GapWidth = 5

        Me.LoadCasesGrid1.Location = New Point(GapWidth, Me.GroupBox1.Location.Y)
        Me.GroupBox2.Location = New Point(Me.LoadCasesGrid1.Location.X + Me.LoadCasesGrid1.Width + GapWidth, Me.LoadCasesGrid1.Location.Y)


        Me.TabControl2.Location = New Point(Me.Width - Me.SplitContainer1.Panel1.Width - Me.TabControl2.Width, Me.GroupBox2.Location.Y)
        GroupBox4.Height = Me.TabPage1.ClientSize.Height - Me.GroupBox3.Height - 20
    End Sub

    Private Sub HideInputErrors()
        ShowErrors = False
        errorPanelWidth = 340
        Timer1.Start()
        If LanguageIsGreek Then
            TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Else
            TabControl2.TabPages.Item(0).Text = "Input errors"
        End If
        TabControl2.BringToFront()
    End Sub
    Private Sub ShowInputErrors()
        ShowErrors = True
        errorPanelWidth = 0
        Timer1.Start()

        ' The tab reads X while errors show and has a Greek or English label while they are
        ' hidden.
        TabControl2.TabPages.Item(0).Text = "X"
        TabControl2.BringToFront()
    End Sub


#End Region

End Class
