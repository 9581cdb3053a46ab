Imports System
Imports UILibrary

''' <summary>
''' Holds only Double and Boolean fields, so it can be serialized on its own.
''' </summary>
<Serializable()> _
Public Class BeamOnBeamOutputs
    ''' <summary>
    ''' Results are paired per check, Strength then Capacity, covering the main beam, the secondary
    ''' beam and the angle.
    ''' </summary>
    Public ShearStrengthMain As Double
    Public ShearMainCapacity As Double
    Public BearingStrengthMain As Double
    Public BearingMainCapacity As Double
    Public ShearStrengthSec As Double
    Public ShearSecCapacity As Double
    Public BearingStrengthSec As Double
    Public BearingSecCapacity As Double
    Public MomentStrengthAngle As Double
    Public MomentAngleCapacity As Double
    Public ShearStrengthAngle As Double
    Public ShearAngleCapacity As Double
    ''' <summary>
    ''' The Divulsion checks are grouped separately, and each Double defaults to 0 until assigned.
    ''' </summary>
    Public DivulsionStrengthSecBeam As Double
    Public DivulsionSecBeamCapacity As Double
    Public DivulsionStrengthSecLegChannel As Double
    Public DivulsionSecLegChannelCapacity As Double
    Public DivulsionStrengthMainLegChannel As Double
    Public DivulsionMainLegChannelCapacity As Double
    ''' <summary>
    ''' Begins False, and no code here sets it.
    ''' </summary>
    Public ComboFails As Boolean = False
End Class
