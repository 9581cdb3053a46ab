' Stores one bolt's number and coordinates and, when constructed, decides whether it is in tension
' from its position relative to the line y = A*x + B and the sign of Mz.
Imports System.Drawing.PointF
Imports System.Math
<System.Serializable()> _
Public Class Bolt
    Public x As Double
    Public y As Double
    Public UnderTension As Boolean
    Public FlangeLeft As Boolean = False
    Public FlangeRight As Boolean = False
    Public Web As Boolean = False

    Public FtRd As Double
    Public number As Integer

    Public Sub New(ByVal _number As Integer, _
                  ByVal _x As Double, _
                  ByVal _y As Double, _
                  ByVal A As Double, _
                  ByVal B As Double, _
                  ByVal Mz As Double)
        Me.number = _number
        Me.x = _x
        Me.y = _y
        ' With negative Mz the tension side is above the line, otherwise below; a bolt exactly on
        ' the line is never in tension. Example: A=0.5, B=1, x=2 puts the line at 2, so y=3 is in
        ' tension only when Mz<0.
        If Mz < 0 Then
            If y > A * x + B Then
                UnderTension = True
            Else
                UnderTension = False
            End If
        Else
            If y < A * x + B Then
                UnderTension = True
            Else
                UnderTension = False
            End If
        End If


    End Sub


End Class
