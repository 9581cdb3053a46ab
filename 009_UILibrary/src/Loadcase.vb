' Defines five serializable load-case records. Each one pairs a string ID with a fixed group of
' Double values, and the groups differ only in how many values they hold and what they are called.
' Each class has a single constructor that requires every value, so none can be created empty. The
' properties only store and return their fields and perform no checks. Each constructor takes its
' values in N, V, M order even where it assigns them in another order. Positional callers must
' follow the parameter list, not the assignment sequence.
Imports System

''' <summary>
''' Holds one axial, one shear and one moment value under an ID.
''' </summary>
<Serializable()> Public Class LoadCaseMNV
    Private _ID As String
    Private _Ned As Double
    Private _Ved As Double
    Private _Med As Double

    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Ned() As Double
        Get
            Ned = _Ned
        End Get
        Set(ByVal Value As Double)
            _Ned = Value
        End Set
    End Property
    Public Property Ved() As Double
        Get
            Ved = _Ved
        End Get
        Set(ByVal Value As Double)
            _Ved = Value
        End Set
    End Property
    Public Property Med() As Double
        Get
            Med = _Med
        End Get
        Set(ByVal Value As Double)
            _Med = Value
        End Set
    End Property

    ''' <summary>
    ''' The arguments arrive as N, V, M and are assigned to _Ned, _Med and _Ved in that order. For
    ''' example, New("LC1", 10, 5, 20) gives Ned=10, Ved=5 and Med=20. The assignment order has no
    ''' effect on the result.
    ''' </summary>
    Public Sub New(ByVal ID As String, ByVal N As Double, ByVal V As Double, ByVal M As Double)
        _ID = ID
        _Ned = N
        _Med = M
        _Ved = V
    End Sub

End Class
''' <summary>
''' Holds one axial value plus separate y and z shear and moment values.
''' </summary>
<Serializable()> Public Class LoadCase_biaxial
    Private _ID As String
    Private _Ned As Double
    Private _Vedy As Double
    Private _Vedz As Double
    Private _Medy As Double
    Private _Medz As Double

    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Ned() As Double
        Get
            Ned = _Ned
        End Get
        Set(ByVal Value As Double)
            _Ned = Value
        End Set
    End Property
    Public Property Vedy() As Double
        Get
            Vedy = _Vedy
        End Get
        Set(ByVal Value As Double)
            _Vedy = Value
        End Set
    End Property
    Public Property Vedz() As Double
        Get
            Vedz = _Vedz
        End Get
        Set(ByVal Value As Double)
            _Vedz = Value
        End Set
    End Property
    Public Property Medy() As Double
        Get
            Medy = _Medy
        End Get
        Set(ByVal Value As Double)
            _Medy = Value
        End Set
    End Property
    Public Property Medz() As Double
        Get
            Medz = _Medz
        End Get
        Set(ByVal Value As Double)
            _Medz = Value
        End Set
    End Property

    ''' <summary>
    ''' The parameter order is N, Vy, Vz, My, Mz. New("A", 1, 2, 3, 4, 5) yields Vedy=2, Vedz=3,
    ''' Medy=4 and Medz=5. Swapping the shear and moment pairs when calling would silently exchange
    ''' y and z data.
    ''' </summary>
    Public Sub New(ByVal ID As String, ByVal N As Double, ByVal Vy As Double, ByVal Vz As Double, ByVal My As Double, ByVal Mz As Double)
        _ID = ID
        _Ned = N
        _Medy = My
        _Medz = Mz
        _Vedy = Vy
        _Vedz = Vz
    End Sub
