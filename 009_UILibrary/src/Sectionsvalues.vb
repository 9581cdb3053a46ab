' Holds one set of section values: nine Double values, a section name and a steel grade string, a
' Welded flag and six more Boolean flags, each reached through a property that only reads or
' writes its backing field. No property validates, converts or derives anything, so whatever a
' caller stores is returned unchanged. CopyTo is the only behaviour. It transfers every
' property-backed value onto another instance, which lets callers duplicate or restore a set of
' values.
Option Strict Off
Option Explicit On
Imports FileLoaders.Libs.Sections

''' <summary>
''' Serializable makes the private fields, not the properties, part of the serialized form, so
''' renaming or retyping a field changes what saved data contains.
''' </summary>
<Serializable()> Public Class Sectionsvalues
    Private _b As Double
    Private _d As Double
    Private _t As Double
    Private _tw As Double
    Private _tf As Double
    Private _h As Double
    Private _r As Double
    Private _fy As Double
    Private _fu As Double
    ''' <summary>
    ''' A new instance reports this name and grade until a caller sets them, so nothing starts
    ''' empty.
    ''' </summary>
    Private _SectionName As String = "L100X10"
    Private _SteelQuality As String = "S235"

    Private _Welded As Boolean
    Private _L As Boolean
    Private _2L As Boolean
    ''' <summary>
    ''' Only _U starts True, so a fresh instance has exactly one of the six section flags set. No
    ''' setter clears the others, so after assignments several flags can be True at once.
    ''' </summary>
    Private _U As Boolean = True
    Private _2U As Boolean
    Private _CHS As Boolean
    Private _RHS As Boolean

    ''' <summary>
    ''' These two public fields have no properties and CopyTo never copies them, so a copy target
    ''' keeps its own text.
    ''' </summary>
    Public TextGR, TextEN As String

    Public Property Welded() As Boolean
        Get
            Welded = _Welded
        End Get
        Set(ByVal Value As Boolean)
            _Welded = Value
        End Set
    End Property


    Public Property r() As Double
        Get
            r = _r
        End Get
        Set(ByVal Value As Double)
            _r = Value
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

    Public Property tw() As Double
        Get
            tw = _tw
        End Get
        Set(ByVal Value As Double)
            _tw = Value
        End Set
    End Property
    Public Property tf() As Double
        Get
            tf = _tf
        End Get
        Set(ByVal Value As Double)
            _tf = Value
        End Set
    End Property
    Public Property h() As Double
        Get
            h = _h
        End Get
        Set(ByVal Value As Double)
            _h = Value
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

    Public Property L() As Boolean
        Get
            L = _L
        End Get
        Set(ByVal Value As Boolean)
            _L = Value
        End Set
    End Property
    ''' <summary>
    ''' The property is named L2 because a Visual Basic identifier cannot begin with a digit; only
    ''' the backing field is spelled _2L.
    ''' </summary>
    Public Property L2() As Boolean
        Get
            L2 = _2L
        End Get
        Set(ByVal Value As Boolean)
            _2L = Value
        End Set
    End Property

    Public Property U() As Boolean
        Get
            U = _U
        End Get
        Set(ByVal Value As Boolean)
            _U = Value
        End Set
    End Property
    Public Property U2() As Boolean
        Get
            U2 = _2U
        End Get
        Set(ByVal Value As Boolean)
            _2U = Value
        End Set
    End Property
    Public Property CHS() As Boolean
        Get
            CHS = _CHS
        End Get
        Set(ByVal Value As Boolean)
            _CHS = Value
        End Set
    End Property
    Public Property RHS() As Boolean
        Get
            RHS = _RHS
        End Get
        Set(ByVal Value As Boolean)
            _RHS = Value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the values of v with this instance's values; v must not be Nothing, or the first
    ''' member access inside With throws NullReferenceException.
    ''' </summary>
    Public Sub CopyTo(ByVal v As Sectionsvalues)
        With v
            .b = b
            .d = d
            .t = t
            .r = r
            .tw = tw
            .tf = tf
            .h = h
            .fy = fy
            .fu = fu
            .SectionName = SectionName
            .SteelQuality = SteelQuality
            .Welded = Welded
            ' Writes the flags straight into v's private fields, which the language allows within
            ' the same class. This gives the same result as the setters, because they only store
            ' the value.
            ._L = _L
            ._2L = _2L
            ._U = _U
            ._2U = _2U
            ._CHS = _CHS
            ._RHS = _RHS
        End With
    End Sub

End Class
