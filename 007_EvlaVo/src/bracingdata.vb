''' <summary>
''' Holds the input settings for a bracing connection design in one serializable object: nested
''' UILibrary value objects for the bolts, plate, beam, column and brace, two partial factors, and
''' bracing and gusset settings that each start with a default. Every property is a plain get/set
''' over its private field with no checks, so whatever a caller assigns, including zero or negative
''' sizes, is what gets stored. Binary serialization writes the fields, private ones included, so
''' the nested UILibrary objects must be serializable too.
''' </summary>
<Serializable()> _
Public Class BracingData
    ''' <summary>
    ''' Created with the object, so these start non-Nothing and only an explicit assignment of
    ''' Nothing clears them. After binary deserialization their contents come from the stream, not
    ''' from these initializers.
    ''' </summary>
    Public Bolts As New UILibrary.Boltvalues
    Public Plate As New UILibrary.PlateBoltsValues
    Public Beam As New UILibrary.Membervalues
    Public Column As New UILibrary.Membervalues
    Public Brace As New UILibrary.Sectionsvalues
    ''' <summary>
    ''' These are public fields rather than properties. The defaults of 1.25 and 1.0 apply only to
    ''' newly constructed objects, and a deserialized one keeps its saved values.
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
    'bracing design 
    Private _width As Double = 130
    Private _a As Double = 4
    Private _a2 As Double = 4 'brace weld
    Private _WeldedConnection As Boolean = False
    ''' <summary>
    ''' Of the four type flags only _Type1b starts True. No setter here clears the others, so
    ''' keeping a single flag set is up to the caller.
    ''' </summary>
    Private _Type1 As Boolean = False
    Private _Type1b As Boolean = True
    Private _Type2 As Boolean = False
    Private _Type3 As Boolean = False
    'Gusset 
    Private _Angle As Double = 45
    Private _Thickness As Double = 6
    Private _s1 As Double = 100
    Private _s2 As Double = 100
    Private _t As Double = 10
    Private _aMember As Double = 3
    ''' <summary>
    ''' Stored as free text; nothing here checks it against a list of grades.
    ''' </summary>
    Private _PlateSteelQuality As String = "S235"
    Private _acd As Double = 1.2
    Private _DuctilityDesign As Boolean = True
    Public Property width() As Double
        Get
            Return _width
        End Get
        Set(ByVal value As Double)
            _width = value
        End Set
    End Property
    Public Property a() As Double
        Get
            Return _a
        End Get
        Set(ByVal value As Double)
            _a = value
        End Set
    End Property
    Public Property a2() As Double
        Get
            Return _a2
        End Get
        Set(ByVal value As Double)
            _a2 = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this flag does not touch the bolt or weld fields, so both sets of values are kept
    ''' whichever way it is set.
    ''' </summary>
    Public Property WeldedConnection() As Boolean
        Get
            Return _WeldedConnection
        End Get
        Set(ByVal value As Boolean)
            _WeldedConnection = value
        End Set
    End Property
    Public Property Type1() As Boolean
        Get
            Return _Type1
        End Get
        Set(ByVal value As Boolean)
            _Type1 = value
        End Set
    End Property
    Public Property Type1b() As Boolean
        Get
            Return _Type1b
        End Get
        Set(ByVal value As Boolean)
            _Type1b = value
        End Set
    End Property
    Public Property Type2() As Boolean
        Get
            Return _Type2
        End Get
        Set(ByVal value As Boolean)
            _Type2 = value
        End Set
    End Property
    Public Property Type3() As Boolean
        Get
            Return _Type3
        End Get
        Set(ByVal value As Boolean)
            _Type3 = value
        End Set
    End Property
    Public Property Angle() As Double
        Get
            Return _Angle
        End Get
        Set(ByVal value As Double)
            _Angle = value
        End Set
    End Property
    Public Property Thickness() As Double
        Get
            Return _Thickness
        End Get
        Set(ByVal value As Double)
            _Thickness = value
        End Set
    End Property
    Public Property s1() As Double
        Get
            Return _s1
        End Get
        Set(ByVal value As Double)
            _s1 = value
        End Set
    End Property
    Public Property s2() As Double
        Get
            Return _s2
        End Get
        Set(ByVal value As Double)
            _s2 = value
        End Set
    End Property
    Public Property t() As Double
        Get
            Return _t
        End Get
        Set(ByVal value As Double)
            _t = value
        End Set
    End Property
    Public Property aMember() As Double
        Get
            Return _aMember
        End Get
        Set(ByVal value As Double)
            _aMember = value
        End Set
    End Property
    Public Property PlateSteelQuality() As String
        Get
            Return _PlateSteelQuality
        End Get
        Set(ByVal value As String)
            _PlateSteelQuality = value
        End Set
    End Property
    Public Property acd() As Double
        Get
            Return _acd
        End Get
        Set(ByVal value As Double)
            _acd = value
        End Set
    End Property
    Public Property DuctilityDesign() As Boolean
        Get
            Return _DuctilityDesign
        End Get
        Set(ByVal value As Boolean)
            _DuctilityDesign = value
        End Set
    End Property
End Class