End Class
''' <summary>
''' Holds only a shear value under an ID.
''' </summary>
<Serializable()> Public Class LoadCaseV
    Private _ID As String
    Private _Ved As Double
    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Ved() As Double
        Get
            Ved = _Ved
        End Get
        Set(ByVal Value As Double)
            _Ved = Value
        End Set
    End Property


    Public Sub New(ByVal ID As String, ByVal V As Double)
        _ID = ID
        _Ved = V
    End Sub

End Class
''' <summary>
''' Holds two axial values, Ned1 and Ned2, under one ID. They are independent fields, and neither is
''' derived from the other.
''' </summary>
<Serializable()> Public Class LoadCaseN
    Private _ID As String
    Private _Ned1 As Double
    Private _Ned2 As Double
    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Ned1() As Double
        Get
            Ned1 = _Ned1
        End Get
        Set(ByVal Value As Double)
            _Ned1 = Value
        End Set
    End Property
    Public Property Ned2() As Double
        Get
            Ned2 = _Ned2
        End Get
        Set(ByVal Value As Double)
            _Ned2 = Value
        End Set
    End Property
    Public Sub New(ByVal ID As String, ByVal N1 As Double, ByVal N2 As Double)
        _ID = ID
        _Ned1 = N1
        _Ned2 = N2
    End Sub
End Class
''' <summary>
''' Holds nine values in three groups, with suffixes c, bl and br, each group having one N, one V
''' and one M.
''' </summary>
<Serializable()> Public Class LoadCase_10
    Private _ID As String
    Private _Nedc As Double
    Private _Vedc As Double
    Private _Medc As Double
    Private _Nedbl As Double
    Private _Vedbl As Double
    Private _Medbl As Double
    Private _Nedbr As Double
    Private _Vedbr As Double
    Private _Medbr As Double
    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Nedc() As Double
        Get
            Nedc = _Nedc
        End Get
        Set(ByVal Value As Double)
            _Nedc = Value
        End Set
    End Property
    Public Property Vedc() As Double
        Get
            Vedc = _Vedc
        End Get
        Set(ByVal Value As Double)
            _Vedc = Value
        End Set
    End Property
    Public Property Medc() As Double
        Get
            Medc = _Medc
        End Get
        Set(ByVal Value As Double)
            _Medc = Value
        End Set
    End Property
    Public Property Nedbl() As Double
        Get
            Nedbl = _Nedbl
        End Get
        Set(ByVal Value As Double)
            _Nedbl = Value
        End Set
    End Property
    Public Property Vedbl() As Double
        Get
            Vedbl = _Vedbl
        End Get
        Set(ByVal Value As Double)
            _Vedbl = Value
        End Set
    End Property
    Public Property Medbl() As Double
        Get
            Medbl = _Medbl
        End Get
        Set(ByVal Value As Double)
            _Medbl = Value
        End Set
    End Property
    Public Property Nedbr() As Double
        Get
            Nedbr = _Nedbr
        End Get
        Set(ByVal Value As Double)
            _Nedbr = Value
        End Set
    End Property
    Public Property Vedbr() As Double
        Get
            Vedbr = _Vedbr
        End Get
        Set(ByVal Value As Double)
            _Vedbr = Value
        End Set
    End Property
    Public Property Medbr() As Double
        Get
            Medbr = _Medbr
        End Get
        Set(ByVal Value As Double)
            _Medbr = Value
        End Set
    End Property

    ''' <summary>
    ''' The ten parameters are the ID followed by three N, V, M triples, in the order c, bl, br. For
    ''' example, New("X", 1, 2, 3, 4, 5, 6, 7, 8, 9) sets Nedc=1, Vedc=2, Medc=3, Nedbl=4, Vedbl=5,
    ''' Medbl=6, Nedbr=7, Vedbr=8 and Medbr=9.
    ''' </summary>
    Public Sub New(ByVal ID As String, ByVal Nc As Double, ByVal Vc As Double, ByVal Mc As Double, ByVal Nbl As Double, ByVal Vbl As Double, ByVal Mbl As Double, ByVal Nbr As Double, ByVal Vbr As Double, ByVal Mbr As Double)
        _ID = ID
        _Nedc = Nc
        _Medc = Mc
        _Vedc = Vc
        _Nedbl = Nbl
        _Medbl = Mbl
        _Vedbl = Vbl
        _Nedbr = Nbr
        _Medbr = Mbr
        _Vedbr = Vbr
    End Sub

End Class
