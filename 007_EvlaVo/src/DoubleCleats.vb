' Defines the input data, the per-load-case results and the calculation for a beam-to-column
' connection made with two angle cleats. Calculate scales every fy and fu in its
' BeamColumnDoubleCleatData by 1/1000 in place and prepares both bolt groups. Then, for each
' LoadCaseV in LoadCases, it builds one BeamColumnDoubleCleatOutputs from the shear Ved and
' appends it to Outputs. Each result pairs a strength with a capacity ratio of load over strength,
' and any ratio above 1 marks the case as failing. ConnectionOnFlange and BoltedConnectionOnBeam
' choose the column thickness and the beam-side checks, and the strengths are multiplied back by
' 1000 after the loop.
Imports UILibrary
Imports EvlaVo.GeneralMethods

''' <summary>
''' Represents the user input data for a double cleat connection between beam and column
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class BeamColumnDoubleCleatData
    Public Bolts As Boltvalues
    Public Beam As Membervalues
    Public Column As Membervalues
    Public BoltsOnBeam As PlateBoltsValues
    Public BoltsOnColumn As PlateBoltsValues
    Public LegChannel As LegChannelvalues
    ''' <summary>
    ''' Partial safety factors. In the checks below, gamaM2 divides the terms built on fu (bolts,
    ''' bearing, weld) and gamaM0 divides the terms built on fy (angle moment and shear).
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
    Public Sub New()
        Bolts = New Boltvalues
        Beam = New Membervalues
        Column = New Membervalues
        BoltsOnBeam = New PlateBoltsValues
        BoltsOnColumn = New PlateBoltsValues
        LegChannel = New LegChannelvalues
    End Sub
End Class
''' <summary>
''' Represents the capacities of individual components in a double cleat connection
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class BeamColumnDoubleCleatOutputs
    ''' <summary>
    ''' Each strength is paired with a capacity equal to the absolute load over that strength. A
    ''' check skipped by a branch keeps the Double default of 0, so it can never set ComboFails.
    ''' </summary>
    Public ShearStrengthColumn As Double
    Public ShearColumnCapacity As Double

    Public BearingStrengthColumn As Double
    Public BearingColumnCapacity As Double

    Public ShearStrengthBeam As Double
    Public ShearBeamCapacity As Double

    Public BearingStrengthBeam As Double
    Public BearingBeamCapacity As Double

    Public MomentStrengthAngle As Double
    Public MomentAngleCapacity As Double

    Public ShearStrengthAngle As Double
    Public ShearAngleCapacity As Double

    Public DivulsionStrengthBeam As Double
    Public DivulsionBeamCapacity As Double

    Public DivulsionStrengthBeamLegChannel As Double
    Public DivulsionBeamLegChannelCapacity As Double

    Public DivulsionStrengthColumnLegChannel As Double
    Public DivulsionColumnLegChannelCapacity As Double

    Public WeldStrength As Double
    Public WeldCapacity As Double

    Public ComboFails As Boolean = False

End Class
''' <summary>
''' Represnts a double cleat connection
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class BeamColumnDoubleCleatConnection
    ''' <summary>
    ''' Data is the one shared input object, and Calculate rescales its strengths in place. Every
    ''' item in LoadCases is read as a LoadCaseV by the For Each loop.
    ''' </summary>
    Public Data As BeamColumnDoubleCleatData
    Public LoadCases As ArrayList
    ''' <summary>
    ''' Outputs stays Nothing until the first Calculate, and each call replaces it with a new list.
    ''' </summary>
    Public Outputs As ArrayList
    Private _ProjectName As String = "Project 1"
    Private _ConnectionName As String = "Connection 1"
    ''' <summary>
    ''' When True, column bearing uses the column flange thickness tf; when False, it uses the web
    ''' thickness tw.
    ''' </summary>
    Private _ConnectionOnFlange As Boolean = True
    ''' <summary>
    ''' When True, the beam side is checked as bolts (shear, bearing, web and cleat block shear).
    ''' When False, only the weld check runs there.
    ''' </summary>
    Private _BoltedConnectionOnBeam As Boolean = False
    ''' <summary>
    ''' Weld size a, read through the property a in the weld inertia and stress formulas.
    ''' </summary>
    Private _a As Double = 3
    Private p1b, p2b, p1c, p2c As Double
    Public Sub New()
        Data = New BeamColumnDoubleCleatData
        LoadCases = New ArrayList
    End Sub

#Region "Properties"
    Public Property ProjectName() As String
        Get
            Return _ProjectName
        End Get
        Set(ByVal value As String)
            _ProjectName = value
        End Set
    End Property
    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set(ByVal value As String)
            _ConnectionName = value
        End Set
    End Property
    Public Property ConnectionOnFlange() As Boolean
        Get
            Return _ConnectionOnFlange
        End Get
        Set(ByVal value As Boolean)
            _ConnectionOnFlange = value
        End Set
    End Property
    Public Property BoltedConnectionOnBeam() As Boolean
        Get
            Return _BoltedConnectionOnBeam
        End Get
        Set(ByVal value As Boolean)
            _BoltedConnectionOnBeam = value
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

#End Region
    ''' <summary>
    ''' Function to calculate the capacities of individual components in a double cleat connection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Calculate()
        ' This copies the reference, not the object, so the fy and fu scaling below changes
        ' Me.Data itself. The division and the multiplication back after the loop must stay
        ' paired.
        Dim Data As BeamColumnDoubleCleatData = Me.Data
        Outputs = New ArrayList
        With Data
            'Change the Strength levels from N/mm2 to KN/cm2 because everything else is in KN, m2, cm2 and cm2
            .Beam.fy = .Beam.fy / 1000
            .Beam.fu = .Beam.fu / 1000

            .Bolts.fub = .Bolts.fub / 1000
            .Bolts.fyb = .Bolts.fyb / 1000

            .Column.fy = .Column.fy / 1000
            .Column.fu = .Column.fu / 1000

            .LegChannel.fy = .LegChannel.fy / 1000
            .LegChannel.fu = .LegChannel.fu / 1000

            ' Called once per Calculate, before any load case reads the Ip, xKB or yKB of these
            ' groups.
            .BoltsOnBeam.Calc_CM_and_Ip()
            .BoltsOnColumn.Calc_CM_and_Ip()

            For Each tempCase As LoadCaseV In LoadCases
                Dim Combo As New BeamColumnDoubleCleatOutputs
                Dim LegChannelLength As Double
                Dim LegChannelThickness As Double
                Dim ShearArea As Double
                Dim Ved As Double
                Dim AppliedMomentBeam As Double
                Dim BoltShearArea As Double
                Dim BoltedForce As Double
                ' These locals shadow the class fields of the same names, so pitches computed here
                ' live only for one load case.
                Dim p1b, p2b As Double
                Dim MomBolts, App, ayp, Ve, Ve2, VeCom As Double
                Dim ealpha, I, I2, Md, Stressweldbend, Stressweldshear, StressWeld, yW, fsweld As Double
                Dim ShearAngle, EffectiveArea, SectionModulus, AreaMomentHoleAngle As Double
                Dim Avg, Avn As Double


                ' Ved keeps its sign. Every ratio takes Math.Abs, and the sign only chooses
                ' e2tonos (Ved > 0) or e2 (zero or negative) in the block shear areas.
                Ved = tempCase.Ved
                If .Bolts.UseAs = True Then
                    BoltShearArea = .Bolts.BoltEffectiveArea
                Else
                    BoltShearArea = .Bolts.BoltArea
                End If
                BoltedForce = Ved / (2 * .BoltsOnColumn.Columns * .BoltsOnColumn.Rows)

                'CHECK BOLT IN SHEAR (COLUMN)

                Combo.ShearStrengthColumn = 2 * .BoltsOnColumn.Rows * .BoltsOnColumn.Columns * BoltShearStrength(Data.Bolts, .gamaM2)
                ' The strength counts 2 * Rows * Columns bolts; for example, 2 rows and 3 columns
                ' give 12 single-bolt strengths against the whole Ved.
                Combo.ShearColumnCapacity = Math.Abs(Ved / Combo.ShearStrengthColumn)

                'CHECK BOLT IN BEARING (COLUMN)
                If ConnectionOnFlange Then
                    ' The result is doubled for the two cleats. The argument order is the column
                    ' plies first and the cleat second, for both thickness and fu.
                    Combo.BearingStrengthColumn = 2 * BearingStrengthBoltGroup(Data.BoltsOnColumn, Data.Bolts, Ved, Data.gamaM2, Data.Column.tf, Data.LegChannel.t, Data.Column.fu, Data.LegChannel.fu)
                Else
                    Combo.BearingStrengthColumn = 2 * BearingStrengthBoltGroup(Data.BoltsOnColumn, Data.Bolts, Ved, Data.gamaM2, Data.Column.tw, Data.LegChannel.t, Data.Column.fu, Data.LegChannel.fu)
                End If
                Combo.BearingColumnCapacity = Math.Abs(Ved / Combo.BearingStrengthColumn)

                If .BoltsOnBeam.Columns > 1 Then
                    p1b = (.LegChannel.b - .BoltsOnBeam.e1tonos - .BoltsOnBeam.e1 - .LegChannel.t) / (.BoltsOnBeam.Columns - 1)
                Else
                    p1b = 1E+10
                End If
                ' Pitch between rows along the cleat length, for example (250 - 40 - 40) / (3 - 1)
                ' = 85. With one row, 1E+10 lets the hole loop further down count only the first
                ' hole before passing yKB.
                If .BoltsOnBeam.Rows > 1 Then
                    p2b = (.LegChannel.L - .BoltsOnBeam.e2tonos - .BoltsOnBeam.e2) / (.BoltsOnBeam.Rows - 1)
                Else
                    p2b = 1E+10
                End If

                ' MomBolts is 0, so Ve is 0 and VeCom is just Ved shared evenly: Ved 120 on 2 x 3
                ' bolts gives 20 per bolt. That per-bolt force is compared with twice one bolt's
                ' strength.
                If Me.BoltedConnectionOnBeam = True Then
                    MomBolts = 0
                    App = .BoltsOnBeam.width / 2 - .BoltsOnBeam.e1tonos
                    ayp = .BoltsOnBeam.height / 2 - .BoltsOnBeam.e2
                    Ve = MomBolts * ayp / .BoltsOnBeam.Ip
                    Ve2 = MomBolts * App / .BoltsOnBeam.Ip + Ved / (.BoltsOnBeam.Rows * .BoltsOnBeam.Columns)
                    VeCom = Math.Sqrt(Ve ^ 2 + Ve2 ^ 2)
                    Combo.ShearStrengthBeam = 2 * BoltShearStrength(Data.Bolts, .gamaM2) * (.BoltsOnBeam.Rows * .BoltsOnBeam.Columns)
                    Combo.ShearBeamCapacity = Math.Abs(VeCom / (2 * BoltShearStrength(Data.Bolts, .gamaM2)))
                    ' Here the cleat thickness and fu come first and the beam web second, the
                    ' reverse of the column call.
                    Combo.BearingStrengthBeam = 2 * BearingStrengthBoltGroup(Data.BoltsOnBeam, Data.Bolts, Ved, Data.gamaM2, Data.LegChannel.t, Data.Beam.tw, Data.LegChannel.fu, Data.Beam.fu)
                    Combo.BearingBeamCapacity = Math.Abs(Ved / Combo.BearingStrengthBeam)
                End If

                ' The weld group is a width by height outline. ealpha = (w^2 + h*w) / (2w + h), so
                ' w 80 and h 200 give 22400 / 360 = 62.2, the lever arm used for Md.
                If Me.BoltedConnectionOnBeam = False Then

                    'CHECK WELD (ELEMENT IS USED ONLY IF CONNECTION IS NOT BOLTED CONNECTION ON BEAM)

                    '*** COMMENTS FROM SAMPLE CALCULATION :
                    'Welding throat thickness from appendix C of draft indian 3I code
                    '"Angle of Throat to design Fillet Weld.xls"

                    ealpha = (.BoltsOnBeam.width ^ 2 + .BoltsOnBeam.height * .BoltsOnBeam.width) / _
                            (2 * .BoltsOnBeam.width + .BoltsOnBeam.height)
                    'Moment of inertia of the welds
                    I = (.BoltsOnBeam.height ^ 3) * a / 12 + .BoltsOnBeam.width * a * (.BoltsOnBeam.height ^ 2) / 2
                    ' I2 adds the width runs' own terms and their offset from ealpha to I. The
                    ' stresses below divide by 2 * (I + I2) to share Md between the two cleat
                    ' welds.
                    I2 = ((.BoltsOnBeam.width - ealpha) ^ 2) * (.BoltsOnBeam.height) * a + (1 / 6) * (.BoltsOnBeam.width ^ 3) * a + 2 * .BoltsOnBeam.width * a * ((ealpha - (.BoltsOnBeam.width / 2)) ^ 2)
                    Md = Math.Abs(Ved * ealpha)

                    Stressweldbend = Md * (.BoltsOnBeam.height / 2) / (2 * (I + I2))
                    Stressweldshear = Ved / (2 * (.BoltsOnBeam.width * 2 + .BoltsOnBeam.height) * a) + Md * ealpha / (2 * (I + I2))
                    ' The bending and shear components are combined as a vector sum; for example,
                    ' 3 and 4 give 5.
                    StressWeld = Math.Sqrt(Stressweldbend ^ 2 + Stressweldshear ^ 2)
                    'Yield strength for weld from table 23 of IS 800.this value is applied as per IS 813-1987
                    If Math.Abs(.Beam.fy - 0.235) < 0.0001 Then
                        yW = 0.8
                    ElseIf Math.Abs(.Beam.fy - 0.275) < 0.0001 Then
                        yW = 0.85
                    ElseIf Math.Abs(.Beam.fy - 0.36) < 0.0001 Then
                        yW = 0.9
                    Else
                        yW = 0.9
                    End If
                    ' Beam.fy is already divided by 1000 in the chain above, so an input of 235
                    ' matches 0.235 and gives yW 0.8. Any grade not matched takes 0.9. With a
                    ' smaller fu of 0.36, fsweld = 0.36 / (1.732 * 0.8 * 1.25) = 0.208.
                    fsweld = Math.Min(.Beam.fu, .LegChannel.fu) / (Math.Sqrt(3) * yW * .gamaM2)
                    ' The ratio below uses fsweld, so the factor 100 only changes the reported
                    ' WeldStrength.
                    Combo.WeldStrength = fsweld * 100    'In kN/m
                    Combo.WeldCapacity = Math.Abs(StressWeld / fsweld)
                End If
                'CHECK ANGLE CLEAT IN MOMENT
                ShearAngle = Ved / 2
                ' Each angle carries Ved / 2, levered by xKB for bolts or by ealpha for the weld;
                ' for example, Ved 100 and xKB 5 give 250.
                If Me.BoltedConnectionOnBeam Then
                    AppliedMomentBeam = Math.Abs(.BoltsOnBeam.xKB * Ved / 2)
                Else
                    ealpha = (.BoltsOnBeam.width ^ 2 + .BoltsOnBeam.height * .BoltsOnBeam.width) / (2 * .BoltsOnBeam.width + .BoltsOnBeam.height)
                    AppliedMomentBeam = Math.Abs(ealpha * Ved / 2)
                End If
                ' Both areas cover half the leg, L / 2, so half the rows of holes are deducted: 3
                ' rows count as 1.5 holes. The ratio of the two equals the net over gross of the
                ' full leg.
                LegChannelLength = (.LegChannel.t * .LegChannel.L / 2) - ((.BoltsOnBeam.Rows / 2) * .Bolts.d0 * .LegChannel.t)
                EffectiveArea = ((.LegChannel.t * .LegChannel.L) / 2)
                ' Holes are ignored when 0.9 * net / gross reaches fy*gamaM2 / (fu*gamaM0). For
                ' example, fy 0.235 and fu 0.36 give 0.816, so the net section is used once net /
                ' gross falls below about 0.907: t 10, L 250 and one 13 mm hole give 0.9 * 1120 /
                ' 1250 = 0.806.
                If ((0.9 * LegChannelLength) / EffectiveArea) >= (.LegChannel.fy * .gamaM2) / (.LegChannel.fu * .gamaM0) Then
                    ' t * L^2 / 4 is the plastic modulus of the whole t by L leg, used when holes
                    ' may be ignored.
                    SectionModulus = (.LegChannel.t * .LegChannel.L ^ 2) / 4
                Else
                    AreaMomentHoleAngle = 0
                    Dim temp As Double = .BoltsOnBeam.e2tonos
                    ' This adds d0*t*(L/2 - position) for each hole, from e2tonos upward in steps
                    ' of p2b, until reaching yKB. p2b must be positive, or the loop never ends
                    ' when e2tonos is below yKB. For L 250, t 10, d0 13 and a hole at 60 it adds
                    ' 130 * 65 = 8450, taken off the 156250 of the whole section.
                    Do
                        If temp >= .BoltsOnBeam.yKB Then
                            Exit Do
                        End If
                        AreaMomentHoleAngle += (.Bolts.d0 * .LegChannel.t * ((.LegChannel.L / 2) - temp))
                        temp += p2b
                    Loop
                    SectionModulus = ((.LegChannel.t * .LegChannel.L ^ 2) / 4) - AreaMomentHoleAngle
                End If
                ' The moment strength is the modulus times fy over gamaM0. The capacity compares
                ' the per-angle moment chosen above with it.
                Combo.MomentStrengthAngle = (SectionModulus * .LegChannel.fy) / .gamaM0
                Combo.MomentAngleCapacity = Math.Abs(AppliedMomentBeam / Combo.MomentStrengthAngle)

                'CHECK ANGLE CLEAT IN SHEAR
                LegChannelLength = (.LegChannel.t * .LegChannel.L) - (.BoltsOnBeam.Rows * .Bolts.d0 * .LegChannel.t)
                EffectiveArea = (.LegChannel.t * .LegChannel.L)
                ' This is the same 0.9 net-over-gross test as the moment check, now on the full
                ' leg with all Rows holes. When it holds, the gross area is used.
                If ((0.9 * LegChannelLength) / EffectiveArea) >= (.LegChannel.fy * .gamaM2) / (.LegChannel.fu * .gamaM0) Then
                    ShearArea = EffectiveArea
                Else
                    ShearArea = LegChannelLength
                End If
                ' The shear strength is the area times fy over (sqrt 3 * gamaM0); for example,
                ' 2500 * 0.235 / 1.732 = 339. It is compared with the Ved / 2 on one angle.
                Combo.ShearStrengthAngle = (ShearArea * .LegChannel.fy) / (Math.Sqrt(3) * .gamaM0)
                Combo.ShearAngleCapacity = Math.Abs(ShearAngle / Combo.ShearStrengthAngle)

                'CHECK BLOCK SHEAR FAILURE (Web of Beam)
                If Me.BoltedConnectionOnBeam Then
                    ' The gross and net areas use the web thickness tw. The net height also takes
                    ' half the difference between the beam depth h and the bolt group height.
                    Avg = (.BoltsOnBeam.width - .BoltsOnBeam.e1tonos - ((.BoltsOnBeam.Columns) * .Bolts.d0)) * .Beam.tw
                    If Ved > 0 Then
                        Avn = (.BoltsOnBeam.height - .BoltsOnBeam.e2tonos + (.Beam.h - .BoltsOnBeam.height) / 2 - _
                                (.BoltsOnBeam.Rows * .Bolts.d0)) * .Beam.tw
                    Else
                        Avn = (.BoltsOnBeam.height - .BoltsOnBeam.e2 + (.Beam.h - .BoltsOnBeam.height) / 2 - _
                               (.BoltsOnBeam.Rows * .Bolts.d0)) * .Beam.tw
                    End If
                    ' The first argument of DivulsionStrength is False here and for the beam-side
                    ' cleat, and True only for the column-side cleat.
                    Combo.DivulsionStrengthBeam = DivulsionStrength(False, Avg, Avn, .Beam.fy, .Beam.fu, .gamaM0, .gamaM2)
                    Combo.DivulsionBeamCapacity = Math.Abs(Ved / Combo.DivulsionStrengthBeam)
                End If


                'CHECK BLOCK SHEAR FAILURE (Beam Plate)
                If Me.BoltedConnectionOnBeam Then
                    Avg = (.BoltsOnBeam.width - .BoltsOnBeam.e1tonos - (.BoltsOnBeam.Columns * .Bolts.d0)) * .BoltsOnBeam.thickness
                    If Ved > 0 Then
                        Avn = (.BoltsOnBeam.height - .BoltsOnBeam.e2tonos - (.BoltsOnBeam.Rows * .Bolts.d0)) * .BoltsOnBeam.thickness
                    Else
                        Avn = (.BoltsOnBeam.height - .BoltsOnBeam.e2 - (.BoltsOnBeam.Rows * .Bolts.d0)) * .BoltsOnBeam.thickness
                    End If
                    Combo.DivulsionStrengthBeamLegChannel = DivulsionStrength(False, Avg, Avn, .LegChannel.fy, .LegChannel.fu, .gamaM0, .gamaM2)
                    ' Each cleat's block shear is checked against half the shear.
                    Combo.DivulsionBeamLegChannelCapacity = Math.Abs((Ved / 2) / Combo.DivulsionStrengthBeamLegChannel)
                End If


                'CHECK BLOCK SHEAR FAILURE (Column Plate)
                Avg = (.BoltsOnColumn.width - .BoltsOnColumn.e1tonos - ((.BoltsOnColumn.Columns) * .Bolts.d0)) * .BoltsOnColumn.thickness
                ' The column-side block shear runs for every load case, whatever
                ' BoltedConnectionOnBeam is.
                If Ved > 0 Then
                    Avn = (.BoltsOnColumn.height - .BoltsOnColumn.e2tonos - (.BoltsOnColumn.Rows * .Bolts.d0)) * .BoltsOnColumn.thickness
                Else
                    Avn = (.BoltsOnColumn.height - .BoltsOnColumn.e2 - (.BoltsOnColumn.Rows * .Bolts.d0)) * .BoltsOnColumn.thickness
                End If
                Combo.DivulsionStrengthColumnLegChannel = DivulsionStrength(True, Avg, Avn, .LegChannel.fy, .LegChannel.fu, .gamaM0, .gamaM2)
                Combo.DivulsionColumnLegChannelCapacity = Math.Abs((Ved / 2) / Combo.DivulsionStrengthColumnLegChannel)

                ' Any single ratio above 1 fails the case. Ratios left at 0 by skipped branches,
                ' such as ShearBeamCapacity for a welded beam side, never trigger it.
                If Combo.BearingBeamCapacity > 1 Or Combo.BearingColumnCapacity > 1 Or Combo.DivulsionBeamCapacity > 1 Or _
                Combo.DivulsionBeamLegChannelCapacity > 1 Or Combo.DivulsionColumnLegChannelCapacity > 1 Or Combo.MomentAngleCapacity > 1 Or _
                Combo.ShearAngleCapacity > 1 Or Combo.ShearBeamCapacity > 1 Or Combo.ShearColumnCapacity > 1 Or Combo.WeldCapacity > 1 Then
                    Combo.ComboFails = True
                End If

                ' Results are added in the same order as LoadCases, one per case, so Outputs(i)
                ' belongs to LoadCases(i).
                Outputs.Add(Combo)
            Next

            'Convert back final results to N/mm2
            .Beam.fy = .Beam.fy * 1000
            .Beam.fu = .Beam.fu * 1000

            .Bolts.fub = .Bolts.fub * 1000
            .Bolts.fyb = .Bolts.fyb * 1000

            .Column.fy = .Column.fy * 1000
            .Column.fu = .Column.fu * 1000

            .LegChannel.fy = .LegChannel.fy * 1000
            .LegChannel.fu = .LegChannel.fu * 1000
        End With

    End Sub
End Class
