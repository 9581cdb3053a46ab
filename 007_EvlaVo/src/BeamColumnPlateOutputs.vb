Imports System
Imports UILibrary

''' <summary>
''' Every field is Double or Boolean, so instances serialize with no other types involved.
''' </summary>
<Serializable()> _
Public Class BeamColumnPlateOutputs
    ''' <summary>
    ''' Fields come in Strength/Capacity pairs, and each Double stays 0 until a caller sets it.
    ''' </summary>
    Public BoltsShearStrength As Double
    Public BoltsShearCapacity As Double
    Public BearingStrength As Double
    Public BearingCapacity As Double
    Public WeldShearStrength As Double
    Public WeldShearCapacity As Double
    Public WeldDirectStrength As Double
    Public WeldDirectCapacity As Double
    Public DivulsionPlateStrength As Double
    Public DivulsionPlateCapacity As Double
    Public DivulsionBeamStrength As Double
    Public DivulsionBeamCapacity As Double
    Public TuboColumnAxialStrength As Double
    Public TuboColumnAxialCapacity As Double
    ''' <summary>
    ''' Starts False, and nothing in this class changes it.
    ''' </summary>
    Public ComboFails As Boolean = False
End Class
