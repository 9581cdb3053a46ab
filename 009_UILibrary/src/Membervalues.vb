''' <summary>
''' Holds the dimensions, section values, material values and names of one steel cross-section, with
''' four shape flags of which at most one can be true, because each flag setter clears the other
''' three when it is set to True. Av combines those values into an area figure, and the formula it
''' uses depends on the shape flag and on Welded. CopyTo copies every property onto another
''' instance, and the Serializable attribute lets instances be serialized as a whole.
''' </summary>
<Serializable()>
Public Class Membervalues


    ''' <summary>
    ''' These numeric backing fields start at 0 and nothing in this class derives one from another,
    ''' so Area, the I, W and radius values must be set by the caller to match h, b, tw and tf.
    ''' </summary>
    Private _h As Double
    Private _b As Double
    Private _tw As Double
    Private _tf As Double
    Private _r As Double
    Private _r_weld As Double
    Private _Area As Double
    Private _Iz As Double
    Private _Iy As Double
    Private _Iradiusz As Double
    Private _Iradiusy As Double
    Private _Wplz As Double
    Private _Wply As Double
    Private _Welz As Double
    Private _Wely As Double
    Private _d As Double
    Private _t As Double
    Private _c As Double


    ''' <summary>
    ''' A new instance starts with fy 235, fu 360, Welded False, SectionName "ILS100" and
    ''' SteelQuality "S235" until a caller overwrites them.
    ''' </summary>
    Private _fy As Double = 235
    Private _fu As Double = 360

    Private _Welded As Boolean = False
    Private _SectionName As String = "ILS100"
    Private _SteelQuality As String = "S235"

    ''' <summary>
    ''' These public fields have no default, so they are Nothing until assigned, and CopyTo does not
    ''' carry them over.
    ''' </summary>
    Public TextGR, TextEN As String

    ''' <summary>
    ''' The result depends on which shape flag is set. If no flag is set, no Return runs, so the
    ''' function yields the Double default of 0 in both branches.
    ''' </summary>
    Public Function Av() As Double
        If Welded = True Then
            ' For example, h = 100 and tw = 5 give 500.
            If isI Or isH Then
                Return h * tw
            End If
            ' With h = 100 and tw = 5 this gives 1000, because h * tw is counted twice.
            If isO Then
                Return 2 * h * tw
            End If
            ' This formula is the same in both branches, so Welded has no effect for this shape.
            ' For example, Area = 1000 gives about 636.6.
            If isO2 Then
                Return 2 * Area / Math.PI
            End If
        Else 'Welded
            If isI Or isH Then
                ' This takes away both full b * tf flange areas and adds back a (tw + 2r) wide
                ' strip of one flange. For example, Area 1000, b 50, tf 8, tw 5 and r 7 give 1000
                ' - 800 + 152 = 352.
                Return Area - 2 * b * tf + (tw + 2 * r) * tf
            End If
            If isO Then
                ' Area is split in the ratio h to b. For example, Area 1200, h 200 and b 100 give
                ' 800. The divisor is 0 only if h + b is 0.
                Return Area * h / (h + b)
            End If
            If isO2 Then
                Return 2 * Area / Math.PI
            End If
        End If 'Welded
    End Function

    Private _isI As Boolean
    ''' <summary>
    ''' Setting this flag to True clears the other three. Setting it to False clears nothing else,
    ''' so all four flags can end up False, and Av then returns 0.
    ''' </summary>
    Public Property isI() As Boolean
        Get
            Return _isI
        End Get
        Set(ByVal Value As Boolean)
            _isI = Value
            If _isI Then
                _isH = False
                _isO = False
                _isO2 = False
            End If
        End Set
    End Property
    Private _isH As Boolean
    Public Property isH() As Boolean
        Get
            Return _isH
        End Get
        Set(ByVal Value As Boolean)
            _isH = Value
            If _isH Then
                _isI = False
                _isO = False
                _isO2 = False
            End If
        End Set
    End Property

    Private _isO As Boolean
    Public Property isO() As Boolean
        Get
            Return _isO
        End Get
        Set(ByVal Value As Boolean)
            _isO = Value
            If _isO Then
                _isH = False
                _isI = False
                _isO2 = False
            End If
        End Set
    End Property

    Private _isO2 As Boolean
    Public Property isO2() As Boolean
        Get
            Return _isO2
        End Get
        Set(ByVal Value As Boolean)
            _isO2 = Value

            If _isO2 Then
                _isH = False
                _isO = False
                _isI = False
            End If
        End Set
    End Property

    Public Property fy() As Double
        Get
            Return _fy
        End Get
        Set(ByVal Value As Double)
            _fy = Value
        End Set
    End Property
    Public Property fu() As Double
        Get
            Return _fu
        End Get
        Set(ByVal Value As Double)
            _fu = Value
        End Set
    End Property
    Public Property h() As Double
        Get
            Return _h
        End Get
        Set(ByVal Value As Double)
            _h = Value
        End Set
    End Property
    Public Property b() As Double
        Get
            Return _b
        End Get
        Set(ByVal Value As Double)
            _b = Value
        End Set
    End Property
    Public Property tw() As Double
        Get
            Return _tw
        End Get
        Set(ByVal Value As Double)
            _tw = Value
        End Set
    End Property
    Public Property tf() As Double
        Get
            Return _tf
        End Get
        Set(ByVal Value As Double)
            _tf = Value
        End Set
    End Property
    Public Property r() As Double
        Get
            Return _r
        End Get
        Set(ByVal Value As Double)
            _r = Value
        End Set
    End Property
    Public Property r_weld() As Double
        Get
            Return _r_weld
        End Get
        Set(ByVal Value As Double)
            _r_weld = Value
        End Set
    End Property
    Public Property Area() As Double
        Get
            Return _Area
        End Get
        Set(ByVal Value As Double)
            _Area = Value
        End Set
    End Property
    Public Property Iz() As Double
        Get
            Return _Iz
        End Get
        Set(ByVal Value As Double)
            _Iz = Value
        End Set
    End Property
    Public Property Iy() As Double
        Get
            Return _Iy
        End Get
        Set(ByVal Value As Double)
            _Iy = Value
        End Set
    End Property
    Public Property Iradiusz() As Double
        Get
            Return _Iradiusz
        End Get
        Set(ByVal Value As Double)
            _Iradiusz = Value
        End Set
    End Property
    Public Property Iradiusy() As Double
        Get
            Return _Iradiusy
        End Get
        Set(ByVal Value As Double)
            _Iradiusy = Value
        End Set
    End Property
    Public Property Wplz() As Double
        Get
            Return _Wplz
        End Get
        Set(ByVal Value As Double)
            _Wplz = Value
        End Set
    End Property
    Public Property Welz() As Double
        Get
            Return _Welz
        End Get
        Set(ByVal Value As Double)
            _Welz = Value
        End Set
    End Property
    Public Property Wply() As Double
        Get
            Return _Wply
        End Get
        Set(ByVal Value As Double)
            _Wply = Value
        End Set
    End Property
    Public Property Wely() As Double
        Get
            Return _Wely
        End Get
        Set(ByVal Value As Double)
            _Wely = Value
        End Set
    End Property
    Public Property d() As Double
        Get
            Return _d
        End Get
        Set(ByVal Value As Double)
            _d = Value
        End Set
    End Property
    Public Property t() As Double
        Get
            Return _t
        End Get
        Set(ByVal Value As Double)
            _t = Value
        End Set
    End Property
    Public Property c() As Double
        Get
            Return _c
        End Get
        Set(ByVal Value As Double)
            _c = Value
        End Set
    End Property
    Public Property Welded() As Boolean
        Get
            Return _Welded
        End Get
        Set(ByVal Value As Boolean)
            _Welded = Value
        End Set
    End Property
    Public Property SectionName() As String
        Get
            Return _SectionName
        End Get
        Set(ByVal Value As String)
            _SectionName = Value
        End Set
    End Property
    Public Property SteelQuality() As String
        Get
            Return _SteelQuality
        End Get
        Set(ByVal Value As String)
            _SteelQuality = Value
        End Set
    End Property


    ''' <summary>
    ''' This copies every property except TextGR and TextEN onto v, overwriting what v held. The
    ''' flags go through v's setters, so their side effects apply on the target.
    ''' </summary>
    Public Sub CopyTo(ByVal v As Membervalues)
        With v
            ' Each True assignment clears the other flags, and the source can have at most one
            ' true flag, so the later False assignments never undo it. v therefore ends with the
            ' same single flag as the source, or with none.
            .isH = Me.isH
            .isI = Me.isI
            .isO = Me.isO
            .isO2 = Me.isO2
            .Area = Me.Area
            .b = Me.b
            .d = Me.d
            .fu = Me.fu
            .fy = Me.fy
            .h = Me.h
            .Iradiusy = Me.Iradiusy
            .Iradiusz = Me.Iradiusz
            .Iy = Me.Iy
            .Iz = Me.Iz
            .r = Me.r
            .c = Me.c
            .r_weld = Me.r_weld
            .SectionName = Me.SectionName
            .SteelQuality = Me.SteelQuality
            .t = Me.t
            .tf = Me.tf
            .tw = Me.tw
            .Welded = Me.Welded
            .Wply = Me.Wply
            .Wplz = Me.Wplz
            .Wely = Me.Wely
            .Welz = Me.Welz
        End With
    End Sub
End Class
