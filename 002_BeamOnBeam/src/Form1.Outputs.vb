' Displays the stored results of a beam-on-beam connection check for the load case picked in the
' grid. ShowOutputs reads Connection.Outputs and Connection.LoadCases and uses
' SelectedLoadCaseRow, a 1-based row number, to pick the same entry from each. It first scans
' every output for a failing combination, then fills pairs of text boxes with each check's
' strength and capacity. Capacity boxes turn red when their value exceeds 1.
Option Strict Off
Option Explicit On
Imports UILibrary
Imports System.Math
Imports System.text
Partial Public Class Form1
	Inherits System.windows.forms.Form

    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowOutputs fills these boxes in strength/capacity pairs whose numbers do not follow the
    ''' pairing: TextBox8 holds the secondary shear strength and TextBox6 its capacity.
    ''' </summary>
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox


    Private Sub ShowOutputs()


        ' With no outputs, nothing on the form is touched, so the previous values stay on screen.
        If Connection.Outputs Is Nothing Then Exit Sub
        LoadCasesGrid1.SelectRow(SelectedLoadCaseRow)

        ' Every load case is checked, not only the selected one; the scan stops at the first
        ' output with ComboFails set.
        Dim comboFails As Boolean = False
        For Each outPut As EvlaVo.BeamOnBeamOutputs In Connection.Outputs

            If outPut.ComboFails Then
                comboFails = True
                Exit For
            End If
        Next
        FailureLabel.Visible = Not comboFails

        Dim outPutSet As EvlaVo.BeamOnBeamOutputs
        Try
            ' SelectedLoadCaseRow is 1-based, so row 1 maps to index 0. A bad index or a failed
            ' cast exits quietly after FailureLabel is updated but before any text box changes.
            outPutSet = DirectCast(Connection.Outputs(SelectedLoadCaseRow - 1), EvlaVo.BeamOnBeamOutputs)
        Catch
            Exit Sub
        End Try

        ' The same index is used on LoadCases, so outputs and load cases must be kept in the same
        ' order.
        SelectedLoadCaseLabel.Text = DirectCast(Connection.LoadCases(SelectedLoadCaseRow - 1), LoadCaseV).ID

        With outPutSet


            ' Option Strict Off lets the rounded Double be assigned to Text directly. Three
            ' decimals are kept: 0.12345 shows as 0.123.
            TextBox1.Text = Round(.ShearStrengthMain, 3)
            TextBox2.Text = Round(.ShearMainCapacity, 3)

            TextBox3.Text = Round(.BearingStrengthMain, 3)
            TextBox4.Text = Round(.BearingMainCapacity, 3)

            TextBox8.Text = Round(.ShearStrengthSec, 3)
            TextBox6.Text = Round(.ShearSecCapacity, 3)

            TextBox5.Text = Round(.BearingStrengthSec, 3)
            TextBox11.Text = Round(.BearingSecCapacity, 3)

            ' Only the moment strength is scaled before rounding: 12345.6789 / 1000 = 12.3456789,
            ' which shows as 12.346.
            TextBox9.Text = Round(.MomentStrengthAngle / 1000, 3)
            TextBox12.Text = Round(.MomentAngleCapacity, 3)

            TextBox7.Text = Round(.ShearStrengthAngle, 3)
            TextBox10.Text = Round(.ShearAngleCapacity, 3)

            TextBox14.Text = Round(.DivulsionStrengthSecBeam, 3)
            TextBox13.Text = Round(.DivulsionSecBeamCapacity, 3)

            TextBox17.Text = Round(.DivulsionStrengthSecLegChannel, 3)
            TextBox18.Text = Round(.DivulsionSecLegChannelCapacity, 3)

            TextBox15.Text = Round(.DivulsionStrengthMainLegChannel, 3)
            TextBox16.Text = Round(.DivulsionMainLegChannelCapacity, 3)
            ' The test uses the unrounded value, so 1.0004 turns red even though it shows as 1.
            ' Exactly 1 stays black.
            If .ShearMainCapacity > 1 Then TextBox2.ForeColor = Color.Red Else TextBox2.ForeColor = Color.Black
            If .BearingMainCapacity > 1 Then TextBox4.ForeColor = Color.Red Else TextBox4.ForeColor = Color.Black
            If .ShearSecCapacity > 1 Then TextBox6.ForeColor = Color.Red Else TextBox6.ForeColor = Color.Black
            If .BearingSecCapacity > 1 Then TextBox11.ForeColor = Color.Red Else TextBox11.ForeColor = Color.Black
            If .MomentAngleCapacity > 1 Then TextBox12.ForeColor = Color.Red Else TextBox12.ForeColor = Color.Black
            If .ShearAngleCapacity > 1 Then TextBox10.ForeColor = Color.Red Else TextBox10.ForeColor = Color.Black
            If .DivulsionSecBeamCapacity > 1 Then TextBox13.ForeColor = Color.Red Else TextBox13.ForeColor = Color.Black
            If .DivulsionSecLegChannelCapacity > 1 Then TextBox18.ForeColor = Color.Red Else TextBox18.ForeColor = Color.Black
            If .DivulsionMainLegChannelCapacity > 1 Then TextBox16.ForeColor = Color.Red Else TextBox16.ForeColor = Color.Black

        End With


    End Sub


End Class
