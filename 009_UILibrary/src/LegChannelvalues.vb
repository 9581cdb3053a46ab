' Holds one set of member data in a serializable object: three dimensions, area, values about two
' axes, two material strengths, a length, a section name, a steel-quality string, a welded flag
' and two free text fields. Every property only stores and returns its backing field, so nothing
' is validated or derived here. If b, d or t change, Area, Iy, Iz and the other section values do
' not follow; the caller must set them consistently. CopyTo is the one method, and it transfers
' the property values into another instance.
Imports System

<Serializable()> _
Public Class LegChannelvalues
    Private _b As Double
    Private _d As Double
    Private _t As Double
    Private _Area As Double
    Private _Iy As Double
    Private _Iz As Double
    Private _Iradiusy As Double
    Private _Iradiusz As Double
    Private _Wply As Double
    Private _Wplz As Double
    Private _fy As Double
    Private _fu As Double
    ''' <summary>
    ''' A new instance starts with L at 250.0 and not zero. Code that reads L without setting it
    ''' gets this value.
    ''' </summary>
    Private _L As Double = 250.0
    ''' <summary>
    ''' The section name and steel quality also start with non-empty defaults. Every numeric section
    ''' value starts at zero and does not match this name until a caller fills it in.
    ''' </summary>
    Private _SectionName As String = "L100X10"
    Private _SteelQuality As String = "S235"
    Private _Welded As Boolean
    ''' <summary>
    ''' TextGR and TextEN are public fields, not properties, and CopyTo does not transfer them.
    ''' After a copy, the target keeps its own text.
    ''' </summary>
    Public TextGR As String
    Public TextEN As String
#Region " Properties "
    Public Property Welded() As Boolean
        Get
            Welded = _Welded
        End Get
        Set(ByVal Value As Boolean)
            _Welded = Value
        End Set
    End Property
    Public Property b() As Double
        Get
            b = _b
        End Get
        Set(ByVal Value As Double)
            _b = Value
        End Set
    End Property
    Public Property L() As Double
        Get
            L = _L
        End Get
        Set(ByVal Value As Double)
            _L = Value
        End Set
    End Property
    Public Property d() As Double
        Get
            d = _d
        End Get
        Set(ByVal Value As Double)
            _d = Value
        End Set
    End Property
    Public Property t() As Double
        Get
            t = _t
        End Get
        Set(ByVal Value As Double)
            _t = Value
        End Set
    End Property
    Public Property Area() As Double
        Get
            Area = _Area
        End Get
        Set(ByVal Value As Double)
            _Area = Value
        End Set
    End Property
    Public Property Iy() As Double
        Get
            Iy = _Iy
        End Get
        Set(ByVal Value As Double)
            _Iy = Value
        End Set
    End Property
    Public Property Iz() As Double
        Get
            Iz = _Iz
        End Get
        Set(ByVal Value As Double)
            _Iz = Value
        End Set
    End Property
    Public Property Iradiusy() As Double
        Get
            Iradiusy = _Iradiusy
        End Get
        Set(ByVal Value As Double)
            _Iradiusy = Value
        End Set
    End Property
    Public Property Iradiusz() As Double
        Get
            Iradiusz = _Iradiusz
        End Get
        Set(ByVal Value As Double)
            _Iradiusz = Value
        End Set
    End Property
    Public Property Wply() As Double
        Get
            Wply = _Wply
        End Get
        Set(ByVal Value As Double)
            _Wply = Value
        End Set
    End Property
    Public Property Wplz() As Double
        Get
            Wplz = _Wplz
        End Get
        Set(ByVal Value As Double)
            _Wplz = Value
        End Set
    End Property
    Public Property SectionName() As String
        Get
            SectionName = _SectionName
        End Get
        Set(ByVal Value As String)
            _SectionName = Value
        End Set
    End Property
    Public Property SteelQuality() As String
        Get
            SteelQuality = _SteelQuality
        End Get
        Set(ByVal Value As String)
            _SteelQuality = Value
        End Set
    End Property
    Public Property fy() As Double
        Get
            fy = _fy
        End Get
        Set(ByVal Value As Double)
            _fy = Value
        End Set
    End Property
    Public Property fu() As Double
        Get
            fu = _fu
        End Get
        Set(ByVal Value As Double)
            _fu = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Overwrites all sixteen property values of v with this instance's values. If v is Nothing,
    ''' the first member access inside the With block throws NullReferenceException. Passing this
    ''' same instance reassigns each value to itself, which changes nothing.
    ''' </summary>
    Public Sub CopyTo(ByVal v As LegChannelvalues)

        With v

            .b = Me.b
            .d = Me.d
            .t = Me.t
            .Area = Me.Area
            .Iy = Me.Iy
            .Iz = Me.Iz
            .Iradiusy = Me.Iradiusy
            .Iradiusz = Me.Iradiusz
            .Wply = Me.Wply
            .Wplz = Me.Wplz
            .fy = Me.fy
            .fu = Me.fu
            .L = Me.L
            ' Strings are assigned by reference, but .NET strings are immutable. A later change on
            ' either object replaces its own reference and does not affect the other object.
            .SectionName = Me.SectionName
            .SteelQuality = Me.SteelQuality
            .Welded = Me.Welded
        End With
    End Sub

End Class
