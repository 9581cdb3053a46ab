' Validates the plate, bolt and weld input, draws a bolt as DXF rectangles, and lays out the
' form's panels. GetInputErrors reads Connection.Data, collects messages in InputErrors1 and calls
' ShowInputErrors or HideInputErrors only when the panel state must change. Those two set
' ShowErrors, seed errorPanelWidth and start Timer1, so the three must stay in step.
' SetGroupBoxesPosition places the TaoForm drawing window and the grid, group boxes and tabs from
' the split container's size.
Imports TaoFramework
Imports Tao.OpenGl

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' GetInputErrors reads its plate, bolt, beam and weld values from this connection's Data.
    ''' </summary>
    Public Connection As EvlaVo.BeamColumnPlateConnection
    ''' <summary>
    ''' Picks Greek or English for the error texts and the error tab caption.
    ''' </summary>
    Private LanguageIsGreek As Boolean

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGridV

    '==============================================================================
    Private Sub Bolt4(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim box As New DXF.DXFData
        box.Clear()
        box.color = 74
        box.point.X = x
        box.point.Y = y - (d_bolt + 17) / 2
        box.point1.X = x - t_rodela
        box.point1.Y = y + (d_bolt + 17) / 2
        vDXF.AddRectangle(box)
        box.Clear()
        box.color = 74
        box.point.X = x - t_rodela
        box.point.Y = y - (d_bolt + 8) / 2
        box.point1.X = x - t_rodela - t_nut
        box.point1.Y = y + (d_bolt + 8) / 2
        vDXF.AddRectangle(box)
        box.Clear()
        box.color = 74
        box.point.X = x - t_rodela - t_nut
        box.point.Y = y - d_bolt / 2
        box.point1.X = x - t_rodela - t_nut - 25
        box.point1.Y = y + d_bolt / 2
        vDXF.AddRectangle(box)
    End Sub
    ''' <summary>
    ''' With Transform_y, rotates (xp, yp) by 90 degrees about (xc, yc). With centre (0, 0), the
    ''' point (1, 0) maps to (0, 1).
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Return -(yp - yc) + xc
    End Function
    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Return xp - xc + yc
    End Function
    Private Sub GetInputErrors()
        Dim Data As EvlaVo.BeamColumnPlateData = Connection.Data
        Me.InputErrors1.Lines = New ArrayList
        Me.InputErrors1.Lines.Clear()
        Dim ErrorsList As New ArrayList
        Dim s2 As Double = 0
        Dim s1 As Double = 0
        ' Spacing is the width left after both edge distances, split between the gaps. Width 200,
        ' e1 = 40, e1tonos = 40 and 3 columns give s1 = 60. With one column the spacing stays 0
        ' and the flag below says there is none.
        If Data.Plate.Columns > 1 Then
            s1 = (Data.Plate.width - Data.Plate.e1 - Data.Plate.e1tonos) / (Data.Plate.Columns - 1)
        End If
        If Data.Plate.Rows > 1 Then
            s2 = (Data.Plate.height - Data.Plate.e2 - Data.Plate.e2tonos) / (Data.Plate.Rows - 1)
        End If

        ErrorsList = EvlaVo.GeneralMethods.GetErrors_BoltsOnPlate(Data.Plate.e1, Data.Plate.e1tonos, Data.Plate.e2, Data.Plate.e2tonos, _
                                                                           s1, s2, Data.Bolts.d, Data.Bolts.d0, Data.Plate.thickness, LanguageIsGreek, _
                                                                           (Data.Plate.Columns > 1), (Data.Plate.Rows > 1), False)
        Dim ErrorText As String
        For Each ErrorText In ErrorsList
            Me.InputErrors1.Lines.Add(ErrorText)
        Next
        ' The weld throat is checked against the thinner of the plate and the beam flange.
        ErrorText = EvlaVo.GeneralMethods.Check_weld(Data.a, Math.Min(Data.Plate.thickness, Data.Beam.tf), LanguageIsGreek)
        If ErrorText IsNot Nothing Then Me.InputErrors1.Lines.Add(ErrorText)
        If Data.Beam.h - 2 * Data.Beam.c < Data.Plate.height Then
            If LanguageIsGreek Then
                Me.InputErrors1.Lines.Add("Ύψος ελάσματος > h-2c δοκού")
            Else
                Me.InputErrors1.Lines.Add("Plate height > h-2c of beam")
            End If
        End If
        Data = Nothing


        ' The panel is shown or hidden only when its state differs from ShowErrors, so a repeat
        ' check does not restart the timer.
        If Me.InputErrors1.Lines.Count > 0 Then
            If ShowErrors = False Then
                ShowInputErrors()
            End If

        Else
            If ShowErrors = True Then
                HideInputErrors()
            End If
        End If
        InputErrors1.LoadValues()
    End Sub
    ''' <summary>
    ''' True while the error panel is shown. ShowInputErrors and HideInputErrors set it.
    ''' </summary>
    Private ShowErrors As Boolean
#End Region


    Private DrawForm As TaoForm

    Private Sub SetGroupBoxesPosition()
        DrawForm.Size = New System.Drawing.Size(Me.SplitContainer1.Panel2.Width - 30, Me.SplitContainer1.Panel2.Height - Me.LoadCasesGrid1.Height - 20)
        ' Built from the form's own Location plus the menu, toolbar and grid heights, so the
        ' drawing window follows the form when it moves.
        DrawForm.Location = New System.Drawing.Point(Me.Location.X + Me.SplitContainer1.Panel1.Width + 20, Me.Location.Y + Me.LoadCasesGrid1.Location.Y + Me.LoadCasesGrid1.Height + Me.MainMenu1.Height + Me.toolbar1.Height + 39)
        ' Spare width is split into three equal gaps, with a floor of 5. Panel2 at 1000, grid at
        ' 500 and GroupBox2 at 350 give gaps of 50.
        Dim space As Integer = CInt((Me.SplitContainer1.Panel2.Width - Me.LoadCasesGrid1.Width - Me.GroupBox2.Width) / 3)
        If space < 5 Then
            space = 5
        End If
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(space, Me.GroupBox1.Location.Y)
        Me.GroupBox2.Location = New System.Drawing.Point(Me.LoadCasesGrid1.Location.X + Me.LoadCasesGrid1.Width + space, Me.LoadCasesGrid1.Location.Y)
        ' Right-aligns the tab control against the form's width.
        Me.TabControl2.Location = New System.Drawing.Point(Me.Width - Me.SplitContainer1.Panel1.Width - Me.TabControl2.Width, Me.GroupBox2.Location.Y)
        Me.GroupBox4.Height = TabPage1.ClientSize.Height - Me.GroupBox3.Height - 20
    End Sub
    ''' <summary>
    ''' Timer1 starts from this value, which is 0 when showing the panel and 340 when hiding it.
    ''' </summary>
    Private errorPanelWidth As Integer
    Private Sub HideInputErrors()
        ShowErrors = False
        ' Hiding starts errorPanelWidth at 340 and showing starts it at 0, so the two run from
        ' opposite ends.
        errorPanelWidth = 340
        Me.Timer1.Start()
        If LanguageIsGreek = True Then
            Me.TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Else
            Me.TabControl2.TabPages.Item(0).Text = "Input errors"

        End If
        Me.TabControl2.BringToFront()
    End Sub
    Private Sub ShowInputErrors()
        ShowErrors = True
        errorPanelWidth = 0
        Me.Timer1.Start()
        ' While errors are shown, the tab caption becomes "X" in place of the error title.
        Me.TabControl2.TabPages.Item(0).Text = "X"
        Me.TabControl2.BringToFront()
    End Sub

End Class
