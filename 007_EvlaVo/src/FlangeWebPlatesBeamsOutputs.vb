''' <summary>
''' Holds the results for one load case: each check has a strength and a Capacity ratio of load to
''' strength, where a value above 1 exceeds that strength.
''' </summary>
<Serializable()> Public Class FlangeWebPlatesBeamsOutputs


    Public MomentDesignStrength As Double
    Public MomentDesignCapacity As Double
    Public ShearDesignStrength As Double
    Public ShearDesignCapacity As Double
    Public FlangeBoltsShearStrength As Double
    Public FlangeBoltsShearCapacity As Double
    Public FlangeBearingStrength As Double
    Public FlangeBearingCapacity As Double
    Public FlangePlateAxialStrength As Double
    Public FlangePlateAxialCapacity As Double
    Public WebPlateAxialStrength As Double
    Public WebPlateAxialCapacity As Double
    Public WebBoltsShearStrength As Double
    Public WebBoltsShearCapacity As Double
    Public WebBearingStrength As Double
    Public WebBearingCapacity As Double
    Public FlangeWeldStrength As Double
    Public FlangeWeldCapacity As Double
    Public WebWeldStrength As Double
    Public WebWeldCapacity As Double
    ''' <summary>
    ''' Set by Calculate when any Capacity exceeds 1.
    ''' </summary>
    Public ComboFails As Boolean = False

End Class
