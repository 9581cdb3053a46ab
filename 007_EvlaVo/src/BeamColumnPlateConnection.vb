Imports System.Math
Imports System.Windows.Forms
Imports UILibrary
Imports EvlaVo.GeneralMethods

''' <summary>
''' Represents a box connection between beam and a column.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class BeamColumnPlateConnection
    Public Data As BeamColumnPlateData
    Public LoadCases As ArrayList
    Public Outputs As ArrayList
    Private _ProjectName As String = "Project 1"
    Private _ConnectionName As String = "Connection 1"

    Public Sub New()
        Data = New BeamColumnPlateData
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
#End Region

    Public Sub Calculate()

        Dim Data As BeamColumnPlateData = Me.Data
        Outputs = New ArrayList

        ' Strengths are divided by 1000 here, so 235 N/mm2 becomes 0.235, and they are multiplied
        ' back after the loop. The weld grade tests rely on the divided values, so every exit must
        ' reach the restore.
        With Data
            'Change the Strength levels from N/mm2 to KN/cm2 because everything else is in KN, m2, cm2 and cm2
            .Beam.fy = .Beam.fy / 1000
            .Beam.fu = .Beam.fu / 1000

            .Bolts.fyb = .Bolts.fyb / 1000
            .Bolts.fub = .Bolts.fub / 1000

            .Column.fy = .Column.fy / 1000
            .Column.fu = .Column.fu / 1000

            .Plate.fy = .Plate.fy / 1000
            .Plate.fu = .Plate.fu / 1000

            '*** CALCULATE COORDINATE OF CENTER OF GRAVITY OF BOLT GROUP
            .Plate.Calc_CM_and_Ip()

            For Each tempCase As LoadCaseV In LoadCases
                Dim Combo As New BeamColumnPlateOutputs
                Dim Ved, AppliedMomentBeam, e1Ve, e2Ve, Ve, eVe2, VeCom As Double
                Dim fy, fu, yW, fs, Mom, Z, TensionStrss, WeldStress As Double
                Dim Avg, Avn, BlockStrength As Double

                'Input loads from user defined load case value

                Ved = tempCase.Ved

                'CHECKING BOLTS IN SHEAR

                AppliedMomentBeam = 0
                ' AppliedMomentBeam is 0, so Ve is 0 and VeCom is the direct share Ved / (Rows *
                ' Columns).
                e1Ve = .Plate.width / 2 - .Plate.e1tonos
                e2Ve = .Plate.height / 2 - .Plate.e2
                Ve = AppliedMomentBeam * e2Ve / .Plate.Ip
                eVe2 = AppliedMomentBeam * e1Ve / .Plate.Ip + Ved / (.Plate.Rows * .Plate.Columns)
                VeCom = Math.Sqrt(Ve ^ 2 + eVe2 ^ 2)
                Combo.BoltsShearStrength = BoltShearStrength(Data.Bolts, .gamaM2) * Data.Plate.Columns * Data.Plate.Rows

                ' The per-bolt force is compared with one bolt's strength. The group strength
                ' above is that strength times the bolt count.
                Combo.BoltsShearCapacity = Math.Abs(VeCom / BoltShearStrength(Data.Bolts, .gamaM2))

                'CHECKING PLATE BEARING FAILURE (not as per IS 4923)
                Combo.BearingStrength = BearingStrengthBoltGroup(Data.Plate, Data.Bolts, Ved, .gamaM2,
                                                              .Beam.tw, .Plate.thickness, .Beam.fu, .Plate.fu)

                Combo.BearingCapacity = Math.Abs(Ved / Combo.BearingStrength)

                'CHECK WELD
                'Yield strength for weld from table 23 of IS 800.this value is applied as per IS 813-1987
                fy = Math.Min(.Column.fy, .Plate.fy)
                fu = Math.Min(.Column.fu, .Plate.fu)
                ' The grade follows the weaker of column and plate. The tests match only the
                ' divided values, within 0.0001, and any other grade takes 0.9.
                If Math.Abs(fy - 0.235) < 0.0001 Then
                    yW = 0.8
                ElseIf Math.Abs(fy - 0.275) < 0.0001 Then
                    yW = 0.85
                ElseIf Math.Abs(fy - 0.36) < 0.0001 Then
                    yW = 0.9
                Else
                    yW = 0.9
                End If
                'Shear strength of weld
                Combo.WeldShearStrength = fu / (yW * .gamaM2)

                'FOR SHEAR
                fs = Ved / (2 * .Plate.height * .a)
                'FOR TENSION
                Mom = Ved * .Plate.xKB
                ' Z is the second moment of two weld lines of length height and throat a (2 *
                ' a*height^3/12), so TensionStrss is the bending stress at the weld ends, at
                ' distance height/2.
                Z = ((.a * (.Plate.height ^ 3)) / 6)
                TensionStrss = Mom / Z * .Plate.height / 2

                ' This combines a normal part, TensionStrss/2, with a shear part, fs +
                ' TensionStrss*sqrt(2)/2, weighted by 3, which is why WeldShearStrength has no
                ' sqrt(3). For fs 0.05 and TensionStrss 0.1 the result is about 0.215.
                WeldStress = Math.Sqrt((TensionStrss / 2) ^ 2 + 3 * (fs + TensionStrss * Math.Sqrt(2) / 2) ^ 2)
                Combo.WeldShearCapacity = Math.Abs(WeldStress / Combo.WeldShearStrength)
                'tension capacity
                Combo.WeldDirectStrength = 0.9 * Math.Min(.Column.fu, .Plate.fu) / (.gamaM2)
                ' The direct check uses the bending stress alone against 0.9 fu/gamaM2 of the
                ' weaker part.
                Combo.WeldDirectCapacity = Math.Abs(TensionStrss / (Combo.WeldDirectStrength))

                'FOR PLATE - BLOCK SHEAR FAILURE 
                'Basic unit - Sq. cm

                Avg = (.Plate.width - .Plate.e1tonos - ((.Plate.Columns) * .Bolts.d0)) * .Plate.thickness
                If Ved > 0 Then
                    Avn = (.Plate.height - .Plate.e2tonos - (.Plate.Rows * .Bolts.d0)) * .Plate.thickness
                Else
                    Avn = (.Plate.height - .Plate.e2 - (.Plate.Rows * .Bolts.d0)) * .Plate.thickness
                End If
                ' In VB, / divides in floating point, so 1 / 2 is 0.5. For Avg 3, Avn 10, fu 0.41
                ' and fy 0.25 this gives 0.492 + 1.443, about 1.94.
                BlockStrength = 1 / 2 * .Plate.fu * Avg / .gamaM2 + 1 / Sqrt(3) * .Plate.fy * Avn / .gamaM0
                Combo.DivulsionPlateStrength = BlockStrength

                Combo.DivulsionPlateCapacity = Math.Abs(Ved / BlockStrength)

                'FOR BEAM - BLOCK SHEAR FAILURE 

                Avg = (.Plate.width - .Plate.e1tonos - (.Plate.Columns * .Bolts.d0)) * .Beam.tw
                ' The same sign rule applies as for the plate. (Beam.h - height)/2 adds half the
                ' web depth the bolt group does not span.
                If Ved > 0 Then
                    Avn = (.Plate.height - .Plate.e2tonos + (.Beam.h - .Plate.height) / 2 - _
                           (.Plate.Rows * .Bolts.d0)) * .Beam.tw
                Else
                    Avn = (.Plate.height - .Plate.e2 + (.Beam.h - .Plate.height) / 2 - _
                           (.Plate.Rows * .Bolts.d0)) * .Beam.tw
                End If
                BlockStrength = 1 / 2 * .Beam.fu * Avg / .gamaM2 + 1 / Sqrt(3) * .Beam.fy * Avn / .gamaM0
                Combo.DivulsionBeamStrength = BlockStrength
                Combo.DivulsionBeamCapacity = Math.Abs(Ved / BlockStrength)

                'Tensile strength of the plate at net section
                'Clause 10.4.3 of IS 800:2007

                'CHECK TUBO COLUMN STRENGTH(Sub Category :- Tubo Column)


                If .Column.isO = True Then
                    Dim Anet, Pdn, Pg, Ptuboc, PtuboComp As Double
                    Dim Pitch, Gauge As Double
                    Pitch = 0
                    Gauge = 0
                    ' Gauge and Pitch stay 0 for a single column or row.
                    If .Plate.Columns > 1 Then
                        Gauge = (.Plate.width - _
                                 .Plate.e1 - .Plate.e1tonos) / (.Plate.Columns - 1)
                    End If
                    If .Plate.Rows > 1 Then
                        Pitch = (.Plate.height - _
                                .Plate.e2 - .Plate.e2tonos) / (.Plate.Rows - 1)
                    End If
                    Anet = GetAnet(.Plate.Rows, .Plate.Columns, Gauge, Pitch, _
                                     Min(.Plate.e1, .Plate.e1tonos), Min(.Plate.e2, .Plate.e2tonos), _
                                     .Plate.height, .Plate.thickness, .Bolts.d0)
                    Pdn = 0.9 * Anet * (.Plate.fu) / .gamaM2
                    Pg = (.Plate.height * .Plate.thickness * .Plate.fy / .gamaM0)
                    ' The governing plate strength is the lesser of net-section rupture
                    ' (0.9*Anet*fu/gamaM2) and gross yield.
                    Ptuboc = (Math.Min(Pg, Pdn))
                    'Compressive strength of the fixed plate for Column of .O type section
                    'In the nut of the .O ,Tubo generated compression stress
                    PtuboComp = (.Column.fy * (.Column.tw ^ 2)) * (2 * .Plate.height / .Column.b + 4 * (Math.Sqrt(1 - (.Plate.thickness / .Column.b)))) / (1 - _
                                    ((.Plate.thickness) / .Column.b))
                    ' PtuboComp needs Plate.thickness below Column.b. At or above it, the square
                    ' root or the division gives NaN or Infinity rather than an exception.
                    Combo.TuboColumnAxialStrength = PtuboComp
                    ' This ratio compares Ptuboc with PtuboComp and does not depend on Ved.
                    Combo.TuboColumnAxialCapacity = Ptuboc / PtuboComp
                End If

                ' Any ratio over 1 flags the case.
                If (Combo.BearingCapacity > 1) Or (Combo.BoltsShearCapacity > 1) Or (Combo.DivulsionBeamCapacity > 1) _
                Or (Combo.DivulsionPlateCapacity > 1) Or (Combo.TuboColumnAxialCapacity > 1) Or (Combo.WeldDirectCapacity > 1) _
                Or (Combo.WeldShearCapacity > 1) Then
                    Combo.ComboFails = True
                End If

                Outputs.Add(Combo)
            Next

            'Convert back final results to N/mm2
            .Beam.fy = .Beam.fy * 1000
            .Beam.fu = .Beam.fu * 1000

            .Bolts.fyb = .Bolts.fyb * 1000
            .Bolts.fub = .Bolts.fub * 1000

            .Column.fy = .Column.fy * 1000
            .Column.fu = .Column.fu * 1000

            .Plate.fy = .Plate.fy * 1000
            .Plate.fu = .Plate.fu * 1000
        End With
    End Sub
End Class
