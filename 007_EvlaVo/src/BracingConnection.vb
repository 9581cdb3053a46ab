' Checks a bracing connection, bolted or welded, for each LoadCaseN. Calculate divides Data's
' strengths by 1000. Per load case it checks brace tension on gross and net area, bolt shear and
' bearing through a reworked plate object, the connection welds chosen by Type1/Type1b, Type2 or
' Type3, and the gusset weld, then sets the ductility flags and ComboFails. It multiplies the
' strengths back at the end, and Outputs is rebuilt with one BracingOutputs per load case, in
' order.
Imports System
Imports UILibrary

<Serializable()> _
Public Class BracingConnection
    ''' <summary>
    ''' Shared by every load case; its strengths hold the divided values during Calculate.
    ''' </summary>
    Public Data As New BracingData
    Public LoadCases As New ArrayList
    Public Outputs As ArrayList

    Private _ProjectName As String = "Project 1"
    Public Property ProjectName() As String
        Get
            ProjectName = _ProjectName
        End Get
        Set(ByVal Value As String)
            _ProjectName = Value
        End Set
    End Property
    Private _ConnectionName As String = "Connection 1"
    Public Property ConnectionName() As String
        Get
            ConnectionName = _ConnectionName
        End Get
        Set(ByVal Value As String)
            _ConnectionName = Value
        End Set
    End Property

    ''' <summary>
    ''' Each ...Capacity is |force / strength|, failing above 1.0. An exception inside the loop
    ''' skips the final multiplication and leaves Data's strengths divided.
    ''' </summary>
    Public Sub Calculate()
        With Me.Data
            Me.Outputs = New ArrayList

            'From Kip, inches, to Rest of world
            .Beam.fy /= 1000.0
            .Beam.fu /= 1000.0

            .Bolts.fyb /= 1000.0
            .Bolts.fub /= 1000.0

            .Column.fy /= 1000.0
            .Column.fu /= 1000.0

            .Plate.fy /= 1000.0
            .Plate.fu /= 1000.0

            .Brace.fy /= 1000.0
            .Brace.fu /= 1000.0

            Dim Av, VhsRestrained, s As Double
            Dim VedRestrained As Double

            Dim lc As LoadCaseN
            Dim Vb As Double
            Dim reversedPlate As PlateBoltsValues

            Dim p2, p3 As Double
            Dim p1 As Double
            Dim p4, gussetWeldStress As Double
            Dim Shcdn, Shcdv, Bbd1, Bbd2, BearingBrace, BearingPlate, CombineMWelding As Double
            Dim out As BracingOutputs
            Dim Ag, An, Nn As Double
            Dim CLR As Double

            For Each lc In Me.LoadCases
                out = New BracingOutputs

                ' Recomputed for every load case because the weld branches below overwrite p2 and
                ' p3 with stresses; a single column or row gives 1e10.
                If .Plate.Columns > 1 Then
                    p2 = ((.Plate.width - .Plate.e1 - .Plate.e1tonos) / (.Plate.Columns - 1))
                Else
                    p2 = 10.0 ^ 10
                End If

                If .Plate.Rows > 1 Then
                    p3 = ((.Plate.height - .Plate.e2 - .Plate.e2tonos) / (.Plate.Rows - 1))
                Else
                    p3 = 10.0 ^ 10
                End If

                ' Larger magnitude of the two end forces; e.g. Ned1=-120, Ned2=80 gives 120.
                Nn = System.Math.Max(System.Math.Abs(lc.Ned1), System.Math.Abs(lc.Ned2))
                ' The first set shape flag, in the order L, L2, U, U2, RHS, CHS, picks the areas;
                ' with none set, Ag and An keep the previous load case's values, or zero on the
                ' first.
                If .Brace.L Then
                    ' E.g. an 80x80x8 angle: 80·8 + 72·8 = 1216 mm²; the net area adds the other
                    ' leg's b·t to GetAnet's result.
                    Ag = .Brace.b * .Brace.t + (.Brace.d - .Brace.t) * .Brace.t 'Angle:Ggross
                    An = GeneralMethods.GetAnet(.Plate.Rows, .Plate.Columns, p2, p3, Math.Min(.Plate.e1, .Plate.e1tonos), Math.Min(.Plate.e2, .Plate.e2tonos), .Plate.height, .Brace.t, .Bolts.d0)

                    An = An + .Brace.b * .Brace.t
                ElseIf .Brace.L2 Then
                    Ag = 2 * (.Brace.b * .Brace.t + (.Brace.d - .Brace.t) * .Brace.t) 'Angle:Ggross
                    An = GeneralMethods.GetAnet(.Plate.Rows, .Plate.Columns, p2, p3, Math.Min(.Plate.e1, .Plate.e1tonos), Math.Min(.Plate.e2, .Plate.e2tonos), .Plate.height, .Brace.t, .Bolts.d0)

                    An = An + .Brace.b * .Brace.t
                    An = An * 2
                ElseIf .Brace.U Then
                    Ag = (.Brace.d - 2 * .Brace.tf) * .Brace.tw + 2 * (.Brace.b * .Brace.tf) 'Channel:Ggross
                    An = GeneralMethods.GetAnet(.Plate.Rows, .Plate.Columns, p2, p3, Math.Min(.Plate.e1, .Plate.e1tonos), Math.Min(.Plate.e2, .Plate.e2tonos), .Plate.height, .Brace.tw, .Bolts.d0)
                    An = An + 2 * .Brace.b * .Brace.tf
                ElseIf .Brace.U2 Then
                    Ag = 2 * ((.Brace.d - 2 * .Brace.tf) * .Brace.tw + 2 * (.Brace.b * .Brace.tf)) 'Channel:Ggross
                    An = GeneralMethods.GetAnet(.Plate.Rows, .Plate.Columns, p2, p3, Math.Min(.Plate.e1, .Plate.e1tonos), Math.Min(.Plate.e2, .Plate.e2tonos), .Plate.height, .Brace.tw, .Bolts.d0)
                    An = An + 2 * .Brace.b * .Brace.tf
                    An = An * 2
                ElseIf .Brace.RHS Then
                    Ag = 2 * (.Brace.d - 2 * .Brace.tf) * .Brace.tw + 2 * (.Brace.b * .Brace.tf) 'RHS:Ggross
                    An = 2 * GeneralMethods.GetAnet(.Plate.Rows, .Plate.Columns, p2, p3, Math.Min(.Plate.e1, .Plate.e1tonos), Math.Min(.Plate.e2, .Plate.e2tonos), .Plate.height, .Brace.tw, .Bolts.d0)
                    An = An + 2 * .Brace.b * .Brace.tf
                ElseIf .Brace.CHS Then
                    ' E.g. d=100, t=5: π/4·(10000-8100) ≈ 1492 mm²; two rows with d0=13 remove
                    ' 2·2·5·13=260, leaving about 1232 mm².
                    Ag = (Math.PI / 4) * (.Brace.d ^ 2 - (.Brace.d - 2 * .Brace.t) ^ 2) 'CHS:Ggross
                    An = Ag - 2 * .Plate.Rows * .Brace.t * .Bolts.d0
                End If

                ' Net rupture Bbd2 is set against gross yield Bbd1: the smaller governs, and
                ' yielding first counts as ductile. E.g. Ag=1216 with fy=0.275 gives 334 kN, and
                ' An=1000 with fu=0.43 gives 0.9·1000·0.43/1.25 ≈ 310 kN, so not ductile. Welded
                ' connections are flagged ductile regardless.
                Bbd2 = 0.9 * An * .Brace.fu / .gamaM2

                Bbd1 = Ag * .Brace.fy / .gamaM0

                If .WeldedConnection Then
                    out.DuctileTensionFailure = True
                Else
                    out.DuctileTensionFailure = Bbd1 < Bbd2
                End If
                out.BraceTensionStrength = System.Math.Min(Bbd2, Bbd1)
                out.BraceTensionCapacity = Math.Abs(Nn / out.BraceTensionStrength)

                '-------------------------------------------------------------------

                If .DuctilityDesign Then
                    Nn = Nn * .acd
                    VhsRestrained = VhsRestrained * .acd
                    VedRestrained = VedRestrained * .acd
                End If

                ' A new object per load case receives .Plate's data so ReverseDims acts on it;
                ' .Plate is still read below for Rows, Columns, width and thickness.
                reversedPlate = New PlateBoltsValues
                ' Both bearing checks use reversedPlate, which has ReverseDims applied, not .Plate
                ' directly.
                .Plate.CopyTo(reversedPlate)
                reversedPlate.ReverseDims()
                ' CLR is passed as both thicknesses to the brace bearing check, and it sets the
                ' weld length CLR + 2·t in Type1, Type1b and Type2.
                If .Brace.L Or .Brace.L2 Then
                    CLR = .Brace.d
                ElseIf .Brace.U Or .Brace.U2 Then
                    CLR = .Brace.d
                ElseIf .Brace.RHS Then
                    CLR = .Brace.h
                ElseIf .Brace.CHS Then
                    CLR = .Brace.t
                End If

                ' Brace bearing takes +Nn and plate bearing takes -Nn; for L2, U2, RHS and CHS
                ' only brace bearing and per-bolt shear are doubled, not plate bearing.
                BearingBrace = GeneralMethods.BearingStrengthBoltGroup(reversedPlate, .Bolts, Nn, .gamaM2, CLR, CLR, .Brace.fu, .Brace.fu)
                Shcdv = GeneralMethods.BoltShearStrength(.Bolts, .gamaM2)
                If .Brace.L2 Or .Brace.U2 Or .Brace.RHS Or .Brace.CHS Then
                    BearingBrace = BearingBrace * 2.0
                    Shcdv = Shcdv * 2.0
                End If

                BearingPlate = GeneralMethods.BearingStrengthBoltGroup(reversedPlate, .Bolts, -Nn, .gamaM2, .Plate.thickness, .Plate.thickness, .Plate.fu, .Plate.fu)

                'Bolts Strength - Minimum bearing on brace and on plate
                Shcdn = Math.Min(BearingBrace, BearingPlate)

                ' Bolt count times Shcdv, e.g. 2x2 bolts at 90 kN give 360 kN. Bearing uses the
                ' smaller of brace and plate, and bolts count as ductile when that bearing is
                ' below this shear.
                out.BoltsShearStrength = ((.Plate.Rows * .Plate.Columns) * (Shcdv))
                out.BoltsShearCapacity = Math.Abs(Nn / out.BoltsShearStrength)

                out.BearingStrength = Shcdn
                out.BearingCapacity = Math.Abs(Nn / Shcdn)

                If .WeldedConnection Then
                    out.DuctileBoltsFailure = True
                Else
                    out.DuctileBoltsFailure = Shcdn < ((.Plate.Rows * .Plate.Columns) * (Shcdv))
                End If

                'Weld plate to beam
                '-------------------------------------------------------------------------------
                If .Type1 Or .Type1b Then
                    'Plate remote weld

                    'Column Weld
                    s = CLR + 2 * .t
                    ' Column weld length comes from s and the brace angle in degrees; Angle must
                    ' lie strictly between 0 and 90 for sin, cos and tan to stay finite and
                    ' nonzero. E.g. CLR=80, t=10, Angle=45, s2=200: s=100,
                    ' Av=70.71+(200-70.71)=200 mm, so Nn=300 kN with a=5 gives 300·0.707/(5·200) ≈
                    ' 0.212 kN/mm². The beam weld then takes Nn·cos over a2·s2.
                    Av = s * Math.Cos(.Angle * Math.PI / 180.0) + Math.Tan(.Angle * Math.PI / 180.0) * (.s2 - s / (2.0 * Math.Sin(.Angle * Math.PI / 180.0)))

                    'calculate shear
                    CombineMWelding = Nn * Math.Sin(.Angle * Math.PI / 180.0) / (.a * Av)

                    'welding capacity
                    GeneralMethods.CheckFillet(Math.Min(.Column.fy, .Plate.fy), Math.Min(.Column.fu, .Plate.fu), 0.0, 0.0, CombineMWelding, .gamaM2, out.EqualStressWeldStrength_1_col, out.EqualStressWeldCapacity_1_col, out.NormalStressWeldStrength_1_col, out.NormalStressWeldCapacity_1_col)

                    'Beam Weld
                    'calculate shear
                    CombineMWelding = Nn * Math.Cos(.Angle * Math.PI / 180.0) / (.a2 * .s2)

                    'welding capacity
                    GeneralMethods.CheckFillet(Math.Min(.Beam.fy, .Plate.fy), Math.Min(.Beam.fu, .Plate.fu), 0.0, 0.0, CombineMWelding, .gamaM2, out.EqualStressWeldStrength_1_beam, out.EqualStressWeldCapacity_1_beam, out.NormalStressWeldStrength_1_beam, out.NormalStressWeldCapacity_1_beam)

                ' Type2 works with the complementary angle and reads lc.Ned1 and lc.Ned2 directly,
                ' so acd does not apply. Their difference gives the shear term, and their sum
                ' times √2/2 gives the equal components p1 and p2.
                ElseIf .Type2 Then
                    'Plate Vertical Weld
                    Av = CLR + 2 * .t

                    s = 2 * Av * Math.Cos((90.0 - .Angle) * Math.PI / 180.0) + Math.Tan((90 - .Angle) * Math.PI / 180.0) * (.s2 - Av / (2 * Math.Sin((90 - .Angle) * Math.PI / 180.0)))

                    'calculate shear
                    CombineMWelding = (-lc.Ned1 + lc.Ned2) * Math.Cos((90 - .Angle) * Math.PI / 180.0) / (.a * s)

                    'calculate shear
                    p1 = (lc.Ned1 + lc.Ned2) / (.a * s) * Math.Sqrt(2) / 2
                    p2 = p1

                    'welding capacity
                    GeneralMethods.CheckFillet(Math.Min(.Beam.fy, .Plate.fy), Math.Min(.Beam.fu, .Plate.fu), p2, p1, CombineMWelding, .gamaM2, out.EqualStressWeldStrength_2, out.EqualStressWeldCapacity_2, out.NormalStressWeldStrength_2, out.NormalStressWeldCapacity_2)

                ' p1 is zero, and Nn over a·(s1 - t), times √2/2, gives the equal p2 and p3; e.g.
                ' Nn=300, a=5, s1=210, t=10 gives 0.212 kN/mm². With no Type flag set, no
                ' connection weld is checked.
                ElseIf .Type3 Then
                    p1 = 0
                    p2 = Nn / (.a * (.s1 - .t)) * Math.Sqrt(2) / 2
                    p3 = p2
                    'welding capacity
                    GeneralMethods.CheckFillet(Math.Min(.Brace.fy, .Plate.fy), Math.Min(.Brace.fu, .Plate.fu), p3, p2, p1, .gamaM2, out.EqualStressWeldStrength_3, out.EqualStressWeldCapacity_3, out.NormalStressWeldStrength_3, out.NormalStressWeldCapacity_3)
                End If

                ' For L2 and U2 the gusset weld sees half of Nn; other shapes take all of it.
                If .Brace.L2 Or .Brace.U2 Then
                    Vb = Nn / 2
                Else
                    Vb = Nn
                End If

                ''' Weld in gusset
                '-----------------------------------------------------------------------
                If (.Type1 Or .Type1b) Then
                    ' Every type uses the same stress, half of Vb times sinθ over
                    ' aMember·Plate.width, checked with Column fy and Brace fu. E.g. Vb=300,
                    ' Angle=30, aMember=5, width=150 gives 75/750=0.1 kN/mm².
                    gussetWeldStress = ((Vb / 2 * Math.Sin(.Angle * Math.PI / 180.0)) / (.aMember * .Plate.width))
                    GeneralMethods.CheckFillet(Math.Min(.Column.fy, .Plate.fy), Math.Min(.Brace.fu, .Plate.fu), 0.0, 0.0, gussetWeldStress, .gamaM2, out.WeldStrength_nobolts, out.WeldCapacity_nobolts, p4, p4)
                ElseIf .Type2 Then
                    gussetWeldStress = ((Vb / 2 * Math.Sin(.Angle * Math.PI / 180.0)) / (.aMember * .Plate.width))
                    GeneralMethods.CheckFillet(Math.Min(.Column.fy, .Plate.fy), Math.Min(.Brace.fu, .Plate.fu), 0.0, 0.0, gussetWeldStress, .gamaM2, out.WeldStrength_nobolts, out.WeldCapacity_nobolts, p4, p4)
                ElseIf .Type3 Then
                    gussetWeldStress = ((Vb / 2 * Math.Sin(.Angle * Math.PI / 180.0)) / (.aMember * .Plate.width))
                    GeneralMethods.CheckFillet(Math.Min(.Column.fy, .Plate.fy), Math.Min(.Brace.fu, .Plate.fu), 0.0, 0.0, gussetWeldStress, .gamaM2, out.WeldStrength_nobolts, out.WeldCapacity_nobolts, p4, p4)
                End If

                ' These flags apply only under DuctilityDesign; a non-ductile mode then fails the
                ' case even when every ratio is at or below 1.0.
                Dim NonDuctileBoltsFailure, NonDuctileTensionFailure As Boolean
                NonDuctileBoltsFailure = Me.Data.DuctilityDesign And (Not out.DuctileBoltsFailure)
                NonDuctileTensionFailure = Me.Data.DuctilityDesign And (Not out.DuctileTensionFailure)
                ' Bolt ratios are ignored for welded connections, and beam weld ratios count only
                ' when a2 > 0. Or evaluates every term, including weld fields that no branch set
                ' this time.
                If (Not .WeldedConnection And out.BearingCapacity > 1.0) _
                    Or (Not .WeldedConnection And out.BoltsShearCapacity > 1.0) _
                    Or out.BraceTensionCapacity > 1.0 _
                    Or (out.EqualStressWeldCapacity_1_beam > 1.0 And .a2 > 0) _
                    Or out.EqualStressWeldCapacity_1_col > 1.0 _
                    Or out.EqualStressWeldCapacity_2 > 1.0 _
                    Or out.EqualStressWeldCapacity_3 > 1.0 _
                    Or (out.NormalStressWeldCapacity_1_beam > 1.0 And .a2 > 0) _
                    Or out.NormalStressWeldCapacity_1_col > 1.0 _
                    Or out.NormalStressWeldCapacity_2 > 1.0 _
                    Or out.NormalStressWeldCapacity_3 > 1.0 _
                    Or NonDuctileBoltsFailure _
                    Or NonDuctileTensionFailure _
                    Or out.WeldCapacity_nobolts > 1.0 _
                    Then
                    out.ComboFails = True
                End If

                Me.Outputs.Add(out)

            Next


            'To Kip, Inches
            .Beam.fy *= 1000.0
            .Beam.fu *= 1000.0
            .Bolts.fyb *= 1000.0
            .Bolts.fub *= 1000.0

            .Column.fy *= 1000.0
            .Column.fu *= 1000.0
            .Plate.fy *= 1000.0
            .Plate.fu *= 1000.0

            .Brace.fy *= 1000.0
            .Brace.fu *= 1000.0

        End With

    End Sub
End Class
