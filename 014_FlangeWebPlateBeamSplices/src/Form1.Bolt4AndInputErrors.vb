' Checks the splice input and draws one bolt into a DXF drawing. GetInputErrors reads
' Connection.Data, derives bolt spacings on the web and flange plates, and collects the messages
' from the shared bolt and weld checks into InputErrors1. It then opens or closes the error tab
' through ShowInputErrors and HideInputErrors. These share ShowErrors and errorPanelWidth and
' start Timer1. Bolt4 and the Transform pair are drawing helpers, and SetGroupBoxesPosition places
' the controls from the current panel sizes.
Option Strict On

Imports UILibrary
Imports UILibrary.GeneralMethods
Imports EvlaVo.Connections
Imports EvlaVo.GeneralMethods
Imports TaoFramework

Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As MenuStrip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Draws a side view from x toward smaller x: first the 'Rodela' rectangle, then the nut, then
    ''' a shank 25 long, all centred on y. Heights are d_bolt+17, d_bolt+8 and d_bolt. For d_bolt =
    ''' 20 they are 37, 28 and 20. The single DXFData is cleared before each rectangle so that no
    ''' field carries over.
    ''' </summary>
    Private Sub Bolt4(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim data As New DXF.DXFData
        'Rodela
        data.Clear()
        data.color = 74
        data.point.X = CSng(x)
        data.point.Y = CSng(y - (d_bolt + 17) / 2)
        data.point1.X = CSng(x - t_rodela)
        data.point1.Y = CSng(y + (d_bolt + 17) / 2)
        vDXF.AddRectangle(data)

        'Bolt nut
        data.Clear()
        data.color = 74
        data.point.X = CSng(x - t_rodela)
        data.point.Y = CSng(y - (d_bolt + 8) / 2)
        data.point1.X = CSng(x - t_rodela - t_nut)
        data.point1.Y = CSng(y + (d_bolt + 8) / 2)
        vDXF.AddRectangle(data)

        'bolt
        data.Clear()
        data.color = 74
        data.point.X = CSng(x - t_rodela - t_nut)
        data.point.Y = CSng(y - d_bolt / 2)
        data.point1.X = CSng(x - t_rodela - t_nut - 25)
        data.point1.Y = CSng(y + d_bolt / 2)
        vDXF.AddRectangle(data)
    End Sub
    ''' <summary>
    ''' Together with Transform_y, this rotates point (xp, yp) a quarter turn about (xc, yc), giving
    ''' (xc-(yp-yc), yc+(xp-xc)). For example, (5,3) about (2,1) becomes (0,4). Call both with the
    ''' same arguments to get one rotated point.
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Dim xtemp As Double = xp - xc
        Dim ytemp As Double = yp - yc

        Dim ytemp2 As Double = -ytemp
        Dim xtemp2 As Double = xtemp

        Return ytemp2 + xc
    End Function
    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Dim xtemp As Double = xp - xc
        Dim ytemp As Double = yp - yc

        Dim ytemp2 As Double = -ytemp
        Dim xtemp2 As Double = xtemp

        Return xtemp2 + yc
    End Function
    Private Sub GetInputErrors()
        Dim s_errorsWeb As ArrayList
        Dim s_errorsFlange As ArrayList
        Dim label_flange As String
        Dim label_web As String

        Dim s_col_str_web As Double
        Dim s_row_str_web As Double
        Dim s_col_str_flange As Double
        Dim s_row_str_flange As Double
        Dim s As String

        Dim d As EvlaVo.FlangeWebPlatesBeamsData = Connection.Data

        InputErrors1.Lines = New ArrayList
        InputErrors1.Lines.Clear()
        'First check web separately
        If d.WebPlate.Columns > 1 Then
            s_col_str_web = (d.WebPlate.width - d.WebPlate.e1 - d.WebPlate.e1tonos) / (d.WebPlate.Columns - 1)
        Else
            ' With a single column a very large spacing is passed, along with a False flag for
            ' multiple columns.
            s_col_str_web = 10000000000.0
        End If

        If d.WebPlate.Rows > 1 Then
            s_row_str_web = (d.WebPlate.height - d.WebPlate.e2 - d.WebPlate.e2tonos) / (d.WebPlate.Rows - 1)
        Else
            s_row_str_web = 10000000000.0
        End If


        If d.FlangePlate.Columns > 1 Then
            s_col_str_flange = (d.FlangePlate.width - d.FlangePlate.e1 - d.FlangePlate.e1tonos) / (d.FlangePlate.Columns - 1)
        Else
            s_col_str_flange = 10000000000.0
        End If

        If d.FlangePlate.Rows > 1 Then
            s_row_str_flange = (d.FlangePlate.height - d.FlangePlate.e2 - d.FlangePlate.e2tonos) / (d.FlangePlate.Rows - 1)
        Else
            s_row_str_flange = 10000000000.0
        End If

        ' The edge distance toward the joint includes half the gap between beam ends. Each message
        ' returned gets a web or flange label, so the user can tell the two plates apart.
        s_errorsWeb = EvlaVo.GeneralMethods.GetErrors_BoltsOnPlate(d.WebPlate.e1, d.WebPlate.e1tonos + d.gap / 2, d.WebPlate.e2, d.WebPlate.e2tonos,
                                                        s_col_str_web, s_row_str_web,
                                                        d.WebBolts.d, d.WebBolts.d0,
                                                        d.WebPlate.thickness, LanguageIsGreek,
                                                        d.WebPlate.Columns > 1, d.WebPlate.Rows > 1, True)

        s_errorsFlange = EvlaVo.GeneralMethods.GetErrors_BoltsOnPlate(d.FlangePlate.e1, d.FlangePlate.e1tonos + d.gap / 2, d.FlangePlate.e2, d.FlangePlate.e2tonos,
                                                        s_col_str_flange, s_row_str_flange,
                                                        d.FlangeBolts.d, d.FlangeBolts.d0,
                                                        d.FlangePlate.thickness, LanguageIsGreek,
                                                        d.FlangePlate.Columns > 1, d.FlangePlate.Rows > 1, True)
        If LanguageIsGreek Then
            label_web = "[επί κορμού]"
        Else
            label_web = "[on web]"
        End If

        If LanguageIsGreek Then
            label_flange = "[επί πέλματος]"
        Else
            label_flange = "[on flange]"
        End If

        For Each s In s_errorsWeb
            InputErrors1.Lines.Add(s + label_web)
        Next
        For Each s In s_errorsFlange
            InputErrors1.Lines.Add(s + label_flange)
        Next

        ' Check_weld returns Nothing when the weld passes, so only failing welds add a line.
        s = EvlaVo.GeneralMethods.Check_weld(d.aw, d.WebPlate.thickness, Me.LanguageIsGreek)
        If Not s Is Nothing Then
            If Me.LanguageIsGreek Then
                InputErrors1.Lines.Add(s + "[κορμού]")
            Else
                InputErrors1.Lines.Add(s + "[web]")
            End If
        End If
        s = EvlaVo.GeneralMethods.Check_weld(d.afl, d.FlangePlate.thickness, Me.LanguageIsGreek)
        If Not s Is Nothing Then
            If Me.LanguageIsGreek Then
                InputErrors1.Lines.Add(s + "[πέλματος]")
            Else
                InputErrors1.Lines.Add(s + "[flange]")
            End If
        End If
        ' The web plate must fit within the beam height less 2c.
        If d.Beam.h - 2 * d.Beam.c < d.bplate_web Then
            If Me.LanguageIsGreek Then
                InputErrors1.Lines.Add("Ύψος ελάσματος κορμού > h-2c δοκού")
            Else
                InputErrors1.Lines.Add("Web plate height > h-2c of beam")
            End If
        End If
        d = Nothing
        ' The show or hide call runs only when the state changes, so Timer1 is not restarted while
        ' the tab is already in the right state.
        If (InputErrors1.Lines.Count > 0) Then
            If Not ShowErrors Then
                ShowInputErrors()
            End If
        Else
            If ShowErrors Then
                HideInputErrors()
            End If
        End If
        InputErrors1.LoadValues()
    End Sub
    Private Sub SetGroupBoxesPosition()
        Dim width_for_spaces As Integer
        ' DrawForm is placed using Me.Location, so it follows the form's position on screen. It
        ' sits below LoadCasesGrid1 with the menu and toolbar heights added.
        DrawForm.Size = New Size(SplitContainer1.Panel2.Width - 30, SplitContainer1.Panel2.Height - LoadCasesGrid1.Height - 20)
        DrawForm.Location = New Point(Me.Location.X + SplitContainer1.Panel1.Width + 20, Me.Location.Y + LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + MainMenu1.Height + toolbar1.Height + 39)

        ' A third of the Panel2 width left over after the grid and GroupBox2 becomes the gap, with
        ' a minimum of 5. For example, (800-300-200)/3 gives 100. The gap goes before the grid and
        ' between the grid and GroupBox2.
        width_for_spaces = CInt((SplitContainer1.Panel2.Width - LoadCasesGrid1.Width - GroupBox2.Width) / 3)
        If width_for_spaces < 5 Then
            width_for_spaces = 5
        End If

        LoadCasesGrid1.Location = New Point(width_for_spaces, GroupBox1.Location.Y)
        GroupBox2.Location = New Point(LoadCasesGrid1.Location.X + LoadCasesGrid1.Width + width_for_spaces, LoadCasesGrid1.Location.Y)

        TabControl2.Location = New Point(Me.Width - SplitContainer1.Panel1.Width - TabControl2.Width, GroupBox2.Location.Y)

        GroupBox4.Height = TabPage1.ClientSize.Height - GroupBox3.Height - 40

    End Sub
    Private Sub HideInputErrors()
        ' Sets errorPanelWidth to 340 and starts Timer1. The tab caption goes back to its
        ' language-specific name.
        ShowErrors = False
        errorPanelWidth = 340
        Timer1.Start()
        If LanguageIsGreek = True Then
            TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Else
            TabControl2.TabPages.Item(0).Text = "Input errors"
        End If
        TabControl2.BringToFront()


    End Sub
    Private Sub ShowInputErrors()
        ' Sets errorPanelWidth to 0 and starts Timer1. The tab caption becomes "X".
        ShowErrors = True
        errorPanelWidth = 0
        Timer1.Start()
        TabControl2.TabPages.Item(0).Text = "X"
        TabControl2.BringToFront()
    End Sub
End Class
