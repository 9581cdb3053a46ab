''' <summary>
''' Collects the results of a bracing connection check as public fields, mostly strength and
''' capacity pairs for bolt shear, bearing, brace tension and several weld cases, plus failure
''' flags, so that one serializable object can carry them.
''' </summary>
<Serializable()> _
Public Class BracingOutputs

    'Bracing
    Public BoltsShearStrength As Double
    Public BoltsShearCapacity As Double
    Public BearingStrength As Double
    Public BearingCapacity As Double
    Public DuctileTensionFailure As Boolean
    Public DuctileBoltsFailure As Boolean
    Public BraceTensionStrength As Double
    Public BraceTensionCapacity As Double
    ''' <summary>
    ''' Weld results come in equal-stress and normal-stress strength/capacity pairs, repeated for
    ''' the suffixes _1_col, _1_beam, _2 and _3.
    ''' </summary>
    Public EqualStressWeldStrength_1_col As Double
    Public EqualStressWeldCapacity_1_col As Double
    Public NormalStressWeldStrength_1_col As Double
    Public NormalStressWeldCapacity_1_col As Double
    Public EqualStressWeldStrength_1_beam As Double
    Public EqualStressWeldCapacity_1_beam As Double
    Public NormalStressWeldStrength_1_beam As Double
    Public NormalStressWeldCapacity_1_beam As Double
    Public EqualStressWeldStrength_2 As Double
    Public EqualStressWeldCapacity_2 As Double
    Public NormalStressWeldStrength_2 As Double
    Public NormalStressWeldCapacity_2 As Double
    Public EqualStressWeldStrength_3 As Double
    Public EqualStressWeldCapacity_3 As Double
    Public NormalStressWeldStrength_3 As Double
    Public NormalStressWeldCapacity_3 As Double
    'gusset
    Public WeldStrength_nobolts As Double
    Public WeldCapacity_nobolts As Double
    ''' <summary>
    ''' This is set to False explicitly, while the other fields rely on the defaults of 0 and False.
    ''' </summary>
    Public ComboFails As Boolean = False
End Class
