' Validates the beam-on-beam connection inputs, manages the on-screen error panel, and provides a
' bolt-drawing routine and a point rotation for the drawings. GetInputErrors derives bolt pitches
' for the secondary-beam and main-beam bolt groups and runs the same plate check on each. It tags
' each message with the beam it came from, adds two height limits, and then calls ShowInputErrors
' or HideInputErrors. Those two methods set ShowErrors and errorPanelWidth, start Timer1 and
' relabel the first tab of TabControl2. SetGroupBoxesPosition sizes and places DrawForm,
' LoadCasesGrid1, GroupBox2 and TabControl2 from the current split-panel dimensions.
Imports EvlaVo
Imports Tao.OpenGl
Imports UILibrary
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Adds three rectangles in colour 74 that run toward negative x from x, each centred on y: a
    ''' washer t_rodela wide and d_bolt+17 high, a nut t_nut wide and d_bolt+8 high, then a 25-unit
    ''' shank d_bolt high. With x=100, d_bolt=20, t_rodela=4 and t_nut=16, they span x 96–100
    ''' (height 37), 80–96 (height 28) and 55–80 (height 20). One DXFData is cleared and refilled
    ''' before each AddRectangle.
    ''' </summary>
    Private Sub Bolt4(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim data As New DXFData
        data.Clear()
        data.color = 74
        data.point.X = CSng(x)
        data.point.Y = CSng(y - (d_bolt + 17) / 2)
        data.point1.X = CSng(x - t_rodela)
        data.point1.Y = CSng(y + (d_bolt + 17) / 2)
        vDXF.AddRectangle(data)

        data.Clear()
        data.color = 74
        data.point.X = CSng(x - t_rodela)
        data.point.Y = CSng(y - (d_bolt + 8) / 2)
        data.point1.X = CSng(x - t_rodela - t_nut)
        data.point1.Y = CSng(y + (d_bolt + 8) / 2)
        vDXF.AddRectangle(data)

        data.Clear()
        data.color = 74
        data.point.X = CSng(x - t_rodela - t_nut)
        data.point.Y = CSng(y - d_bolt / 2)
        data.point1.X = CSng(x - t_rodela - t_nut - 25)
        data.point1.Y = CSng(y + d_bolt / 2)
        vDXF.AddRectangle(data)
    End Sub

    ''' <summary>
    ''' Used with Transform_y, rotates (xp, yp) a quarter turn about (xc, yc): x' = xc − (yp − yc)
    ''' and y' = yc + (xp − xc). With centre (0,0), the point (10,0) maps to (0,10).
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Return -(yp - yc) + xc
    End Function

    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double
        Return xp - xc + yc
    End Function

