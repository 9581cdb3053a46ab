''' <summary>
''' Holds the results of a column base plate check as public fields with no logic of its own. Most
''' checks appear as a pair: a Strength or Resistance value next to a Capacity value, for bending
''' about y and z, welds, anchorage, concrete compression, cone, splitting, pryout, edge, bearing,
''' bolt tension and stiffeners. Welds_Strength stands alone beside five weld capacities. Boolean
''' fields mark neglected bending axes and failed anchorage length, bolt interaction or combination;
''' all start False. Sj and the two rotations hold stiffness and rotation results.
''' </summary>
<Serializable()> _
Public Class ColumnBasePlateOutputs

    Public MomentyCapacity As Double


    Public MomentyStrength As Double

    Public MomentzCapacity As Double


    Public MomentzStrength As Double

    Public NeglectBendingAroundY As Boolean = False
    Public NeglectBendingAroundZ As Boolean = False


    Public WebWeldStrength As Double

    Public WebWeldCapacity As Double


    Public FlangeWeldStrength As Double

    Public FlangeWeldCapacity As Double


    Public Lbt As Double
    Public FailAnchorageLength As Boolean


    Public ConcreteInCompressionStressResistance As Double

    Public ConcreteInCompressionStressCapacity As Double


    Public ConeCapacity As Double

    Public ConeStrength As Double
    Public SplittingCapacity As Double

    Public SplittingStrength As Double

    Public PryoutCapacity As Double

    Public PryoutStrength As Double

    Public EdgeStrengthVyy As Double

    Public EdgeCapacityVyy As Double

    Public EdgeStrengthVzz As Double

    Public EdgeCapacityVzz As Double

    Public CircPlateAnchorageCapacity As Double


    Public CircPlateAnchorageStrength As Double

    Public SquarePlateAnchorageCapacity As Double

    Public SquarePlateAnchorageStrength As Double

    Public FailBoltInteraction As Boolean
    Public BoltInteractionCapacity As Double


    Public BearingStrength As Double


    Public BearingCapacity As Double

    Public BearingStrength_yy As Double


    Public Bearing_yyCapacity As Double

    Public BoltTensionStrength As Double


    Public BoltTensionCapacity As Double


    Public StiffeneryyMomentStrength As Double

    Public StiffeneryyMomentCapacity As Double


    Public StiffenerzzMomentStrength As Double

    Public StiffenerzzMomentCapacity As Double


    Public Welds_Strength As Double

    Public WeldsBetweenPlateAndStiffenersy_Capacity As Double


    Public WeldsBetweenPlateAndStiffenersz_Capacity As Double


    Public WeldsBetweenPlateAndColumn_Capacity As Double


    Public WeldsBetweenStiffeneryyAndColumnCapacity As Double


    Public WeldsBetweenStiffenerzzAndColumnCapacity As Double

    Public Sj As Double

    Public Rotation_yy As Double
    Public Rotation_zz As Double
    Public ComboFails As Boolean = False

End Class
