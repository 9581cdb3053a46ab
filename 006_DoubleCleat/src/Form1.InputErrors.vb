' Checks the connection input and draws bolt outlines for the DXF export. GetInputErrors works out
' bolt pitches for the beam and column plates and passes them to the shared EvlaVo checks. It tags
' each message with a beam or column suffix in the chosen language and fills InputErrors1. It then
' calls ShowInputErrors or HideInputErrors, which flip ShowErrors, set errorPanelWidth and start
' Timer1. Bolt4 and the Transform helpers build geometry, and SetGroupBoxesPosition lays out the
' controls inside SplitContainer1.
Imports DXF
Imports LicenseValidator
Imports LicenseValidator.Validation


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Add aixial load GRIDs"
#End Region

#Region "Input Errors"

#End Region



#Region "Timer"
#End Region

#Region "Show Hide Input Errors"
#End Region


#Region "Draw Form"


#End Region


    ''' <summary>
    ''' Draws three rectangles centred on y that run left from x: the washer is t_rodela wide and
    ''' d_bolt+17 high, the nut is t_nut wide and d_bolt+8 high, and the shank is 25 long and d_bolt
    ''' high. For d_bolt=16 the heights are 33, 24 and 16, and each part starts where the previous
    ''' one ends.
    ''' </summary>
    Private Sub Bolt4(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim Data As New DXFData
        Data.Clear()
        Data.color = 74
        Data.point.x = x
        Data.point.y = y - (d_bolt + 17) / 2
        Data.point1.x = x - t_rodela
        Data.point1.y = y + (d_bolt + 17) / 2
        vDXF.AddRectangle(Data)

        ' Data is reused, so it is cleared before each rectangle so that no field carries over
        ' from the last one.
        Data.Clear()
        Data.color = 74
        Data.point.x = x - t_rodela
        Data.point.y = y - (d_bolt + 8) / 2
        Data.point1.x = x - t_rodela - t_nut
        Data.point1.y = y + (d_bolt + 8) / 2
        vDXF.AddRectangle(Data)

        Data.Clear()
        Data.color = 74
        Data.point.x = x - t_rodela - t_nut
        Data.point.y = y - d_bolt / 2
        Data.point1.x = x - t_rodela - t_nut - 25
        Data.point1.y = y + d_bolt / 2
        vDXF.AddRectangle(Data)

    End Sub

    ''' <summary>
    ''' Together with Transform_y this turns a point 90 degrees counterclockwise about (xc,yc). With
    ''' centre (0,0), the point (1,0) becomes (0,1). xp is not used here.
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        'Μετατόπιση σε σχέση με το (xc,yc)
        'στροφή σε σχέση με το (xc,yc)
        Return -(yp - yc) + xc
    End Function

    ''' <summary>
    ''' Gives the y half of the same rotation, yc + (xp - xc). yp is not used here.
    ''' </summary>
    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        'Μετατόπιση σε σχέση με το (xc,yc)
        'στροφή σε σχέση με το (xc,yc)
        Return xp - xc + yc
    End Function
    Private Sub GetInputErrors()


        Dim AllErrors1, AllErrors2 As ArrayList
        Dim BeamErrorSuffix, ColumnErrorSuffix As String

        With Me.Connection.Data

            Dim p1OnBeam, p2OnColumn, p1OnColumn, p2OnBeam As Double

            InputErrors1.Lines = New ArrayList
            InputErrors1.Lines.Clear()

            ' The pitch is the free length between the two edge distances split over the gaps
            ' between columns. With width 200, e1=40, e1tonos=40 and 3 columns it is 120/2 = 60.
            ' With one column a huge value is used, so no pitch limit is hit and the division by
            ' zero is avoided.
            If .BoltsOnBeam.Columns > 1 Then
                p1OnBeam = (.BoltsOnBeam.width - .BoltsOnBeam.e1 - .BoltsOnBeam.e1tonos) / (.BoltsOnBeam.Columns - 1)
            Else
                p1OnBeam = 10000000000.0

            End If

            If .BoltsOnBeam.Rows > 1 Then
                p2OnBeam = (.BoltsOnBeam.height - .BoltsOnBeam.e2 - .BoltsOnBeam.e2tonos) / (.BoltsOnBeam.Rows - 1)

            Else
                p2OnBeam = 10000000000.0
            End If

            If .BoltsOnColumn.Columns > 1 Then
                p1OnColumn = (.BoltsOnColumn.width - .BoltsOnColumn.e1 - .BoltsOnColumn.e1tonos) / (.BoltsOnColumn.Columns - 1)
            Else
                p1OnColumn = 10000000000.0
            End If
            If .BoltsOnColumn.Rows > 1 Then
                p2OnColumn = (.BoltsOnColumn.height - .BoltsOnColumn.e2 - .BoltsOnColumn.e2tonos) / (.BoltsOnColumn.Rows - 1)
            Else
                p2OnColumn = 10000000000.0
            End If


            ' A bolted beam side runs the full plate check. A welded side checks only the weld
            ' throat against the thinner of the angle leg and the beam web.
            If Me.Connection.BoltedConnectionOnBeam Then
                'bolted connection on beam
                AllErrors1 = EvlaVo.GeneralMethods.GetErrors_BoltsOnPlate(.BoltsOnBeam.e1, .BoltsOnBeam.e1tonos, .BoltsOnBeam.e2, _
                                                .BoltsOnBeam.e2tonos, p1OnBeam, p2OnBeam, .Bolts.d, .Bolts.d0, .BoltsOnBeam.thickness, LanguageIsGreek, .BoltsOnBeam.Columns > 1, .BoltsOnBeam.Rows > 1, False)
            Else
                'welded connection on beam
                AllErrors1 = New ArrayList
                AllErrors1.Add(EvlaVo.GeneralMethods.Check_weld(Me.Connection.a, Math.Min(.LegChannel.t, .Beam.tw), LanguageIsGreek))
            End If

            ' The column side is always checked as a bolted plate.
            AllErrors2 = EvlaVo.GeneralMethods.GetErrors_BoltsOnPlate(.BoltsOnColumn.e1, .BoltsOnColumn.e1tonos, .BoltsOnColumn.e2, _
                                                .BoltsOnColumn.e2tonos, p1OnColumn, p2OnColumn, .Bolts.d, .Bolts.d0, .BoltsOnColumn.thickness, LanguageIsGreek, .BoltsOnColumn.Columns > 1, .BoltsOnColumn.Rows > 1, False)


            ' The angle must fit within the beam depth less twice c.
            If .LegChannel.L > (.Beam.h - 2 * .Beam.c) Then
                If (LanguageIsGreek) Then
                    InputErrors1.Lines.Add("Ύψος γωνιακών ελασμάτων > h - 2c δοκού")
                Else
                    InputErrors1.Lines.Add("Angle's height > h - 2c of beam")
                End If
            End If

            If LanguageIsGreek Then
                BeamErrorSuffix = "[επί δοκού]"
            Else
                BeamErrorSuffix = "[on beam]"

            End If

            If LanguageIsGreek Then
                ColumnErrorSuffix = "[επί υποστυλώματος]"
            Else
                ColumnErrorSuffix = "[on column]"

            End If

            ' Bolt messages get the beam suffix. The single weld result is added bare, and only
            ' when Check_weld returned something.
            For Each s As String In AllErrors1

                If Me.Connection.BoltedConnectionOnBeam Then
                    InputErrors1.Lines.Add(s & BeamErrorSuffix)
                Else
                    If s Is Nothing Then

                    Else
                        InputErrors1.Lines.Add(s)

                    End If


                End If
            Next

            For Each s As String In AllErrors2
                InputErrors1.Lines.Add(s & ColumnErrorSuffix)
            Next


        End With

        ' The panel is switched only when its state differs from ShowErrors, so Timer1 is not
        ' restarted when nothing changes.
        If InputErrors1.Lines.Count > 0 Then
            If Me.ShowErrors = False Then
                ShowInputErrors()

            End If
        Else
            If Me.ShowErrors = True Then
                HideInputErrors()

            End If

        End If
        ' Called last, once Lines is complete.
        InputErrors1.LoadValues()
    End Sub

    Private Sub SetGroupBoxesPosition()
        Me.DrawForm.Size = New System.Drawing.Size(SplitContainer1.Panel2.Width - 30, SplitContainer1.Panel2.Height - LoadCasesGrid1.Height - 20)
        Me.DrawForm.Location = New Point(Location.X + Me.SplitContainer1.Panel1.Width + 20, Location.Y + LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + MainMenu1.Height + toolbar1.Height + 39)      'draw

        Dim w_dis As Integer
        ' The spare width is split into three equal gaps around the grid and GroupBox2. For a
        ' width of 900, a grid of 400 and a box of 350, each gap is 50. The gap never falls below
        ' 5, even when the controls overflow.
        w_dis = ((SplitContainer1.Panel2.Width - LoadCasesGrid1.Width - GroupBox2.Width) / 3)
        If w_dis < 5 Then
            w_dis = 5
        End If

        LoadCasesGrid1.Location = New Point(w_dis, Me.GroupBox1.Location.Y)
        GroupBox2.Location = New Point(Me.LoadCasesGrid1.Location.X + Me.LoadCasesGrid1.Width + w_dis, Me.LoadCasesGrid1.Location.Y)
        TabControl2.Location = New Point(Me.Width - SplitContainer1.Panel1.Width - TabControl2.Width, Me.GroupBox2.Location.Y)
        GroupBox4.Height = Me.TabPage1.ClientSize.Height - Me.GroupBox3.Height - 20
    End Sub
    ''' <summary>
    ''' Sets errorPanelWidth to 340 before Timer1 starts, and restores the tab caption in the chosen
    ''' language.
    ''' </summary>
    Private Sub HideInputErrors()
        ShowErrors = False
        Me.errorPanelWidth = 340
        Me.Timer1.Start()
        If LanguageIsGreek Then
            Me.TabControl2.TabPages.Item(0).Text = "Σφάλματα"
        Else
            Me.TabControl2.TabPages.Item(0).Text = "Input errors"
        End If

        Me.TabControl2.BringToFront()
    End Sub
    ''' <summary>
    ''' Sets errorPanelWidth to 0 and shows "X" as the tab caption while errors are listed.
    ''' </summary>
    Private Sub ShowInputErrors()
        ShowErrors = True
        Me.errorPanelWidth = 0
        Me.Timer1.Start()
        Me.TabControl2.TabPages.Item(0).Text = "X"
        Me.TabControl2.BringToFront()
    End Sub
End Class