#Region " Input Errors Functions "
    ''' <summary>
    ''' Set to 340 when the panel is hidden and 0 when it is shown, each time just before Timer1
    ''' starts.
    ''' </summary>
    Dim errorPanelWidth As Integer
    ''' <summary>
    ''' True while the error panel is in its shown state; GetInputErrors reads it so that Show or
    ''' Hide runs only when the state actually changes.
    ''' </summary>
    Dim ShowErrors As Boolean
    Private Sub GetInputErrors()
        Dim mydata As BeamOnBeamData = Connection.Data

        ' A fresh list is created on every call, so messages from earlier validations do not
        ' remain.
        InputErrors1.Lines = New ArrayList
        InputErrors1.Lines.Clear()
        Dim p1_Beam, p2_Beam As Double

        ' Pitch is the span between the outer bolts divided by the number of gaps. For example,
        ' width 200, e1 40, e1tonos 40 and 3 columns give (200−80)/2 = 60. A single column has no
        ' pitch, so a very large value is passed along with Columns > 1 = False.
        If mydata.BoltsOnSec.Columns > 1 Then
            p1_Beam = (mydata.BoltsOnSec.width - mydata.BoltsOnSec.e1 - mydata.BoltsOnSec.e1tonos) / (mydata.BoltsOnSec.Columns - 1)
        Else
            p1_Beam = 10000000000.0
        End If

        ' Same derivation for the vertical pitch, using height, e2 and e2tonos over Rows − 1.
        If mydata.BoltsOnSec.Rows > 1 Then
            p2_Beam = (mydata.BoltsOnSec.height - mydata.BoltsOnSec.e2 - mydata.BoltsOnSec.e2tonos) / (mydata.BoltsOnSec.Rows - 1)
        Else
            p2_Beam = 10000000000.0
        End If

        Dim p1_Support, p2_Support As Double

        ' Same pitch rules for the bolt group on the main beam.
        If mydata.BoltsOnMain.Columns > 1 Then
            p1_Support = (mydata.BoltsOnMain.width - mydata.BoltsOnMain.e1 - mydata.BoltsOnMain.e1tonos) / (mydata.BoltsOnMain.Columns - 1)
        Else
            p1_Support = 10000000000.0
        End If

        If mydata.BoltsOnMain.Rows > 1 Then
            p2_Support = (mydata.BoltsOnMain.height - mydata.BoltsOnMain.e2 - mydata.BoltsOnMain.e2tonos) / (mydata.BoltsOnMain.Rows - 1)
        Else
            p2_Support = 10000000000.0
        End If

        ' Both checks use the same bolt d and d0 but each plate's own edge distances, pitches and
        ' thickness.
        Dim Errors_Beam As ArrayList = GeneralMethods.GetErrors_BoltsOnPlate(mydata.BoltsOnSec.e1, mydata.BoltsOnSec.e1tonos, mydata.BoltsOnSec.e2, mydata.BoltsOnSec.e2tonos, p1_Beam, p2_Beam, mydata.Bolts.d, mydata.Bolts.d0, mydata.BoltsOnSec.thickness, LanguageIsGreek, (mydata.BoltsOnSec.Columns > 1), (mydata.BoltsOnSec.Rows > 1), False)
        Dim Errors_Support As ArrayList = GeneralMethods.GetErrors_BoltsOnPlate(mydata.BoltsOnMain.e1, mydata.BoltsOnMain.e1tonos, mydata.BoltsOnMain.e2, mydata.BoltsOnMain.e2tonos, p1_Support, p2_Support, mydata.Bolts.d, mydata.Bolts.d0, mydata.BoltsOnMain.thickness, LanguageIsGreek, (mydata.BoltsOnMain.Columns > 1), (mydata.BoltsOnMain.Rows > 1), False)

        Dim secBeamSuffix, mainBeamSuffix As String

        If LanguageIsGreek Then
            secBeamSuffix = "[επί δευτερ. δοκού]"
        Else
            secBeamSuffix = "[on sec. beam]"
        End If

        If LanguageIsGreek Then
            mainBeamSuffix = "[επί κύριας δοκού]"
        Else
            mainBeamSuffix = "[on main beam]"
        End If


        ' The two checks can return identical texts, so the suffix identifies which beam each
        ' message belongs to.
        For Each err As String In Errors_Beam
            InputErrors1.Lines.Add(err & secBeamSuffix)
        Next

        For Each err As String In Errors_Support
            InputErrors1.Lines.Add(err & mainBeamSuffix)
        Next

        'OTHER LIMITATIONS
        If mydata.SecBeam.h - 2 * mydata.SecBeam.c < mydata.Legchannel.L Then
            ' Applies when the angle length L exceeds the secondary beam's h − 2c. For example,
            ' h=300 and c=20 give 260, so L=270 is reported.
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ύψος γωνιακών > h-2c δευτερ. δοκού")
            Else
                InputErrors1.Lines.Add("Angle's height > h-2c of sec. beam")
            End If
        End If

        ' The secondary beam's height, reduced by Connection.r, c, w and the main flange tf, must
        ' fit within the main beam's h − 2c.
        If mydata.MainBeam.h - 2 * mydata.MainBeam.c < mydata.SecBeam.h - Connection.r - Connection.c - Connection.w - mydata.MainBeam.tf Then
            If LanguageIsGreek Then
                InputErrors1.Lines.Add("Ύψος δευτερ. δοκού > h-2c κύριας δοκού")
            Else
                InputErrors1.Lines.Add("Sec. beam's height > h-2c of main beam")
            End If
        End If

        mydata = Nothing

        ' Shows the panel only if it is hidden and errors exist, and hides it only if it is shown
        ' and the list is empty.
        If InputErrors1.Lines.Count > 0 Then
            If ShowErrors = False Then ShowInputErrors()
        Else
            If ShowErrors Then HideInputErrors()
        End If

        'Display result and disable DesignButton in case of errors
        InputErrors1.LoadValues()
    End Sub
    Private Sub SetGroupBoxesPosition()
        DrawForm.Size = New System.Drawing.Size(SplitContainer1.Panel2.Width - 30, SplitContainer1.Panel2.Height - LoadCasesGrid1.Height - 20)
        ' Built from the form's own Location plus the menu, toolbar and grid offsets, so DrawForm
        ' is positioned in screen coordinates below LoadCasesGrid1.
        DrawForm.Location = New System.Drawing.Point(Me.Location.X + SplitContainer1.Panel1.Width + 20, Me.Location.Y + LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + MainMenu1.Height + toolbar1.Height + 39)

        ' Splits the leftover Panel2 width into three equal gaps around the grid and GroupBox2,
        ' with a minimum of 5. For example, (900 − 400 − 380)/3 = 40.
        Dim Separater As Integer = CInt((SplitContainer1.Panel2.Width - LoadCasesGrid1.Width - GroupBox2.Width) / 3)
        If Separater < 5 Then Separater = 5
        LoadCasesGrid1.Location = New System.Drawing.Point(Separater, GroupBox1.Location.Y)
        GroupBox2.Location = New System.Drawing.Point(LoadCasesGrid1.Location.X + LoadCasesGrid1.Width + Separater, LoadCasesGrid1.Location.Y)

        TabControl2.Location = New System.Drawing.Point(Me.Width - SplitContainer1.Panel1.Width - TabControl2.Width, GroupBox2.Location.Y)
        GroupBox4.Height = TabPage1.ClientSize.Height - GroupBox3.Height - 30
    End Sub
    Private Sub HideInputErrors()
        ShowErrors = False
        errorPanelWidth = 340
        Timer1.Start()
        If LanguageIsGreek Then
            TabControl2.TabPages(0).Text = "Σφάλματα"
        Else
            TabControl2.TabPages(0).Text = "Input errors"
        End If
        TabControl2.BringToFront()
    End Sub
    Private Sub ShowInputErrors()
        ShowErrors = True
        errorPanelWidth = 0
        Timer1.Start()

        ' While errors are shown, the tab caption becomes "X"; HideInputErrors restores the
        ' localized caption.
        TabControl2.TabPages(0).Text = "X"
        TabControl2.BringToFront()
    End Sub
#End Region

End Class
