''' <summary>
''' Holds one grid row: a mechanism label, its row number and a strength value. The grid binds to
''' the properties row, mech and force. The force getter returns the stored value rounded to three
''' decimals, so 12.34567 shows as 12.346, while the full value stays stored.
''' </summary>
Public Class Mechanism
    Private _Row As Integer
    Private _mech As String
    Private _force As Double

    Public Sub New(ByVal mech As String, ByVal row As Integer, ByVal force As Double)
        Me._Row = row
        Me._mech = mech
        Me._force = force
    End Sub

    Public Property row() As Integer
        Get
            Return Me._Row
        End Get
        Set(ByVal Value As Integer)
            Me._Row = Value
        End Set
    End Property

    Public Property mech() As String
        Get
            Return Me._mech
        End Get
        Set(ByVal Value As String)
            Me._mech = Value
        End Set
    End Property

    Public Property force() As Double
        Get
            Return Math.Round(Me._force, 3)
        End Get
        Set(ByVal Value As Double)
            Me._force = Value
        End Set
    End Property
End Class
