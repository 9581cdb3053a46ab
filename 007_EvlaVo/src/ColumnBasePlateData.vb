' Holds every input for a column base plate design as one serializable object of public properties
' and fields, grouped into section, geometry, material, anchorage, check options and soil data.
' Most values have defaults, so a new instance already describes a usable case. Nested value
' objects are created with the instance, so those references start non-null. Numeric properties
' without an initializer start at zero until assigned.
Imports UILibrary
<Serializable()> _
Public Class ColumnBasePlateData
    ''' <summary>
    ''' Both plane angles default to 90 degrees.
    ''' </summary>
    Public Property degreesxy As Double = 90.0
    Public Property degreesxz As Double = 90.0


    Public SectionType As Integer

#Region "Column Section"
    Public Property aw As Double = 4
    Public Property afl As Double = 4
    Public Property af As Double = 1000
    Public Property bf As Double = 1000
    Public Property hf As Double = 500
    Public Property ar As Double = 250
    Public Property br As Double = 250
    ''' <summary>
    ''' Created inline, so each instance owns its own bolt and member value objects rather than
    ''' sharing them.
    ''' </summary>
    Public Bolts As New Boltvalues
    Public Column As New Membervalues
#End Region

#Region "Geometry and Dimensions"

    ' Note : the comments for the four variables below refer to
    ' the case where the column section is an IPE/IPN/HEA/B/M.

    Public Property UseOfStiffeners_yy As Boolean = True ' True if stiffeners around flanges are used.
    Public Property UseOfStiffeners_zz As Boolean = True ' True if stiffeners around web are used.
    Public Property LateralUnbraced As Boolean = False
    Public Property hst As Double = 100 'Depth of stiffeners..
    Public Property tst As Double = 20  ' Width of stiffeners.



#End Region

#Region "Material Properties"
    Public Property dbarx As Double = 12
    Public Property dbary As Double = 12
    Public Property barcover As Double = 50
    ''' <summary>
    ''' Steel, concrete and grout grades are kept as grade names such as S235 or C20/25, not as
    ''' numeric strengths.
    ''' </summary>
    Public Property StiffenersSteelQuality As String = "S235"
    Public Property ReinSteelQuality As String = "S400"
    Public Property ConcreteQuality As String = "C20/25"
    Public Property GroutQuality As String = "C20/25"

    ''' <summary>
    ''' Like the section objects, the base plate values are created with the instance.
    ''' </summary>
    Public BasePlate As New BaseplateBoltsvalues

    Public Property tg As Double = 10
    Public Property Lc As Double = 3

    Public Property ast_plate As Double = 4

    Public Property ast_flange As Double = 4


#End Region

#Region "Anchorage Properties"
    ''' <summary>
    ''' Anchorage types are separate Boolean flags; the defaults select linear anchorage alone, and
    ''' nothing in this class stops several being True at once.
    ''' </summary>
    Public Property LinearAnchorage As Boolean = True
    Public Property HookedAnchorage As Boolean = False
    Public Property NutAnchorage As Boolean = False
    Public Property CircPlateAnchorage As Boolean = False
    Public Property SquarePlateAnchorage As Boolean = False

    ''' <summary>
    ''' By default the EKOS anchorage calculation is selected and the EC one is not.
    ''' </summary>
    Public Property CalcAnchorageEKOS As Boolean = True
    Public Property CalcAnchorageEC As Boolean = False

    Public Property CircPlateSteelQuality As String = "S235"
    Public Property SquarePlateSteelQuality As String = "S235"

    ''' <summary>
    ''' These anchorage dimensions have no initializer, so they are zero until set.
    ''' </summary>
    Public Property DNutAnchorage As Double
    Public Property DCircPlateAnchorage As Double
    Public Property tCircPlateAnchorage As Double
    Public Property aSquarePlateAnchorage As Double
    Public Property tSquarePlateAnchorage As Double
#End Region

#Region "Checks"
    Public Property CentralizePlateOnFooting As Boolean = True
    Public Property HighBondSteel As Boolean = True
    Public Property CalcLb As Boolean = True
    ''' <summary>
    ''' Lb has no default and starts at zero, while CalcLb defaults to True.
    ''' </summary>
    Public Property Lb As Double
    ''' <summary>
    ''' In each numbered option group the defaults set exactly one member True: IFAXC0, IGNAT1 and
    ''' ICSP1.
    ''' </summary>
    Public Property IFAXC0 As Boolean = True
    Public Property IFAXC1 As Boolean = False
    Public Property IGNAT0 As Boolean = False
    Public Property IGNAT1 As Boolean = True
    Public Property ICSP0 As Boolean = False
    Public Property ICSP1 As Boolean = True
    Public Property ICSP2 As Boolean = False
    Public Property IGSEN As Boolean = True
    Public Property IPREC As Boolean = False
    Public Property IDGM As Boolean = False
#End Region

    ''' <summary>
    ''' Soil properties have no defaults and read as zero until assigned.
    ''' </summary>
    Public Property SoilDensity As Double
    Public Property AllowableStress As Double
    Public Property SoilShearCapacity As Double
    Public Property FrictionAngle As Double
    Public Property SoilCohesion As Double
    Public Property GeotextileSoilFrictionAngle As Double

    ''' <summary>
    ''' Partial safety factors and the elastic modulus are plain fields rather than properties, and
    ''' they are serialized with the rest of the object.
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1
    Public gama_c As Double = 1.5
    Public Es As Double = 210

End Class
