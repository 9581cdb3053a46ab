Imports System.Drawing
Imports UILibrary

<Serializable()> _
Public Class ColumnBasePlateConnection
    Public LanguageIsGreek As Boolean

    ''' <summary>
    ''' Input geometry, materials and factors. Calculate changes several of its members in place and
    ''' changes them back after the load-case loop, so any code reading Data during Calculate sees
    ''' the scaled values.
    ''' </summary>
    Public Data As New ColumnBasePlateData
    ''' <summary>
    ''' Expected to hold only LoadCase_biaxial items. Calculate alters Ned, Vedy, Vedz and, when
    ''' zero, Medy and Medz of each case while working on it, and writes the saved values back
    ''' before moving to the next case.
    ''' </summary>
    Public LoadCases As New ArrayList
    ''' <summary>
    ''' Rebuilt on each Calculate call with one result per load case, in LoadCases order.
    ''' </summary>
    Public Outputs As ArrayList
    Dim _ProjectName As String = "Project 1"
    Dim _ConnectionName As String = "Connection 1"

    ''' <summary>
    ''' One interaction-diagram record per load case, in the same order as Outputs.
    ''' </summary>
    Public PointsToPlot As ArrayList

    Private zr1, zr2, zl1, zl2 As Double
    Private _Mrd_y, _Mrd_z As Double
    ''' <summary>
    ''' Bolt layout of the current sweep step; it is replaced at every step, and CheckAnchorage
    ''' later reads its Count, which is the same for every step because the layout depends only on
    ''' Data.
    ''' </summary>
    Private Bolts As ArrayList
    ''' <summary>
    ''' Plain average position of the bolts in tension at the current sweep step; x_tension_force
    ''' and y_tension_force are filled in the same loop with tension-weighted sums.
    ''' </summary>
    Private x_tension As Double = 0
    Private y_tension As Double = 0
    Private x_tension_force, y_tension_force As Double
    ''' <summary>
    ''' Largest gap between the plain and the weighted tension positions over the bracketing steps
    ''' of one load case; reset per case and zeroed by CheckAnchorage when the bolt force is below
    ''' 0.01.
    ''' </summary>
    Private eNx, eNy As Double
    ''' <summary>
    ''' Result object of the load case in progress. CheckAnchorage and Welds write into it, so they
    ''' must run after it is created for the case and before it is added to Outputs.
    ''' </summary>
    Private Out As ColumnBasePlateOutputs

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
    Public Sub Calculate()
        ' Both result lists are replaced rather than appended to, so a second call discards
        ' earlier results.
        PointsToPlot = New ArrayList
        With Data
            Outputs = New ArrayList
            ' Each in-place change in this block is reversed after the load-case loop, in the same
            ' members, so Data returns to its input units when the loop completes.
            .BasePlate.fu /= 1000
            .BasePlate.fy /= 1000
            .Column.fu /= 1000
            .Column.fy /= 1000
            .Bolts.fub /= 1000
            .Bolts.fyb /= 1000

            ' Dividing by the sine gives the column depth and flange thickness in the plate plane.
            ' At 90 degrees the sine is 1 and nothing changes; at 60 degrees a depth of 300
            ' becomes about 346.
            .Column.h /= Math.Sin(Math.PI * .degreesxz / 180)

            .Column.tf /= Math.Sin(Math.PI * .degreesxz / 180)

            ' Width and web thickness are treated the same way using the other inclination angle.
            .Column.b /= Math.Sin(Math.PI * .degreesxy / 180)

            .Column.tw /= Math.Sin(Math.PI * .degreesxy / 180)

            ' Lc is scaled up here and divided back after the loop.
            .Lc *= 1000


            ' A group with zero rows or zero columns is treated as absent: both counts become 0,
            ' so every rows-times-columns bolt count gives 0 for it. e2up is then set to reach
            ' across the flange and h_over, for example e2beside 40, tf 15 and h_over 100 give
            ' 155.
            If .BasePlate.RowsUp = 0 Or .BasePlate.ColumnsUp = 0 Then
                .BasePlate.RowsUp = 0
                .BasePlate.ColumnsUp = 0
                .BasePlate.e2up = .BasePlate.e2beside + .Column.tf + .BasePlate.h_over
            End If
            ' Same rule for the group below. Its edge distance spans the web end distance, the
            ' flange and the strip below the column, for example plate height 600, column depth
            ' 300 and h_over 100 leave 200, and with e2tonosbeside 40 and tf 15 the result is 255.
            If .BasePlate.RowsBelow = 0 Or .BasePlate.ColumnsBelow = 0 Then
                .BasePlate.RowsBelow = 0
                .BasePlate.ColumnsBelow = 0

                .BasePlate.e2tonosbelow = .BasePlate.e2tonosbeside + .Column.tf + (.BasePlate.height - .Column.h - .BasePlate.h_over)
            End If
            ' A web group with zero rows or columns also has both counts set to 0.
            If .BasePlate.RowsBeside = 0 Or .BasePlate.ColumnsBeside = 0 Then
                .BasePlate.RowsBeside = 0
                .BasePlate.ColumnsBeside = 0
            End If

            If .BasePlate.RowsBelow = 0 Or .BasePlate.ColumnsBelow = 0 Then
                .BasePlate.RowsBelow = 0
                .BasePlate.ColumnsBelow = 0

            End If
            Dim gamaC As Double
            gamaC = CDbl(Data.GroutQuality.Substring(1, 2)) / 1000
            Dim fck As Double
            ' Characters two and three of ConcreteQuality give fck, divided by 1000 to match the
            ' scale of the steel strengths above. CDbl throws if those characters are not numeric.
            fck = CDbl(Data.ConcreteQuality.Substring(1, 2)) / 1000
            Dim StiffenerfyWELD, StiffenerfuWELD As Double
            ' Stiffener yield and ultimate strengths in the same scaled units. A grade that is not
            ' listed leaves both at 0.
            Select Case Data.StiffenersSteelQuality
                Case "S235"
                    StiffenerfyWELD = 0.235
                    StiffenerfuWELD = 0.36
                Case "S275"
                    StiffenerfyWELD = 0.275
                    StiffenerfuWELD = 0.46
                Case "S355"
                    StiffenerfyWELD = 0.355
                    StiffenerfuWELD = 0.51
                Case "S420"
                    StiffenerfyWELD = 0.42
                    StiffenerfuWELD = 0.52
                Case "S460"
                    StiffenerfyWELD = 0.46
                    StiffenerfuWELD = 0.54
            End Select


            If .Column.isH Or .Column.isI Then
                SectionType = 1
                .SectionType = 1
            ElseIf .Column.isO Then
                SectionType = 2
                .SectionType = 2
            Else
                SectionType = 3
                .SectionType = 3
            End If

            ' This seed is overwritten at the first sweep step, before any comparison, with the
            ' previous-step value -10000.
            Dim CapacityCoefN As Double
            CapacityCoefN = 10000000000
            Dim CapacityCoefMy As Double = 0
            Dim CapacityCoefMz As Double = 0
            ' Each load case is processed on its own; all per-case state is reset or restored
            ' inside this loop.
            For Each L As LoadCase_biaxial In LoadCases
                ' A zero axial force becomes 1e-10 so the sign products and ratios below have a
                ' nonzero value to work with; the end of the loop turns it back to 0.
                If L.Ned = 0 Then L.Ned = 0.0000000001
                Out = New ColumnBasePlateOutputs
                ' When one moment is under a tenth of the other, its utilisation is later forced
                ' to 0. For example Medy 2 and Medz 30 give 0.067, so bending about Y is
                ' neglected. With both moments zero the ratio is NaN, which fails both tests.
                If Math.Abs(L.Medy) / Math.Abs(L.Medz) < 0.1 Then
                    Out.NeglectBendingAroundY = True
                ElseIf Math.Abs(L.Medz) / Math.Abs(L.Medy) < 0.1 Then
                    Out.NeglectBendingAroundZ = True
                End If
                ' Per-case reset of the values that only the bracketing sweep steps write.
                eNx = 0 : eNy = 0
                MaxTensionForceOfOneBolt = 0 : TotalTensionForceOfBolts = 0
                Dim lamda As Double
                Dim Vxed As Double
                Dim Vyed As Double
                Dim Ned As Double
                ' Vxed keeps the Vedz component and Vyed the Vedy component. Together with Ned
                ' they are the originals that the end of the loop writes back.
                Vxed = L.Vedz
                Vyed = L.Vedy
                Ned = L.Ned

                ' The shears keep their sine part and their cosine parts move into the axial
                ' force. At 90 degrees nothing changes; at degreesxz 60 a Vedz of 10 becomes 8.66
                ' and Ned gains 5.
                L.Vedy *= Math.Sin(.degreesxy / 180 * Math.PI)
                L.Vedz *= Math.Sin(.degreesxz / 180 * Math.PI)

                L.Ned += Math.Cos(.degreesxz / 180 * Math.PI) * Vxed - Math.Cos(.degreesxy / 180 * Math.PI) * Vyed

                Dim xmh, xmv, xmax, tpmax As Double
                ' The concrete spread uses the smaller overhang, br or bf − br − width across the
                ' width and ar or af − ar − height along the height, added on both sides and
                ' capped at five times the plate and at plate plus hf. Width 400 with overhang
                ' 150 gives 700 unless hf is under 300.
                xmh = Math.Min(.br, .bf - .br - .BasePlate.width)
                xmv = Math.Min(.ar, .af - .ar - .BasePlate.height)
                xmax = .BasePlate.width + 2 * xmh
                If xmax > 5 * .BasePlate.width Then xmax = 5 * .BasePlate.width
                If xmax > .BasePlate.width + .hf Then xmax = .BasePlate.width + .hf

                ' The same capped spread is computed along the plate height, with a floor of 100.
                tpmax = .BasePlate.height + 2 * xmv
                If tpmax > 5 * .BasePlate.height Then tpmax = 5 * .BasePlate.height
                If tpmax > .BasePlate.height + .hf Then tpmax = .BasePlate.height + .hf
                If tpmax < 100 Then tpmax = 100
                Dim cc As Double
                Dim anewT As Double
                Dim afT As Double
                ' The width spread is also limited to five times the height spread, so one
                ' direction cannot dominate the enlarged area.
                If xmax > 5 * tpmax Then xmax = 5 * tpmax
                ' Square root of the ratio of spread area to plate area. A 400 by 400 plate with a
                ' 700 by 700 spread gives 1.75.
                anewT = Math.Sqrt(Math.Abs(xmax * tpmax / (.BasePlate.height * .BasePlate.width)))
                ' cc is a stress: the compressed area from the section calculation is multiplied
                ' by it to give the concrete force, and it grows with anewT and fck.
                cc = 2 * anewT * fck / (3 * .gama_c)
                ' afT is a length that grows with plate thickness and with fy over cc. It goes to
                ' the section calculation and to the stiffener slenderness test.
                afT = .BasePlate.thickness * Math.Sqrt(.BasePlate.fy / (3 * cc * .gamaM0))

                Dim MedyWasZero, MedzWasZero As Boolean
                MedyWasZero = False : MedzWasZero = False
                ' Zero moments become 0.001 so lamda below is finite and nonzero; the flags let
                ' the code after the sweep put the zeros back.
                If L.Medz = 0 Then L.Medz = 0.001 : MedzWasZero = True
                If L.Medy = 0 Then L.Medy = 0.001 : MedyWasZero = True

                ' lamda is the slope of the neutral line, taken from the moment ratio. For example
                ' Medy 20 and Medz 10 give -2.
                lamda = -L.Medy / L.Medz  ' tanθ='λ'
                Dim LeftLimitOfCalculating As Double
                If lamda > 0 Then
                    LeftLimitOfCalculating = -.Column.b / 2 - .tst - afT - lamda * (-.Column.h / 2 + .BasePlate.height - .BasePlate.h_over)
                Else
                    LeftLimitOfCalculating = -.Column.b / 2 - .tst - afT - lamda * (.Column.h / 2 + .BasePlate.h_over)
                End If


                ' PointStrength values belong to the current sweep step and the CapacityCoef
                ' values to the previous one. The -10000 seed stands as the previous axial
                ' strength of the first step.
                Dim PointStrengthN, PointStrengthMy, PointStrengthMz As Double
                PointStrengthN = -10000
                PointStrengthMy = 0
                PointStrengthMz = 0

                ' These lists collect strength points whose signs match the load; they feed the
                ' interaction diagram after the sweep.
                Dim pointsNMy As New ArrayList, pointsNMz As New ArrayList
                Dim PointsStrengthNMy As New ArrayList, PointsStrengthNMz As New ArrayList


                Dim H_Compression As Double
                H_Compression = .BasePlate.height - .Column.h - .BasePlate.h_over


                Dim lamda0 As Double

                lamda0 = lamda
                Dim x_m0, y_m0, xR_m0, XR_m As Double

                ' The offset xR = y - lamda*x runs from the plate corner the neutral line touches
                ' first to the opposite corner. With height and width 400 and lamda 1, the corners
                ' (200, -200) and (-200, 200) give xR from -400 to 400.
                If lamda > 0 Then
                    x_m0 = .BasePlate.height / 2 : y_m0 = -.BasePlate.width / 2
                    xR_m0 = y_m0 - lamda0 * x_m0
                    x_m0 = -.BasePlate.height / 2 : y_m0 = .BasePlate.width / 2
                    XR_m = y_m0 - lamda0 * x_m0
                Else
                    x_m0 = -.BasePlate.height / 2 : y_m0 = -.BasePlate.width / 2
                    xR_m0 = y_m0 - lamda0 * x_m0
                    x_m0 = .BasePlate.height / 2 : y_m0 = .BasePlate.width / 2
                    XR_m = y_m0 - lamda0 * x_m0
                End If
                ' Largest single-bolt strength over the whole sweep of this load case, not only
                ' over bracketing steps; the bolt interaction check uses it.
                Dim _MaxTensionForceOfOneBolt As Double = 0
                Dim xR As Double
                xR = xR_m0
                ' Each pass puts the neutral line at xR, rebuilds every bolt against it, and
                ' evaluates one point of the axial force and moment interaction.
                While xR < XR_m
                    ' Bolts are created in a fixed order: the upper row, then the web rows in
                    ' pairs, then the lower row. A bolt's number is its index, and
                    ' GetBoltTensionStrength uses it to tell the groups apart.
                    Bolts = New ArrayList
                    Dim distance As Double ' distance between bolts
                    Dim Rowdistance As Double

                    ' A row of one bolt gets a finite spacing, so its bolt sits at e1 from the edge.
                    distance = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos) / Math.Max(.BasePlate.ColumnsUp - 1, 1)
                    ' The upper row sits at e2up from the edge and runs from e1 towards e1tonos.
                    ' For example width 400, e1 50, e1tonos 50 and three columns give spacing 150
                    ' and y values 150, 0 and -150.
                    For i As Integer = 1 To .BasePlate.ColumnsUp
                        Dim x As Double
                        Dim y As Double

                        x = .BasePlate.height / 2 - .BasePlate.e2up
                        y = .BasePlate.width / 2 - .BasePlate.e1 - (i - 1) * (distance)
                        Dim bolt As Bolt = New Bolt(Bolts.Count, -x, y, lamda, xR, L.Medz)
                        bolt.FlangeLeft = True
                        Bolts.Add(bolt)
                    Next
                    ' With one web row the spacing is 0. Otherwise the rows fill the clear web
                    ' depth between e2beside and e2tonosbeside, so depth 300, tf 15, both
                    ' distances 40 and three rows give 95.
                    If .BasePlate.RowsBeside = 1 Then
                        Rowdistance = 0
                    Else
                        Rowdistance = (.Column.h - 2 * .Column.tf - .BasePlate.e2beside - .BasePlate.e2tonosbeside) / (.BasePlate.RowsBeside - 1)

                    End If
                    ' Each web row adds two bolts, one at e1 from one side and one at e1tonos from
                    ' the other. Web bolts therefore come in consecutive pairs, which the parity
                    ' count in GetBoltTensionStrength depends on.
                    For j As Integer = 1 To .BasePlate.RowsBeside

                        Dim x As Double
                        Dim y As Double

                        x = .BasePlate.height / 2 - .BasePlate.h_over - .Column.tf - .BasePlate.e2beside - (j - 1) * Rowdistance
                        y = .BasePlate.width / 2 - .BasePlate.e1
                        Dim bolt As Bolt = New Bolt(Bolts.Count, -x, y, lamda, xR, L.Medz)
                        bolt.Web = True
                        Bolts.Add(bolt)

                        y = -.BasePlate.width / 2 + .BasePlate.e1tonos
                        bolt = New Bolt(Bolts.Count, -x, y, lamda, xR, L.Medz)

                        bolt.Web = True
                        Bolts.Add(bolt)
                    Next
                    ' The lower row mirrors the upper row, at e2tonosbelow from the opposite edge.
                    distance = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos) / Math.Max(.BasePlate.ColumnsBelow - 1, 1)
                    For i As Integer = 1 To .BasePlate.ColumnsBelow
                        Dim x As Double
                        Dim y As Double

                        x = -.BasePlate.height / 2 + .BasePlate.e2tonosbelow
                        y = .BasePlate.width / 2 - .BasePlate.e1 - (i - 1) * (distance)
                        Dim bolt As Bolt = New Bolt(Bolts.Count, -x, y, lamda, xR, L.Medz)
                        bolt.FlangeRight = True
                        Bolts.Add(bolt)
                    Next

                    ' h1 and h3 shift plate-centred coordinates to column-centred ones along
                    ' height and width. For example plate height 600, h_over 100 and column depth
                    ' 300 give h1 = 50. h4 accumulates the total bolt tension.
                    Dim h1, h2, h3, h4 As Double

                    h1 = .BasePlate.height / 2 - .BasePlate.h_over - .Column.h / 2
                    h2 = .BasePlate.width - .Column.b - .BasePlate.b_over
                    h3 = .BasePlate.width / 2 - h2 - .Column.b / 2
                    h4 = 0
                    Dim Btotalf, Btotalw As Double
                    Btotalf = 0 : Btotalw = 0
                    Dim noofbolts_under_tension As Integer = 0
                    Dim hAtensbfw, hAtensbff, htbfofall As Double
                    hAtensbfw = 0 : hAtensbff = 0 : htbfofall = 0


                    x_tension = 0 : y_tension = 0
                    x_tension_force = 0 : y_tension_force = 0
                    ' Only bolts flagged UnderTension add to the totals. GetBoltTensionStrength
                    ' also returns two stiffness coefficients through hAtensbff and hAtensbfw, and
                    ' their running sum htbfofall becomes the tension stiffness passed to Sj.
                    For Each b As Bolt In Bolts
                        Dim t As Double
                        t = 0
                        If b.UnderTension Then
                            noofbolts_under_tension += 1
                            x_tension += b.x
                            y_tension += b.y


                            t = GetBoltTensionStrength(b, hAtensbff, hAtensbfw)

                            x_tension_force += b.x * t
                            y_tension_force += b.y * t

                            _MaxTensionForceOfOneBolt = Math.Max(_MaxTensionForceOfOneBolt, t)
                            h4 += t
                            ' Moments of the bolt forces about the column-centred axes; they form
                            ' the bolt part of the two moment strengths.
                            Btotalf += -(b.x + h1) * t
                            Btotalw += (-b.y + h3) * t
                            htbfofall += hAtensbff + hAtensbfw
                        End If
                    Next
                    ' Averaging only when at least one bolt is in tension avoids a division by
                    ' zero; otherwise all four values stay 0 for this step.
                    If noofbolts_under_tension > 0 Then
                        x_tension /= noofbolts_under_tension
                        y_tension /= noofbolts_under_tension
                        x_tension_force /= noofbolts_under_tension * h4
                        y_tension_force /= noofbolts_under_tension * h4
                    End If

                    ' The sweep offset is shifted by h1 and h3 before it goes to the section
                    ' calculation together with the slope.
                    Dim Ntotbz As Double
                    Ntotbz = -lamda * h1 + xR + h3
                    Dim SectCalc As Biaxial.SectionCalculation
                    ' Moments are passed multiplied by 1000. The calculation returns the
                    ' compressed area and the two values Iy and Iz used below.
                    SectCalc = New Biaxial.SectionCalculation(lamda, Ntotbz, afT, Me.SectionType, .Column.h, .Column.b, .Column.tf, .Column.tw, .UseOfStiffeners_yy, .UseOfStiffeners_zz, .tst, 1000 * L.Medy, 1000 * L.Medz, .af, .BasePlate.height, .BasePlate.width, .br, .ar, _
                                                cc, .BasePlate.h_over, .BasePlate.b_over)
                    Dim h5foyy, h5forzz As Double
                    h5foyy = SectCalc.Iy
                    h5forzz = SectCalc.Iz
                    Dim y3, z3 As Double
                    ' Dividing Iy and Iz by the compressed area gives the centroid of the
                    ' compressed zone, so they act as first moments of that area. The 0.001 floor
                    ' keeps the result finite when nothing is compressed.
                    y3 = -h5foyy / Math.Max(SectCalc.CompressionArea, 0.001)
                    z3 = -h5forzz / Math.Max(SectCalc.CompressionArea, 0.001)
                    Dim dist, cdist As Double
                    ' Distances from the neutral line to the tension centroid and to the shifted
                    ' compression centroid; Sj adds them to get the lever arm.
                    dist = GeneralMethods.DistPointLine(lamda, xR, x_tension, y_tension)
                    cdist = GeneralMethods.DistPointLine(lamda, xR, y3 - h1, z3 + h3)

                    ' The previous step's strengths are saved before the current step overwrites
                    ' them, so each step compares two neighbouring points of the curve.
                    CapacityCoefN = PointStrengthN
                    CapacityCoefMy = PointStrengthMy
                    CapacityCoefMz = PointStrengthMz
                    ' Axial strength is concrete force minus bolt tension. Each moment strength
                    ' adds the bolt moment to the concrete force times its centroid offset.
                    PointStrengthN = SectCalc.CompressionArea * cc - h4
                    PointStrengthMy = Btotalf + SectCalc.CompressionArea * cc * y3
                    PointStrengthMz = Btotalw + SectCalc.CompressionArea * cc * z3

                    Dim CheckMz, Bpi As Double

                    ' Bpi uses fck multiplied back by 1000. CheckMz built from it goes to Sj as
                    ' the compression stiffness.
                    Bpi = 9.5 * (1000 * fck + 8) ^ (1 / 3)

                    CheckMz = Math.Sqrt(SectCalc.CompressionArea) * Bpi / (1.275 * .Es)

                    ' When Ned lies between the previous and current axial strengths, the moment
                    ' strengths are interpolated between the two steps. For example previous 100,
                    ' current -300 and Ned -200 give ratio 0.25, so the current step weighs 0.75.
                    ' If several steps bracket Ned, the last one's results stay in Out.
                    If L.Ned < CapacityCoefN And L.Ned > PointStrengthN Then

                        TotalTensionForceOfBolts = h4
                        MaxTensionForceOfOneBolt = _MaxTensionForceOfOneBolt
                        Dim deltaStrengthN, PercentageOfDifferenceToPreviousStrength As Double
                        Dim TensionAreaRatio, CompressionAreaRatio As Double
                        deltaStrengthN = CapacityCoefN - PointStrengthN
                        PercentageOfDifferenceToPreviousStrength = (L.Ned - PointStrengthN) / deltaStrengthN
                        ' finding strengths of combination
                        CompressionAreaRatio = PercentageOfDifferenceToPreviousStrength
                        TensionAreaRatio = 1 - CompressionAreaRatio
                        ' Dividing by 1000 undoes the scaling applied before the section
                        ' calculation, so the capacity is a plain ratio of load to strength.
                        Out.MomentyStrength = (TensionAreaRatio * PointStrengthMy + CompressionAreaRatio * CapacityCoefMy) / 1000
                        Out.MomentyCapacity = Math.Abs(L.Medy / Out.MomentyStrength)

                        Out.MomentzStrength = (TensionAreaRatio * PointStrengthMz + CompressionAreaRatio * CapacityCoefMz) / 1000
                        Out.MomentzCapacity = Math.Abs(L.Medz / Out.MomentzStrength)

                        Dim Mrd As Double
                        ' Resultant of the two moment strengths, scaled back up to the units Sj
                        ' receives.
                        Mrd = Math.Sqrt(Out.MomentyStrength ^ 2 + Out.MomentzStrength ^ 2) * 1000

                        ' Sj gets the negated axial force, the two moments in swapped order with
                        ' one negated, both lever arms of this step and both stiffness values.
                        Out.Sj = Sj(.Es, dist, cdist, -L.Ned, -L.Medz * 1000, L.Medy * 1000, Mrd, CheckMz, htbfofall)
                        Dim Sjcalc, angleXZCalc As Double
                        ' Rotation is the resultant moment over the stiffness. It is split into
                        ' the two axes by the neutral-line angle and then given the sign of each
                        ' moment.
                        Sjcalc = 1000 * Math.Sqrt(L.Medy ^ 2 + L.Medz ^ 2) / Out.Sj
                        If Math.Abs(Math.Cos(lamda)) < 0.00001 Then
                            angleXZCalc = Math.PI / 2
                        Else
                            angleXZCalc = Math.Atan(lamda)
                        End If
                        Out.Rotation_zz = Sjcalc * Math.Cos(angleXZCalc)
                        Out.Rotation_yy = Sjcalc * Math.Sin(angleXZCalc)

                        If L.Medy > 0 Then Out.Rotation_yy = Math.Abs(Out.Rotation_yy) Else Out.Rotation_yy = -Math.Abs(Out.Rotation_yy)
                        If L.Medz > 0 Then Out.Rotation_zz = Math.Abs(Out.Rotation_zz) Else Out.Rotation_zz = -Math.Abs(Out.Rotation_zz)

                        ' Only the largest offset over all bracketing steps of this load case is
                        ' kept.
                        eNx = Math.Max(eNx, Math.Abs(x_tension - x_tension_force))
                        eNy = Math.Max(eNy, Math.Abs(y_tension - y_tension_force))

                    ElseIf L.Ned > CapacityCoefN And L.Ned < PointStrengthN And L.Ned * CapacityCoefN > 0 Then
                        TotalTensionForceOfBolts = h4
                        MaxTensionForceOfOneBolt = _MaxTensionForceOfOneBolt
                        Dim deltaStrengthN, PercentageOfDifferenceToPreviousStrength As Double
                        Dim TensionAreaRatio, CompressionAreaRatio As Double
                        deltaStrengthN = PointStrengthN - CapacityCoefN
                        PercentageOfDifferenceToPreviousStrength = (L.Ned - CapacityCoefN) / deltaStrengthN
                        ' finding strengths of combination
                        CompressionAreaRatio = PercentageOfDifferenceToPreviousStrength
                        TensionAreaRatio = 1 - CompressionAreaRatio
                        ' Here the ratio is measured from the previous step, so it weights the
                        ' current step's moments: Ned one quarter of the way from previous to
                        ' current gives 0.25 to the current step.
                        Out.MomentyStrength = (CompressionAreaRatio * PointStrengthMy + TensionAreaRatio * CapacityCoefMy) / 1000
                        Out.MomentyCapacity = Math.Abs(L.Medy / Out.MomentyStrength)

                        Out.MomentzStrength = (CompressionAreaRatio * PointStrengthMz + TensionAreaRatio * CapacityCoefMz) / 1000
                        Out.MomentzCapacity = Math.Abs(L.Medz / Out.MomentzStrength)
                        Dim Mrd As Double
                        Mrd = Math.Sqrt(Out.MomentyStrength ^ 2 + Out.MomentzStrength ^ 2) * 1000
                        Out.Sj = Sj(.Es, dist, cdist, -L.Ned, -L.Medz * 1000, L.Medy * 1000, Mrd, CheckMz, htbfofall)
                        Dim Sjcalc, angleXZCalc As Double
                        Sjcalc = 1000 * Math.Sqrt(L.Medy ^ 2 + L.Medz ^ 2) / Out.Sj
                        If Math.Abs(Math.Cos(lamda)) < 0.00001 Then
                            angleXZCalc = Math.PI / 2
                        Else
                            angleXZCalc = Math.Atan(lamda)
                        End If
                        Out.Rotation_zz = Sjcalc * Math.Cos(angleXZCalc)
                        Out.Rotation_yy = Sjcalc * Math.Sin(angleXZCalc)

                        If L.Medy > 0 Then Out.Rotation_yy = Math.Abs(Out.Rotation_yy) Else Out.Rotation_yy = -Math.Abs(Out.Rotation_yy)
                        If L.Medz > 0 Then Out.Rotation_zz = Math.Abs(Out.Rotation_zz) Else Out.Rotation_zz = -Math.Abs(Out.Rotation_zz)

                        eNx = Math.Max(eNx, Math.Abs(x_tension - x_tension_force))
                        eNy = Math.Max(eNy, Math.Abs(y_tension - y_tension_force))
                    End If

                    ' Neglected axes report zero utilisation whatever the interpolation produced;
                    ' because this runs at every step, it also covers results written by a later
                    ' bracketing step.
                    If Out.NeglectBendingAroundY Then Out.MomentyCapacity = 0
                    If Out.NeglectBendingAroundZ Then Out.MomentzCapacity = 0

                    ' A point enters the diagram only when its axial and moment strengths share
                    ' the signs of the load, with zero matching either sign.
                    If PointStrengthN * L.Ned >= 0 And PointStrengthMy * L.Medy >= 0 Then
                        pointsNMy.Add(PointStrengthN)
                        PointsStrengthNMy.Add(PointStrengthMy)
                    End If
                    If PointStrengthN * L.Ned >= 0 And PointStrengthMz * L.Medz >= 0 Then
                        pointsNMz.Add(PointStrengthN)
                        PointsStrengthNMz.Add(PointStrengthMz)
                    End If
                    ' Moves the neutral line by one unit measured perpendicular to itself. For
                    ' lamda 1 the offset grows by 1.414.
                    xR += 1 / Math.Cos(Math.Atan(lamda))
                End While


                ' Turns the collected points into plot coordinates, with moment divided by 1000
                ' and both values taken by magnitude. The maxima set the extent of the diagram.
                Dim PointsMyZ1 As New ArrayList, PointsMyZ2 As New ArrayList
                Dim MaxvmzLoc As Double
                Dim MaxvmyLoc, MaxN As Double
                MaxvmyLoc = 0 : MaxvmzLoc = 0 : MaxN = 0
                For ictr As Integer = 1 To pointsNMy.Count
                    If pointsNMy(ictr - 1) * L.Ned >= 0 And PointsStrengthNMy(ictr - 1) * L.Medy >= 0 Then
                        PointsMyZ1.Add(New PointF(Math.Abs(CDbl(PointsStrengthNMy(ictr - 1))) / 1000, Math.Abs(CDbl(pointsNMy(ictr - 1)))))
                        ' MaxvmyLoc is kept already divided by 1000, so the comparison multiplies
                        ' it back.
                        If Math.Abs(CDbl(PointsStrengthNMy(ictr - 1))) > MaxvmyLoc * 1000 Then MaxvmyLoc = Math.Abs(CDbl(PointsStrengthNMy(ictr - 1)) / 1000)
                        If Math.Abs(CDbl(pointsNMy(ictr - 1))) > MaxN Then MaxN = Math.Abs(CDbl(pointsNMy(ictr - 1)))
                    End If
                Next
                For ictr As Integer = 1 To pointsNMz.Count
                    If pointsNMz(ictr - 1) * L.Ned >= 0 And PointsStrengthNMz(ictr - 1) * L.Medz >= 0 Then
                        PointsMyZ2.Add(New PointF(Math.Abs(CDbl(PointsStrengthNMz(ictr - 1))) / 1000, Math.Abs(CDbl(pointsNMz(ictr - 1)))))
                        If Math.Abs(CDbl(PointsStrengthNMz(ictr - 1))) > MaxvmzLoc * 1000 Then MaxvmzLoc = Math.Abs(CDbl(PointsStrengthNMz(ictr - 1)) / 1000)
                        If Math.Abs(CDbl(pointsNMz(ictr - 1))) > MaxN Then MaxN = Math.Abs(CDbl(pointsNMz(ictr - 1)))
                    End If
                Next
                Dim ITEM As New InteractionDiagramValues
                ITEM.points1 = PointsMyZ1.Clone
                ITEM.points2 = PointsMyZ2.Clone
                ITEM.maxN = Math.Round(MaxN, 2)
                ITEM.maxMy = Math.Round(MaxvmyLoc, 2)
                ITEM.maxMz = Math.Round(MaxvmzLoc, 2)

                ' Loads are plotted by magnitude, rounded to two decimals. A zero moment still at
                ' 0.001 at this point rounds to 0.
                ITEM.My = Math.Round(Math.Abs(L.Medy), 2)
                ITEM.Mz = Math.Round(Math.Abs(L.Medz), 2)
                ITEM.N = Math.Round(Math.Abs(L.Ned), 2)
                PointsToPlot.Add(ITEM)
                ' The zero moments are restored only after the sweep and the diagram are done.
                If MedyWasZero Then L.Medy = 0
                If MedzWasZero Then L.Medz = 0

                ' The bolt forces come from the last bracketing step, or are 0 if no step
                ' bracketed Ned. The shears are still the angle-adjusted values.
                CheckAnchorage(MaxTensionForceOfOneBolt, TotalTensionForceOfBolts, L.Vedz, L.Vedy)

                ' Welds also receives the angle-adjusted axial force and shears.
                Welds(L.Ned, L.Medy, L.Medz, L.Vedy, L.Vedz)
                Dim PointsOfBoltsInOneLine As Integer
                ' Total bolt count as rows times columns per group; a group whose counts were
                ' zeroed above adds nothing.
                PointsOfBoltsInOneLine = .BasePlate.RowsUp * .BasePlate.ColumnsUp + .BasePlate.RowsBeside * .BasePlate.ColumnsBeside + .BasePlate.RowsBelow * .BasePlate.ColumnsBelow
                Dim Vred, Fred, Nred As Double
                ' Shear per bolt, from the resultant of both shear components.
                Vred = Math.Sqrt(L.Vedy ^ 2 + L.Vedz ^ 2) / PointsOfBoltsInOneLine
                Fred = GeneralMethods.BoltShearStrength(.Bolts, .gamaM2) 'Fvrd
                ' Bolt tension resistance from the effective area and fub with a fixed factor of
                ' 1.25.
                Nred = 0.9 * .Bolts.BoltEffectiveArea * .Bolts.fub / 1.25
                ' Shear utilisation plus tension utilisation, with 1.4 times the tension
                ' resistance. For example a shear ratio of 0.5 and a bolt force of 0.42 times Nred
                ' give 0.8, which passes.
                Out.BoltInteractionCapacity = Math.Abs(Vred / Fred + _MaxTensionForceOfOneBolt / (1.4 * Nred))
                If Out.BoltInteractionCapacity <= 1 Then Out.FailBoltInteraction = False Else Out.FailBoltInteraction = True

                ' Bearing resistance for shear along the height, one pass per bolt row: the upper
                ' row, the web rows, then the lower row.
                Dim FkFcheck As Double
                FkFcheck = 0
                Dim ix As Integer
                For ix = 1 To .BasePlate.RowsBeside + 2
                    Dim a_d04 As Double
                    ' A row at the loaded edge uses its end distance over three d0, and other rows
                    ' use the spacing version minus one quarter. For example e2up 60 and d0 22
                    ' give 0.909.
                    If ix = 1 And L.Vedz > 0 Then
                        a_d04 = .BasePlate.e2up / (3 * .Bolts.d0)
                    ElseIf ix = 2 + .BasePlate.RowsBeside And L.Vedz < 0 Then
                        a_d04 = .BasePlate.e2tonosbelow / (3 * .Bolts.d0)
                    Else
                        Dim e2 As Double
                        If L.Vedz > 0 Then
                            If ix = 2 Then
                                e2 = .BasePlate.e2tonosup + .Column.tf + .BasePlate.e2beside
                            ElseIf ix = 1 + .BasePlate.RowsBeside Then
                                e2 = (.Column.h - 2 * .Column.tf) / (.BasePlate.RowsBeside - 1)
                            End If
                        Else
                            If ix = 2 Then
                                e2 = (.Column.h - 2 * .Column.tf) / (.BasePlate.RowsBeside - 1)
                            ElseIf ix = 1 + .BasePlate.RowsBeside Then
                                e2 = .BasePlate.e2below + .Column.tf + .BasePlate.e2tonosbeside
                            End If
                        End If
                        a_d04 = (e2 / (3 * .Bolts.d0)) - 1 / 4
                    End If
                    Dim bas_d0 As Double
                    ' The factor is the smallest of the distance ratio, fub over fu, and 1.
                    bas_d0 = Math.Min(Math.Min(a_d04, .Bolts.fub / .BasePlate.fu), 1)
                    Dim klaB As Double
                    ' The upper row uses its own spacing only with more than two columns,
                    ' otherwise it falls into the two-bolt branch. With spacing 150 and d0 22 the
                    ' formula gives 7.85, capped at 2.5, and the term is multiplied by the bolts
                    ' in the row.
                    If ix = 1 And .BasePlate.ColumnsUp > 2 Then
                        Dim e1x As Double
                        e1x = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos) / (.BasePlate.ColumnsUp - 1)
                        klaB = Math.Min(1.4 * e1x / .Bolts.d0 - 1.7, 2.5)
                        FkFcheck += .BasePlate.ColumnsUp * klaB * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2
                    ElseIf ix = .BasePlate.RowsBeside + 2 Then
                        Dim e1x As Double
                        e1x = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos) / (.BasePlate.ColumnsBelow - 1)
                        klaB = Math.Min(1.4 * e1x / .Bolts.d0 - 1.7, 2.5)
                        FkFcheck += .BasePlate.ColumnsBelow * klaB * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2
                    Else
                        ' Web rows count two bolts, whose coefficient is limited by the smaller of
                        ' the two side edge distances.
                        klaB = Math.Min(2.8 * .BasePlate.e1 / .Bolts.d0 - 1.7, Math.Min(2.8 * .BasePlate.e1tonos / .Bolts.d0 - 1.7, 2.5))
                        FkFcheck += 2 * klaB * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2
                    End If
                Next
                ' Oversize holes reduce the total bearing resistance by 20 percent.
                If .Bolts.OversizeHoles Then FkFcheck *= 0.8

                Out.BearingStrength = Math.Abs(FkFcheck)
                ' Utilisation is the magnitude of the shear along the height over the bearing
                ' resistance.
                Out.BearingCapacity = Math.Abs(Math.Abs(L.Vedz / Out.BearingStrength))


                ' Bearing for shear across the width: each upper and lower row bolt adds one term
                ' and each web row adds two.
                Dim FkFcheckyy As Double
                FkFcheckyy = 0


                Dim u As Integer
                For u = 1 To .BasePlate.ColumnsUp
                    Dim a_d04 As Double
                    ' The first bolt in the row faces positive shear and the last faces negative
                    ' shear; those use the end distance, while the rest use the bolt spacing.
                    If u = 1 And L.Vedy > 0 Then
                        a_d04 = .BasePlate.e1 / (3 * .Bolts.d0)
                    ElseIf u = .BasePlate.ColumnsUp And L.Vedy < 0 Then
                        a_d04 = .BasePlate.e1tonos / (3 * .Bolts.d0)
                    Else
                        Dim e2 As Double
                        e2 = (.BasePlate.width - .BasePlate.e1tonos - .BasePlate.e1) / (.BasePlate.ColumnsUp - 1)
                        a_d04 = (e2 / (3 * .Bolts.d0)) - 1 / 4
                    End If
                    Dim bas_d0 As Double
                    bas_d0 = Math.Min(Math.Min(a_d04, .Bolts.fub / .BasePlate.fu), 1)
                    Dim klaB As Double
                    ' The perpendicular coefficient uses the row's edge distance e2up, capped at
                    ' 2.5.
                    klaB = Math.Min(2.8 * .BasePlate.e2up / .Bolts.d0 - 1.7, 2.5)

                    FkFcheckyy += klaB * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2
                Next


                For u = 1 To .BasePlate.ColumnsBelow
                    Dim a_d04 As Double
                    If u = 1 And L.Vedy > 0 Then
                        a_d04 = .BasePlate.e1 / (3 * .Bolts.d0)
                    ElseIf u = .BasePlate.ColumnsBelow And L.Vedy < 0 Then
                        a_d04 = .BasePlate.e1tonos / (3 * .Bolts.d0)
                    Else
                        Dim e2 As Double
                        e2 = (.BasePlate.width - .BasePlate.e1tonos - .BasePlate.e1) / (.BasePlate.ColumnsBelow - 1)
                        a_d04 = (e2 / (3 * .Bolts.d0)) - 1 / 4

                    End If
                    Dim bas_d0 As Double
                    bas_d0 = Math.Min(Math.Min(a_d04, .Bolts.fub / .BasePlate.fu), 1)
                    Dim klaB As Double
                    klaB = Math.Min(2.8 * .BasePlate.e2tonosbelow / .Bolts.d0 - 1.7, 2.5)
                    FkFcheckyy += klaB * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2
                Next

                ' For web rows the end distance is e1 or e1tonos, depending on the sign of the
                ' shear.
                For u = 1 To .BasePlate.RowsBeside
                    Dim a_d04 As Double

                    If L.Vedy > 0 Then
                        a_d04 = .BasePlate.e1 / (3 * .Bolts.d0)
                    Else
                        a_d04 = .BasePlate.e1tonos / (3 * .Bolts.d0)
                    End If
                    Dim bas_d0 As Double

                    Dim e_2 As Double
                    ' With a single web row the huge spacing lets the minimum below pick the end
                    ' distance.
                    e_2 = 10000000000
                    If .BasePlate.RowsBeside > 1 Then e_2 = ((.Column.h - 2 * .Column.tf) / (.BasePlate.RowsBeside - 1))


                    Dim a_min As Double
                    ' The first and last web rows are limited by the distance to the flange or by
                    ' the row spacing; inner rows use the spacing alone.
                    If u = 1 Then
                        a_min = Math.Min(.BasePlate.e2tonosup + .Column.tf + .BasePlate.e2beside, e_2)
                    ElseIf u = .BasePlate.RowsBeside Then
                        a_min = Math.Min(.BasePlate.e2below + .Column.tf + .BasePlate.e2tonosbeside, e_2)
                    Else
                        a_min = e_2
                    End If

                    Dim Klaa As Double
                    Klaa = Math.Min(2.8 * a_min / .Bolts.d0 - 1.7, 2.5)
                    bas_d0 = Math.Min(Math.Min(a_d04, .Bolts.fub / .BasePlate.fu), 1)
                    FkFcheckyy += Klaa * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2

                    ' The second bolt of each pair uses the gap between the pair as its distance.
                    a_d04 = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos) / (3 * .Bolts.d0) - 1 / 4
                    bas_d0 = Math.Min(Math.Min(a_d04, .Bolts.fub / .BasePlate.fu), 1)
                    FkFcheckyy += Klaa * bas_d0 * .BasePlate.fu * .Bolts.d0 * .BasePlate.thickness / .gamaM2

                Next
                If .Bolts.OversizeHoles Then FkFcheckyy *= 0.8

                Out.BearingStrength_yy = Math.Abs(FkFcheckyy)
                Out.Bearing_yyCapacity = Math.Abs(Math.Abs(L.Vedy / Out.BearingStrength_yy))


                'IF BASE PLATE HAS STIFFENERS
                If .UseOfStiffeners_yy Or .UseOfStiffeners_zz Then
                    ' The stiffeners' shares of axial force and moment are found from their area
                    ' and inertia relative to the column's.
                    Dim AomegaC, Iomegay, Iomegaz, Atrimetalliay, Atrimetalliaz, I_trimetalliay, A_trimetalliaz, I_trimetalliaz As Double
                    AomegaC = .Column.Area
                    Iomegay = .Column.Iy
                    Iomegaz = .Column.Iz
                    If .SectionType = 1 Then
                        ' H or I section
                        Atrimetalliay = 2 * .tst * .BasePlate.height
                        I_trimetalliay = 2 * .tst * (.BasePlate.h_over + .Column.h / 2) ^ 3 / 3 + 2 * .tst * (.BasePlate.height - .BasePlate.h_over - .Column.h / 2) ^ 3 / 3
                        Atrimetalliaz = 2 * (Atrimetalliay / 2) * (.Column.b / 2) ^ 2
                    Else
                        Atrimetalliay = 2 * .tst * (.BasePlate.height - .Column.h)
                        I_trimetalliay = 2 * (.tst * .BasePlate.h_over ^ 3 / 3 + .tst * .BasePlate.h_over * (.Column.h / 2) ^ 2) + 2 * (.tst * (.BasePlate.height - .Column.h - .BasePlate.h_over) ^ 3 / 3 + .tst * (.BasePlate.height - .Column.h - .BasePlate.h_over) * (.Column.h / 2) ^ 2)

                        Atrimetalliaz = 2 * (Atrimetalliay / 2) * (.Column.b / 2) ^ 2
                    End If
                    Dim Atrimetalliaw As Double
                    Atrimetalliaw = 2 * .tst * (.BasePlate.width - .Column.b)
                    A_trimetalliaz = 2 * (Atrimetalliaw / 2) * (.Column.h / 2) ^ 2
                    I_trimetalliaz = 2 * (.tst * .BasePlate.b_over ^ 3 / 3 + .tst * .BasePlate.b_over * (.Column.b / 2) ^ 2) + 2 * (.tst * (.BasePlate.width - .Column.b - .BasePlate.b_over) ^ 3 / 3 + .tst * (.BasePlate.width - .Column.b - .BasePlate.b_over) * (.Column.b / 2) ^ 2)

                    Dim moment2stif_yy, moment2stif_zz As Double
                    ' Each stiffener set takes the fraction of the moment given by its inertia
                    ' over the summed terms, halved between the two sides. The moment is
                    ' multiplied by 1000 as elsewhere.
                    moment2stif_yy = I_trimetalliay / (A_trimetalliaz + I_trimetalliay + Iomegay) * L.Medy * 1000 / 2
                    moment2stif_zz = I_trimetalliaz / (I_trimetalliaz + Atrimetalliaz + Iomegaz) * L.Medz * 1000 / 2

                    ' now we have to see with which force the stiffeners will be stressed
                    Dim Npartytimetalliay As Double
                    ' Axial shares are split by area in the same way and also halved.
                    Npartytimetalliay = Atrimetalliay / (AomegaC + Atrimetalliay + Atrimetalliaw) * L.Ned / 2
                    Dim Npartztimetalliaz As Double
                    Npartztimetalliaz = Atrimetalliaw / (AomegaC + Atrimetalliay + Atrimetalliaw) * L.Ned / 2
                    Dim tlim, aomegacal, bomegacal, mastigosbetadC As Double

                    ' tlim is compared with plate thickness to decide which of the two formulas
                    ' for the first moments below applies.
                    tlim = (0.5 * .BasePlate.width * .BasePlate.thickness + .tst * .hst) / (2 * .BasePlate.width)
                    Dim epsilon235 As Double
                    ' Equals 1 for a plate fy of 0.235 in the scaled units; 0.355 gives 0.814.
                    epsilon235 = Math.Sqrt(0.235 / .BasePlate.fy)

                    Dim limlow, limhigh As Double
                    ' When tlim exceeds the plate thickness the slenderness limits are divided by
                    ' x1; otherwise they are 9 and 10 times epsilon235.
                    If tlim > .BasePlate.thickness Then
                        Dim dlim As Double
                        If SectionType = 1 Then
                            dlim = (.tst * (.hst + 0.5 * .BasePlate.thickness) + 1.5 * .tst * .BasePlate.thickness - 0.5 * .BasePlate.width * .BasePlate.thickness) / (2 * .Column.tw)
                        ElseIf SectionType = 2 Then
                            dlim = (.tst * (.hst + 0.5 * .BasePlate.thickness) + 1.5 * .tst * .BasePlate.thickness - 0.5 * .BasePlate.width * .BasePlate.thickness) / (4 * .Column.tw)
                        End If
                        Dim x1 As Double
                        x1 = (dlim - .BasePlate.thickness) / (.hst + .BasePlate.thickness - dlim)
                        limlow = 9 * epsilon235 / x1
                        limhigh = 10 * epsilon235 / x1
                    Else
                        limlow = 9 * epsilon235
                        limhigh = 10 * epsilon235
                    End If

                    Dim e2 As Double
                    Dim CRITERIA As Double
                    ' afT over stiffener thickness sorts the stiffener into class 1 below limlow,
                    ' class 2 below limhigh, and otherwise class 3 or 4 against FINALLIMIT. For
                    ' example epsilon235 of 1, afT 100 and tst 12 give 8.33, which is class 1.
                    CRITERIA = afT / .tst
                    Dim bstif_beton As Integer
                    If CRITERIA < limlow Then
                        bstif_beton = 1
                    ElseIf CRITERIA < limhigh Then
                        bstif_beton = 2
                    Else

                        ' e2 is set only in this branch, and only classes 3 and 4, which this
                        ' branch produces, reach the branch below that reads it.
                        e2 = (.tst * .hst * (0.5 * .hst + .BasePlate.thickness) + 0.25 * .BasePlate.width * .BasePlate.thickness * .BasePlate.thickness) / (.tst * .hst + 0.5 * .BasePlate.width * .BasePlate.thickness)

                        Dim a_Stiffener As Double
                        a_Stiffener = e2 - .BasePlate.thickness
                        Dim c_Stiffener As Double
                        c_Stiffener = .hst - a_Stiffener
                        Dim tga As Double
                        tga = -(a_Stiffener - .ast_plate * Math.Sqrt(2)) / c_Stiffener
                        Dim CH As Double
                        CH = 0.57 - 0.21 * tga

                        Dim FINALLIMIT As Double
                        FINALLIMIT = 21 * epsilon235 * Math.Sqrt(CH)

                        If CRITERIA < FINALLIMIT Then
                            bstif_beton = 3
                        Else
                            bstif_beton = 4
                        End If
                    End If

                    ' Classes 1 and 2 take the stiffener's moment strength from first moments of
                    ' area about the level tlim, multiplied by fy over gamaM0.
                    If bstif_beton = 1 Or bstif_beton = 2 Then
                        If tlim > .BasePlate.thickness Then

                            aomegacal = (.hst + .BasePlate.thickness - tlim) ^ 2 * .tst / 2
                            bomegacal = 0
                            mastigosbetadC = 0
                        Else

                            aomegacal = (0.5 * .hst + .BasePlate.thickness - tlim) * .tst * .hst
                            bomegacal = (.BasePlate.thickness - tlim) ^ 2 * 0.25 * .BasePlate.width
                            mastigosbetadC = tlim ^ 2 * 0.25 * .BasePlate.width

                        End If
                        Dim PLimy, NomegaCPartTotal As Double
                        ' Limit force of the stiffener web, hst times tst times fy over root 3 and
                        ' gamaM0; the ratio of the axial share to it decides the reduction.
                        PLimy = .hst * .tst * StiffenerfyWELD / (Math.Sqrt(3) * .gamaM0)
                        Dim P_ON_PLima, P_ON_PLimb As Double
                        P_ON_PLima = Npartytimetalliay / PLimy
                        P_ON_PLimb = Npartztimetalliaz / PLimy
                        Dim RmrStiffeneryy, RmrStiffenerzz As Double
                        ' Below half the limit there is no reduction. Above it the strength is
                        ' multiplied by 1 minus (2 times the ratio minus 1) squared, so a ratio of
                        ' 0.75 keeps 75 percent.
                        If P_ON_PLima < 0.5 Then
                            NomegaCPartTotal = aomegacal + bomegacal + mastigosbetadC
                            RmrStiffeneryy = NomegaCPartTotal * StiffenerfyWELD / .gamaM0
                        Else
                            Dim bmkry1 As Double
                            bmkry1 = (2 * P_ON_PLima - 1) ^ 2
                            If tlim > .BasePlate.thickness Then
                                RmrStiffeneryy = Math.Abs(((aomegacal + bomegacal) * (1 - bmkry1) + mastigosbetadC) * StiffenerfyWELD / .gamaM0)
                            Else
                                RmrStiffeneryy = Math.Abs((bomegacal + mastigosbetadC + aomegacal * (1 - bmkry1)) * StiffenerfyWELD / .gamaM0)
                            End If
                        End If
                        If P_ON_PLimb < 0.5 Then
                            NomegaCPartTotal = aomegacal + bomegacal + mastigosbetadC
                            RmrStiffenerzz = NomegaCPartTotal * StiffenerfyWELD / .gamaM0
                        Else
                            Dim bmkry2 As Double
                            bmkry2 = (2 * P_ON_PLimb - 1) ^ 2
                            If tlim > .BasePlate.thickness Then
                                RmrStiffenerzz = Math.Abs(((aomegacal + bomegacal) * (1 - bmkry2) + mastigosbetadC) * StiffenerfyWELD / .gamaM0)
                            Else
                                RmrStiffenerzz = Math.Abs((bomegacal + mastigosbetadC + aomegacal * (1 - bmkry2)) * StiffenerfyWELD / .gamaM0)
                            End If
                        End If

                        Out.StiffeneryyMomentStrength = RmrStiffeneryy
                        Out.StiffenerzzMomentStrength = RmrStiffenerzz
                        ' Utilisation of each stiffener is its moment share over its moment
                        ' strength.
                        Out.StiffeneryyMomentCapacity = Math.Abs(moment2stif_yy / RmrStiffeneryy)
                        Out.StiffenerzzMomentCapacity = Math.Abs(moment2stif_zz / RmrStiffenerzz)
                    Else

                        ' Classes 3 and 4 use an elastic modulus: the inertia of stiffener plus
                        ' plate strip over hst, with the same axial reduction rule.
                        Dim Iw, Iomegaw, istiffcalc, EEEE As Double
                        Iw = .tst * (.hst ^ 3)
                        Iomegaw = 0.5 * .BasePlate.width * (e2 ^ 3)
                        EEEE = 0.5 * .BasePlate.width - .tst
                        istiffcalc = (Iw + Iomegaw - EEEE * (e2 - .BasePlate.thickness) ^ 3) / 3
                        Dim wmax As Double
                        wmax = istiffcalc / .hst

                        Dim PLimy, P_ON_PLimy, P_ON_PLimz As Double
                        PLimy = .hst * .tst * StiffenerfyWELD / (Math.Sqrt(3) * .gamaM0)

                        P_ON_PLimy = Npartytimetalliay / PLimy


                        If P_ON_PLimy < 0.5 Then
                            Out.StiffeneryyMomentStrength = Math.Abs(wmax * StiffenerfyWELD / .gamaM0)
                        Else
                            Dim bmkry1 As Double
                            bmkry1 = (2 * P_ON_PLimy - 1) ^ 2
                            Out.StiffeneryyMomentStrength = Math.Abs(wmax * (1 - bmkry1) * StiffenerfyWELD / .gamaM0)
                        End If
                        Out.StiffeneryyMomentCapacity = Math.Abs(moment2stif_yy / Out.StiffeneryyMomentStrength)
                        P_ON_PLimz = Npartztimetalliaz / PLimy
                        If P_ON_PLimz < 0.5 Then
                            Out.StiffenerzzMomentStrength = Math.Abs(wmax * StiffenerfyWELD / .gamaM0)

                        Else
                            Dim bmkry2 As Double
                            bmkry2 = (2 * P_ON_PLimz - 1) ^ 2
                            Out.StiffenerzzMomentStrength = Math.Abs(wmax * (1 - bmkry2) * StiffenerfyWELD / .gamaM0)
                        End If

                        Out.StiffenerzzMomentCapacity = Math.Abs(moment2stif_zz / Out.StiffenerzzMomentStrength)

                    End If
                End If

                'PROCEDURE TO COLLECT FAILS
                If Out.BearingCapacity > 1 Or Out.BoltTensionCapacity > 1 Or Out.CircPlateAnchorageCapacity > 1 Or Out.FlangeWeldCapacity > 1 Or Out.MomentyCapacity > 1 Or Out.MomentzCapacity > 1 Or Out.SquarePlateAnchorageCapacity > 1 Or Out.ConcreteInCompressionStressCapacity > 1 Or Out.StiffeneryyMomentCapacity > 1 Or Out.StiffenerzzMomentCapacity > 1 Or Out.WeldsBetweenPlateAndColumn_Capacity > 1 Or Out.WeldsBetweenPlateAndStiffenersy_Capacity > 1 Or Out.WeldsBetweenPlateAndStiffenersz_Capacity > 1 Or Out.WeldsBetweenStiffeneryyAndColumnCapacity > 1 Or Out.WeldsBetweenStiffenerzzAndColumnCapacity > 1 Or Out.FailAnchorageLength Or Out.FailBoltInteraction Or Out.ConeCapacity > 1 Or Out.SplittingCapacity > 1 Or Out.PryoutCapacity > 1 Or Out.EdgeCapacityVyy > 1 Or Out.EdgeCapacityVzz > 1 Then Out.ComboFails = True
                ' Out is added after the fail flag is set, and the saved loads are then written
                ' back to the load case.
                Outputs.Add(Out)
                L.Vedy = Vyed
                L.Vedz = Vxed

                L.Ned = Ned
                ' Undoes the 1e-10 substitution, so a case that came in with zero axial force
                ' leaves with zero.
                If L.Ned = 0.0000000001 Then L.Ned = 0
            Next
            ' Reverses every scaling made before the loop, in the same members, so Data holds the
            ' input units again.
            .BasePlate.fu *= 1000
            .BasePlate.fy *= 1000

            .Column.fu *= 1000
            .Column.fy *= 1000
            .Bolts.fub *= 1000
            .Bolts.fyb *= 1000

            .Column.h *= Math.Sin(Math.PI * .degreesxz / 180)

            .Column.tf *= Math.Sin(Math.PI * .degreesxz / 180)

            .Column.b *= Math.Sin(Math.PI * .degreesxy / 180)

            .Column.tw *= Math.Sin(Math.PI * .degreesxy / 180)


            .Lc /= 1000
        End With
    End Sub
    Private SectionType As Integer

    ''' <summary>
    ''' Rotational stiffness from the lever arm zt plus zc, the tension stiffness kt, the
    ''' compression stiffness kc and the eccentricity m = M/N. A factor f softens the result once
    ''' the resultant moment passes two thirds of Mrd.
    ''' </summary>
    Private Function Sj(ByVal Es As Double, ByVal zt As Double, ByVal zc As Double, ByVal Ned As Double, _
                ByVal Mx As Double, ByVal My As Double, ByVal Mrd As Double, _
                ByVal kc As Double, ByVal kt As Double) As Double
        Dim _Neutral_ky As Double
        ' The direction of bending follows My, or Mx when My is exactly zero.
        Dim _My_plus As Boolean = My > 0
        If My = 0 Then _My_plus = Mx > 0
        Dim d_total, m, f, Med As Double
        d_total = zt + zc
        Med = Math.Sqrt(Mx ^ 2 + My ^ 2)
        ' Above two thirds of Mrd, f is (1.5 Med/Mrd)^2.7, so Med at 0.8 Mrd gives about 1.64.
        If Med <= 2 / 3 * Mrd Then
            f = 1
        Else
            f = (1.5 * Med / Mrd) ^ 2.7
        End If
        ' Med takes the bending direction so that m = Med/Ned carries the sign of the
        ' eccentricity. Calculate passes the negated load-case axial force.
        If Not _My_plus Then Med = Math.Abs(Med) * -1
        m = Med / Ned
        If kt > 0 Then
            ' With kt positive, four eccentricity ranges pick the springs. Large eccentricity
            ' beyond zt, or beyond -zc for non-positive Ned, uses both springs in series with a
            ' shifted neutral point. For example kt equal to kc, zt 200 and zc 150 give a shift of
            ' -25, so m = 400 multiplies the stiffness by 400/375.
            If (Ned > 0 And m > zt) Or (Ned <= 0 And m <= -zc) Then
                _Neutral_ky = (zc * kc - zt * kt) / (kt + kc)
                Sj = Es * d_total ^ 2 / (f * (1 / kt + 1 / kc)) * (m / (m + _Neutral_ky))
            ElseIf (Ned > 0 And m > 0 And m < zt) Or (Ned > 0 And m > -zt And m <= 0) Then
                _Neutral_ky = 0
                Sj = Es * d_total ^ 2 / (f * (1 / kt)) * (m / (m + _Neutral_ky))
            ElseIf (Ned > 0 And m <= -zt) Or (Ned <= 0 And m > zc) Then
                _Neutral_ky = (zt * kt - zc * kc) / (kc + kt)
                Sj = Es * d_total ^ 2 / (f * (1 / kt + 1 / kc)) * (m / (m + _Neutral_ky))
            Else
                _Neutral_ky = 0
                Sj = Es * d_total ^ 2 / (f * (1 / kc)) * (m / (m + _Neutral_ky))
            End If
        Else
            ' With no tension stiffness only the compression spring counts.
            _Neutral_ky = 0
            Sj = Es * d_total ^ 2 / (f * (1 / kc)) * (m / (m + _Neutral_ky))
        End If
    End Function
    ''' <summary>
    ''' Tension resistance of one bolt from its T-stub; k15 and k16 receive the plate and bolt
    ''' stiffness coefficients. A bolt not in tension returns 0 without touching them; a bolt
    ''' beside the flanges that carries no tension returns 0 with both at 0.
    ''' </summary>
    Private Function GetBoltTensionStrength(ByVal bolt As Bolt, ByRef k15 As Double, ByRef k16 As Double) As Double
        If bolt.UnderTension = False Then Return 0
        k15 = 0 : k16 = 0
        Dim FRt, _m As Double
        With Data
            Dim NoOfBolts As Integer
            ' Total bolt count, used to find where the lower group starts in the creation order.
            NoOfBolts = .BasePlate.RowsUp * .BasePlate.ColumnsUp + .BasePlate.RowsBeside * .BasePlate.ColumnsBeside + .BasePlate.RowsBelow * .BasePlate.ColumnsBelow
            Dim tstub As Double
            ' SELECT EDGE ROW UP
            If bolt.number < .BasePlate.ColumnsUp Then
                ' An upper bolt counts only with zz stiffeners or when its y lies inside the
                ' column width band.
                If .UseOfStiffeners_zz Or (bolt.y <= (.BasePlate.width / 2 - .BasePlate.b_over) And bolt.y >= (-.BasePlate.width / 2 + (.BasePlate.width - .BasePlate.b_over - .Column.b))) Then

                    Dim Inner, first, last As Boolean
                    first = False : last = False : Inner = False

                    ' The first and last bolts of the upper row are flagged, and the flag goes to
                    ' TStub_bolt as edge_bolt.
                    If bolt.number = 0 Then
                        first = True
                        Inner = True
                    End If
                    If bolt.number = .BasePlate.ColumnsUp - 1 Then
                        last = True
                        Inner = True
                    End If
                    tstub = TStub_bolt(Inner, first, last, True, False, False, False, False, FRt, _m)
                Else : Return 0
                End If
                ' SELECT EDGE ROW DOWN'
            ElseIf bolt.number < NoOfBolts - .BasePlate.ColumnsBelow * .BasePlate.RowsBelow Then
                Dim outter, outter_row, first, last As Boolean
                outter = False
                If .Column.isO Then
                    outter = False
                ElseIf bolt.y <= (.BasePlate.width / 2 - .BasePlate.b_over) And bolt.y >= (-.BasePlate.width / 2 + (.BasePlate.width - .BasePlate.b_over - .Column.b)) Then
                    outter = True
                End If
                outter_row = False : last = False
                ' The first web pair, numbers ColumnsUp and ColumnsUp+1, are flagged as the first
                ' web row.
                If bolt.number = .BasePlate.ColumnsUp Or bolt.number = .BasePlate.ColumnsUp + 1 Then
                    outter_row = True
                End If
                ' The last web pair, just before the lower group, is flagged as the last web row.
                If bolt.number = NoOfBolts - .BasePlate.ColumnsBelow * .BasePlate.RowsBelow - 1 Or bolt.number = NoOfBolts - .BasePlate.ColumnsBelow * .BasePlate.RowsBelow - 2 Then
                    last = True
                End If
                ' first alternates along the numbers after ColumnsUp, so within each pair the bolt
                ' created first is True and its partner False. With ColumnsUp 3, bolt 3 is True,
                ' bolt 4 False and bolt 5 True.
                first = True
                For ictr As Integer = .BasePlate.ColumnsUp + 1 To bolt.number

                    If first Then
                        first = False
                    Else
                        first = True
                    End If
                Next

                ' All web bolts are treated as edge bolts. first selects the e1 side and its
                ' negation the e1tonos side, and the column-band test enables the stiffened-web
                ' case.
                tstub = TStub_bolt(True, first, Not first, False, False, outter_row, last, outter, FRt, _m)

                ' SELECT EDGE ROW BESIDE WEB
            ElseIf .UseOfStiffeners_zz Or (bolt.y <= (.BasePlate.width / 2 - .BasePlate.b_over) And bolt.y >= (-.BasePlate.width / 2 + (.BasePlate.width - .BasePlate.b_over - .Column.b))) Then
                Dim last_2, last_1, outter_first_row, stiffened_web_bolts As Boolean
                last_2 = False : last_1 = False : outter_first_row = False : stiffened_web_bolts = False
                ' The first bolt of the lower group and the very last bolt are flagged; the
                ' stiffened-web flag is always False here.
                If bolt.number = NoOfBolts - .BasePlate.ColumnsBelow * .BasePlate.RowsBelow Then
                    last_2 = True
                    last_1 = True
                End If
                If bolt.number = NoOfBolts - 1 Then
                    outter_first_row = True
                    last_1 = True
                End If
                tstub = TStub_bolt(last_1, last_2, outter_first_row, False, True, False, False, stiffened_web_bolts, FRt, _m)
            Else : Return 0
            End If
            Dim leff1, elongationLength, Bp As Double
            ' Elongation length adds eight bolt diameters to the grout, plate, washer and half-nut
            ' thicknesses. For example d 20, tg 30, t 25, tw 4 and tn 16 give 227.
            leff1 = 8 * .Bolts.d

            elongationLength = leff1 + .tg + .BasePlate.thickness + .Bolts.tw + (.Bolts.tn / 2)
            ' The effective length returned by TStub_bolt and the lever _m give the limit Bp.
            ' Comparing the elongation length with it picks one of two pairs of stiffness
            ' coefficients.
            Bp = 8.8 * _m ^ 3 * .Bolts.BoltEffectiveArea / (tstub * .BasePlate.thickness ^ 3)
            If elongationLength <= Bp Then
                k15 = 0.85 * tstub * .BasePlate.thickness ^ 3 / _m ^ 3
                k16 = 1.6 * .Bolts.BoltEffectiveArea / elongationLength
            Else
                k15 = 0.425 * tstub * .BasePlate.thickness ^ 3 / _m ^ 3
                k16 = 2 * .Bolts.BoltEffectiveArea / elongationLength
            End If
            ' The tension strength comes back from TStub_bolt through the ByRef argument FRt.
            Return FRt
        End With
    End Function
    ''' <summary>
    ''' Interpolates a coefficient from nine fitted curves. For each entry of ArrayOfbeta, curve i
    ''' gives a lamda1 value a + b*lamda2/(1+(c*lamda2)^D)^(1/D). The coefficient is then linearly
    ''' interpolated between the neighbouring curves that bracket lamda1.
    ''' </summary>
    Private Function Calculate_aCoefficient(ByVal lamda1 As Double, ByVal lamda2 As Double) As Double
        Dim belowvalue As Double
        Dim NewArray(8, 1) As Double
        Dim ArrayOfa As Double()
        ArrayOfa = New Double() {0.9625419, 0.9636739, 0.9726341, 0.9496498, 0.9785034, 0.9637229, 0.9946669, 1.2055126, 1.2265766}
        Dim ArrayOfb As Double()
        ArrayOfb = New Double() {-3.6454601, -2.6572564, -1.9932994, -1.480309, -1.1933579, -0.7743167, -0.7516043, -3.8888717, -3.2360189}
        Dim ArrayOfc As Double()
        ArrayOfc = New Double() {5.0308278, 3.9919931, 3.2341635, 2.6267325, 2.3203117, 1.9115241, 1.9434759, 7.1149599, 6.2854489}
        Dim ArrayOfD As Double()
        ArrayOfD = New Double() {3.0586037, 2.9602062, 2.7782066, 3.1078904, 2.9238812, 2.9607118, 1.9056765, 0.9088292, 1.0927973}
        Dim ArrayOfbeta As Double()
        ArrayOfbeta = New Double() {8, 7, 2 * Math.PI, 6, 5.5, 5, 4.75, 4.5, 4.45}
        ' Row i pairs a coefficient with the lamda1 value its curve gives at this lamda2.
        For i As Integer = 1 To 9
            NewArray(i - 1, 0) = ArrayOfbeta(i - 1)
            NewArray(i - 1, 1) = ArrayOfa(i - 1) + ArrayOfb(i - 1) * lamda2 / (1 + (ArrayOfc(i - 1) * lamda2) ^ ArrayOfD(i - 1)) ^ (1 / ArrayOfD(i - 1))
        Next

        Dim abovevalue As Double
        For i As Integer = 1 To 9
            abovevalue = NewArray(i - 1, 1)
            If i < 9 Then belowvalue = NewArray(i, 1)
            ' Above the last curve the last coefficient is returned and below the first curve the
            ' first; if no test matches, VB returns the Double default of 0.
            If lamda1 > NewArray(8, 1) Then Return NewArray(8, 0)
            If lamda1 < NewArray(0, 1) Then Return NewArray(0, 0)
            If lamda1 = NewArray(i - 1, 1) Then Return NewArray(i - 1, 0)
            If i >= 1 And i < 9 Then
                ' Linear interpolation between curve i and curve i+1 when lamda1 lies strictly
                ' between their values; lamda1 halfway between them gives the mean of the two
                ' coefficients.
                If lamda1 > abovevalue And lamda1 < belowvalue Then Return NewArray(i - 1, 0) + (lamda1 - abovevalue) * (NewArray((i), 0) - NewArray(i - 1, 0)) / (belowvalue - abovevalue)
            End If
        Next
    End Function


    ''' <summary>
    ''' Cleared at the start of each load case, written by Calculate at each sweep step that
    ''' brackets Ned, and passed to CheckAnchorage for that load case.
    ''' </summary>
    Dim MaxTensionForceOfOneBolt, TotalTensionForceOfBolts As Double

    ''' <summary>
    ''' Returns the effective length of one bolt's T-stub, and through Ft and _m its tension
    ''' strength and lever arm. The flags pick the geometry: a row over the left or right flange, or
    ''' a web row, optionally stiffened.
    ''' </summary>
    Private Function TStub_bolt(ByVal edge_bolt As Boolean, ByVal up_bolt As Boolean, ByVal down_bolt As Boolean, ByVal row_over_flange_left As Boolean, ByVal row_over_flange_right As Boolean, ByVal fisrt_row_in_web As Boolean, ByVal last_row_in_web As Boolean, ByVal stiffened_web_bolts As Boolean, Optional ByRef Ft As Double = 0, Optional ByRef _m As Double = 0) As Double
        Dim length_pt, leff1TStub, a, b, e_1, w, roi, length_py, p, n, a_edge As Double
        Dim r As Double
        Dim leff1, leff2 As Double
        With Data
            ' Flange rows take a from the row's edge distance and e_1 from the distance to the
            ' flange less 0.8 root 2 times the weld throat. For example 60 and afl 8 give 50.95.
            If row_over_flange_left Then
                a = .BasePlate.e2up
                e_1 = .BasePlate.e2tonosup - 0.8 * Math.Sqrt(2) * .afl

            Else
                a = .BasePlate.e2tonosbelow
                e_1 = .BasePlate.e2below - 0.8 * Math.Sqrt(2) * .afl

            End If
            ' n is the span between the outer bolts of a row and b is half of it.
            n = .BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos

            b = n / 2
            ' a_edge is the side edge distance on the side the bolt sits.
            If up_bolt Then a_edge = .BasePlate.e1 Else a_edge = .BasePlate.e1tonos
            ' r is set only for the first or last web row; in any other case it keeps the default
            ' 0.
            If fisrt_row_in_web Then
                r = .BasePlate.e2beside - 0.8 * Math.Sqrt(2) * .afl

            ElseIf last_row_in_web Then
                r = .BasePlate.e2tonosbeside - 0.8 * Math.Sqrt(2) * .afl

            End If
            ' The lever p from the web face is measured differently for hollow columns, and both
            ' subtract the web weld.
            If .Column.isO Then
                p = (.BasePlate.width - .BasePlate.e1 - .BasePlate.e1tonos - .Column.b) / 2 - 0.5 * .Column.tw - 0.8 * Math.Sqrt(2) * .aw
            Else
                p = b - 0.5 * .Column.tw - 0.8 * Math.Sqrt(2) * .aw
            End If
            If row_over_flange_left Or row_over_flange_right Then
                ' An edge bolt over a flange takes the smallest of the circular and non-circular
                ' pattern lengths; other bolts use the inner-bolt lengths.
                If edge_bolt Then
                    length_pt = Math.Min(Math.Min(2 * Math.PI * e_1, Math.PI * e_1 + n), Math.PI * e_1 + 2 * a_edge)
                    length_py = Math.Min(Math.Min(4 * e_1 + 1.25 * a, a_edge + 2 * e_1 + 0.625 * a), Math.Min(1 / 2 * .BasePlate.width, 0.5 * n + 2 * e_1 + 0.625 * a))
                Else
                    length_pt = 2 * Math.PI * e_1
                    length_py = 4 * e_1 + 1.25 * a
                End If
                ' The lever is e_1 for flange rows and p for web rows; GetBoltTensionStrength uses
                ' it for the stiffness coefficients.
                _m = e_1
            Else
                If stiffened_web_bolts Then
                    If fisrt_row_in_web Or last_row_in_web Then
                        Dim ro11, ro12 As Double
                        ro11 = p / (p + a_edge)
                        ro12 = r / (p + a_edge)
                        ' First and last stiffened web rows take their pattern factor from
                        ' Calculate_aCoefficient, using p and r over p plus a_edge.
                        roi = Calculate_aCoefficient(ro11, ro12)

                        length_pt = 2 * Math.PI * p
                        length_py = roi * p
                    Else
                        length_pt = 2 * Math.PI * p
                        length_py = 4 * p + 1.25 * a_edge
                    End If
                    ' w is set only for stiffened web bolts; otherwise it stays 0 and the mixed
                    ' mode below reduces to 2 MPL_t2/p.
                    w = Math.Min(Math.Min(.Column.b / 2 - n / 2, .BasePlate.width / 2 - n / 2), 1.25 * p)


                Else
                    length_pt = 2 * Math.PI * p
                    length_py = 4 * p + 1.25 * a_edge
                End If
                _m = p
            End If

            leff1TStub = Math.Min(length_pt, length_py)
            Dim leff12 As Double
            leff12 = length_py
            Dim MPL_t As Double
            ' Plate moment strengths over the smaller pattern length and over the non-circular
            ' length, each 0.25 times leff times t squared times fy over gamaM0.
            MPL_t = 0.25 * leff1TStub * .BasePlate.thickness ^ 2 * .BasePlate.fy / .gamaM0

            Dim MPL_t2 As Double
            MPL_t2 = 0.25 * leff12 * .BasePlate.thickness ^ 2 * .BasePlate.fy / .gamaM0

            Dim FmaxPl, Ftbf, FmaxBf, elongationLength, Bp As Double
            ' The three strengths: plate yielding, plate combined with bolt, and bolt alone.
            FmaxPl = 4 * MPL_t / p
            Ftbf = 0.9 * .Bolts.fub * .Bolts.BoltEffectiveArea / .gamaM2
            FmaxBf = (2 * MPL_t2 + w * Ftbf) / (p + w)

            ' leff2 equals the smaller of the two pattern lengths and is the value returned.
            leff2 = Math.Min(leff1TStub, leff12)
            leff1 = 8 * .Bolts.d

            elongationLength = leff1 + .tg + .BasePlate.thickness + .Bolts.tw + (.Bolts.tn / 2)
            Bp = 8.8 * p ^ 3 * .Bolts.BoltEffectiveArea / (leff2 * .BasePlate.thickness ^ 3)
            ' When the elongation length exceeds Bp, only 2 MPL_t/p and the bolt are compared;
            ' otherwise all three strengths are.
            If elongationLength > Bp Then
                Ft = Math.Min(2 * MPL_t / p, Ftbf)
            Else
                Ft = Math.Min(Math.Min(FmaxPl, FmaxBf), Ftbf)
            End If

            Return leff2
        End With
    End Function

    ''' <summary>
    ''' Anchorage, concrete and edge checks for one load case. Ftbolt is the largest single-bolt
    ''' force, SigmaFtbolts the total bolt tension, and Vzz and Vyy the shears; results go to Out.
    ''' </summary>
    Private Sub CheckAnchorage(ByVal Ftbolt As Double, ByVal SigmaFtbolts As Double, ByVal Vzz As Double, ByVal Vyy As Double)
        With Data
            ' With this option the bolt force is replaced by the bolt's yield resistance, fyb
            ' times BoltArea over gamaM0.
            If Data.CalcAnchorageEKOS Then Ftbolt = Data.Bolts.fyb * Data.Bolts.BoltArea / Data.gamaM0
            Dim kap1 As Double = Math.Max(1.2 / (.Bolts.fyb / .Bolts.fub), 1.4)

            Dim klaSplit As Double
            ' klaSplit is at least 1.25 in the first branch; for example fyb over fub of 0.6 gives
            ' 1.67.
            If .Bolts.fub <= 800 And (.Bolts.fyb / .Bolts.fub) <= 0.8 Then
                klaSplit = Math.Max(.Bolts.fub / .Bolts.fyb, 1.25)
            Else : klaSplit = 1.5
            End If

            Dim GMc, GMSc, GMSp, GMs As Double
            ' Products of the fixed factors: gMut is 2.16 and gMlt is 1.8.
            GMc = 1.5
            GMSc = 1.2
            GMSp = 1.2
            GMs = 1
            Dim gMut, gMlt As Double
            gMut = GMc * GMSc * GMSp
            gMlt = GMc * GMSc * GMs

            'COMMON VARIABLES
            Dim fcktext As Double
            ' fcktext is read from characters five and six of ConcreteQuality, unscaled, and feeds
            ' the square-root terms of the cone and edge strengths.
            fcktext = CDbl(Data.ConcreteQuality.Substring(4, 2))


            Dim fck As Double
            fck = CDbl(Data.ConcreteQuality.Substring(1, 2)) / 1000
            Dim Fctm, FctdU, FctdL As Double
            ' Tensile strengths from the scaled fck; high-bond steel raises the bond strength by a
            ' factor of 2.25.
            Fctm = 0.21 * fck ^ (2 / 3) / 10
            FctdU = 0.25 * Fctm / .gama_c
            If .HighBondSteel Then
                FctdL = 2.25 * Fctm / .gama_c
            Else
                FctdL = Fctm / .gama_c
            End If

            Dim dimD, Abc As Double
            If .Bolts.d < 20 Then
                dimD = 4 * .Bolts.d
            Else
                dimD = 7 * .Bolts.d
            End If

            Dim LBR As Double

            ' Straight bars need the larger of the bond length and the shorter of 200 and the
            ' embedded depth. For example Ftbolt 50, d 20 and FctdL 0.002 give about 398; hooked
            ' bars then take 70 percent.
            If .LinearAnchorage Then
                LBR = Math.Max(Ftbolt / (Math.PI * .Bolts.d * FctdL), Math.Min(200.0, .hf - .barcover))

            ElseIf .HookedAnchorage Then
                LBR = Math.Max(Ftbolt / (Math.PI * .Bolts.d * FctdL), Math.Min(200.0, .hf - .barcover))
                LBR *= 0.7
            ' Head-type anchors take the shorter of 200 and the embedded depth. Abc is the bearing
            ' area of the head minus the bolt.
            ElseIf .NutAnchorage Then
                Abc = Math.PI / 4 * (.DNutAnchorage ^ 2 - .Bolts.d ^ 2)
                LBR = Math.Min(200.0, .hf - .barcover)


            ElseIf .CircPlateAnchorage Then
                Abc = Math.PI / 4 * (.DCircPlateAnchorage ^ 2 - .Bolts.d ^ 2)
                LBR = Math.Min(200.0, .hf - .barcover)

            ElseIf .SquarePlateAnchorage Then
                Abc = .aSquarePlateAnchorage ^ 2 - Math.PI / 4 * .Bolts.d ^ 2
                LBR = Math.Min(200.0, .hf - .barcover)


            End If


            ' The concrete under the head is checked as bolt force over bearing area against 11
            ' fck over gMut.
            If .NutAnchorage Or .CircPlateAnchorage Or .SquarePlateAnchorage Then
                Out.ConcreteInCompressionStressResistance = (11 * fck) / gMut * 1000
                Out.ConcreteInCompressionStressCapacity = Ftbolt / Abc / (11 * fck / gMut)
            End If

            ' With CalcLb the computed length is reported and fails only when it exceeds the
            ' available depth. Otherwise the given Lb fails when too long or shorter than
            ' required, and then replaces LBR.
            If .CalcLb Then
                Out.Lbt = LBR
                Out.FailAnchorageLength = LBR > (.hf - .barcover)
            Else
                Out.Lbt = .Lb
                Out.FailAnchorageLength = (.Lb > .hf - .barcover) Or (.Lb < LBR)
                LBR = .Lb
            End If

            ' Plate anchors check the plate moment against a section modulus of t squared over 6.
            ' The grade is read from characters two to four of the plate steel string.
            If .CircPlateAnchorage Then
                Dim tsupbolt As Double
                tsupbolt = Ftbolt / 37.3
                Dim secalcp, Mrdp As Double
                secalcp = .tCircPlateAnchorage ^ 2 / 6
                Mrdp = secalcp * CDbl(Data.CircPlateSteelQuality.Substring(1, 3))
                Mrdp = Mrdp / .gamaM0
                Out.CircPlateAnchorageCapacity = Math.Abs(tsupbolt / Mrdp)
                Out.CircPlateAnchorageStrength = Mrdp / 1000
            End If
            If .SquarePlateAnchorage Then
                Dim tsupbolt As Double
                tsupbolt = Ftbolt / 37.3
                Dim secalcp, Mrdp As Double
                secalcp = .tSquarePlateAnchorage ^ 2 / 6
                Mrdp = secalcp * CDbl(Data.SquarePlateSteelQuality.Substring(1, 3))
                Mrdp = Mrdp / .gamaM0
                Out.SquarePlateAnchorageCapacity = Math.Abs(tsupbolt / Mrdp)
                Out.SquarePlateAnchorageStrength = Mrdp / 1000
            End If


            ' From here forces are multiplied by 1000 and Data's bolt strengths too; the end of
            ' this Sub divides the strengths back, so Data leaves unchanged.
            Ftbolt *= 1000
            SigmaFtbolts *= 1000
            Vzz *= 1000
            Vyy *= 1000
            .Bolts.fyb *= 1000
            .Bolts.fub *= 1000
            ' A negligible bolt force resets eNx and eNy for this load case.
            If Ftbolt < 0.01 Then
                eNx = 0
                eNy = 0
            End If

            Dim Fbt_rd As Double
            Dim Fvrd As Double
            ' Bolt tension resistance 0.9 fub As over gamaM2, also used in N_fully below.
            Fvrd = (.Bolts.BoltEffectiveArea * .Bolts.fub)
            Fbt_rd = 0.9 * Fvrd / .gamaM2

            Dim Arow, Burow, beta, betat, kliromeno1, dimita, dimitr As Double
            Dim ArowT, ArowV As Double
            Dim e12 As Double
            Dim a1, a2, a11, a22, beta12, beta22 As Double
            Dim NrkF As Double
            ' Seeding 2 makes the loop body run at least once.
            Out.SplittingCapacity = 2

            ' With CalcLb the length grows by 10 per pass until splitting utilisation is at most
            ' 0.97; otherwise only one pass runs. For example a pass at 230 exits with LBR at 240,
            ' and the step after the loop takes it back to 230.
            While Out.SplittingCapacity > 0.97
                ' The projected width is three times the anchorage length and the reference
                ' half-width half of that: LBR 200 gives 600 and 300.
                ArowT = 3 * LBR
                ArowV = ArowT / 2
                ' e12 is the largest bolt edge distance on the plate.
                e12 = Math.Max(Math.Max(.BasePlate.e1, .BasePlate.e1tonos), Math.Max(.BasePlate.e2up, .BasePlate.e2tonosbelow))
                kliromeno1 = 7.2 * Math.Sqrt(fcktext) * (LBR * e12 / ArowV) ^ 1.5
                Burow = (ArowT * e12 / ArowV) ^ 2
                ' Distances to the concrete edge on the side the shear points to, combining the
                ' plate edge distance with the plate's position on the footing.
                If Vyy > 0 Then dimitr = Data.BasePlate.e1 + .br Else dimitr = Data.BasePlate.e1tonos + (.bf - .br - .BasePlate.width)
                If Vzz > 0 Then dimita = Data.BasePlate.e2tonosbelow + (.af - .BasePlate.height - .ar) Else dimita = Data.BasePlate.e2up + .ar

                a1 = Math.Min(dimitr, ArowV)
                a2 = Math.Min(dimita, ArowV)

                ' Spacing between the outer bolts in each direction, capped by the projected width
                ' when building the area.
                a11 = .BasePlate.height - Data.BasePlate.e2up - Data.BasePlate.e2tonosbelow
                a22 = .BasePlate.width - Data.BasePlate.e1 - Data.BasePlate.e1tonos

                beta12 = Math.Min(a11, ArowT)
                beta22 = Math.Min(a22, ArowT)

                ' Projected area of the bolt group, with edge distances and spacings capped by the
                ' reference half-width and width.
                Arow = (a1 + beta12 + 0.5 * ArowT) * (a2 + beta22 + 0.5 * ArowT)

                ' Edge reduction, at most 1. beta reaches 1 at LBR 100, so LBR 60 gives 0.8.
                betat = Math.Min(0.7 + 0.3 * Math.Min(a1, a2) / e12, 1)
                beta = Math.Min(0.5 + (LBR / 200), 1)
                Dim beta22V As Double
                beta22V = 1
                Dim klasha As Double
                klasha = 1.4
                ' Cone strength from the reference value scaled by actual over reference area and
                ' the reduction factors, divided by gMut for the design value.
                NrkF = kliromeno1 * Arow / Burow * betat * beta * beta22V * klasha
                Dim NrkFK As Double
                NrkFK = NrkF / gMut
                Out.ConeStrength = NrkFK / 1000
                Out.ConeCapacity = Math.Abs(SigmaFtbolts / NrkFK)


                Dim klassha, NrkS, NrkSK As Double
                ' Splitting factor from member depth over twice the anchorage length, capped at
                ' 1.5; hf 800 and LBR 200 give 1.59, so 1.5.
                klassha = Math.Min((.hf / (2 * LBR)) ^ (2 / 3), 1.5)

                NrkS = NrkF * klassha
                NrkSK = NrkS / gMut
                Out.SplittingStrength = NrkSK / 1000
                Out.SplittingCapacity = Math.Abs(SigmaFtbolts / NrkSK)
                ' Without CalcLb the given length is checked once and the loop ends.
                If Not .CalcLb Then Exit While
                LBR += 10
            End While
            ' Takes back the last increment, so Lbt is the first length that passed.
            If .CalcLb Then LBR -= 10
            If .CalcLb Then Out.Lbt = LBR

            Dim nr As Double
            nr = 0.4D * Bolts.Count * .Bolts.BoltEffectiveArea * .Bolts.fub

            Dim AreaOfUnstiffenedFlange As Double
            AreaOfUnstiffenedFlange = nr / klaSplit
            Dim kos1 As Double
            kos1 = .BasePlate.thickness / 2
            Dim kos2 As Double
            kos2 = .Bolts.d / 2
            Dim e_total As Double
            e_total = kos1 + kos2

            Dim k9, k8, N_ully, N_fully, kliroeno1 As Double
            If Data.LinearAnchorage Then
                k9 = 1
            Else
                k9 = 2
            End If
            Dim AreaBoltHead_and_Nut As Double
            AreaBoltHead_and_Nut = Math.PI * (.Bolts.d / 2) ^ 3 / 4
            N_ully = 1.2 * AreaBoltHead_and_Nut * .Bolts.fub / 1.5
            N_fully = N_ully * (1 - (Ftbolt / Fbt_rd))
            Dim N_ed_n As Double
            N_ed_n = k9 * N_fully / e_total / klaSplit
            ' Pryout uses factor 1 for lengths under 60 and 2 otherwise, applied to the cone
            ' strength and divided by gMlt.
            If LBR < 60 Then
                k8 = 1.0
            Else
                k8 = 2.0
            End If
            kliroeno1 = k8 * NrkF
            Dim V_Rk_cK As Double
            V_Rk_cK = kliroeno1 / gMlt
            Dim vmax As Double
            ' Pryout is checked against the larger shear component.
            vmax = Math.Max(Math.Abs(Vyy), Math.Abs(Vzz))


            Out.PryoutStrength = V_Rk_cK / 1000
            Out.PryoutCapacity = Math.Abs(vmax / V_Rk_cK)


            ' Edge failure for shear along the height, using the edge distance across the width as
            ' a1 and capping the other dimensions by multiples of it.
            a1 = dimitr
            a2 = Math.Min(dimita, 1.5 * dimitr)
            beta12 = a11
            beta22 = Math.Min(a22, 3 * dimitr)

            Dim a1U As Double
            ' Effective depth is the smaller of member depth and 1.5 a1.
            a1U = Math.Min((.hf), 1.5 * a1)

            Dim m12EdgeStrength As Double

            ' Reference strength from bolt size, anchorage length, concrete strength and the
            ' larger of e12 and a1U over 1.5, to the power 1.5.
            m12EdgeStrength = 0.45 * Math.Sqrt(.Bolts.d) * (LBR / .Bolts.d) ^ 0.2 * Math.Sqrt(fcktext) * (Math.Max(e12 / 1.5, a1U / 1.5)) ^ 1.5

            Dim M1eedge As Double
            ' Reference area 4.5 times that distance squared; A1eedge over it scales the strength
            ' by the actual projected area.
            M1eedge = 4.5 * (Math.Max(e12 / 1.5, a1U / 1.5)) ^ 2

            Dim A1eedge As Double

            A1eedge = (1.5 * (Math.Max(e12 / 1.5, a1U / 1.5)) + beta22 + a2) * a1U

            beta = Math.Min(0.7 + 0.3 * dimita / (1.5 * a1), 1)

            betat = Math.Max(Math.Pow(1.5 * a1 / a1U, 1 / 3), 1)
            Dim a_c_cr_c As Double = 1
            Dim beta_ec As Double = 1
            Dim beta_edr As Double = 1
            Dim V_Rdf12edge As Double
            ' The remaining factors are fixed at 1, so only beta and betat change the result.
            V_Rdf12edge = m12EdgeStrength * A1eedge / M1eedge * beta * betat * a_c_cr_c * beta_ec * beta_edr
            Out.EdgeStrengthVzz = V_Rdf12edge / 1000

            Dim BoltsNumber12, BoltNumber1edge12 As Integer

            BoltsNumber12 = Bolts.Count
            ' Only the row nearest the loaded edge resists: the lower row for positive Vzz,
            ' otherwise the upper row. For example 3 of 12 bolts take a quarter of the shear.
            If Vzz > 0 Then
                BoltNumber1edge12 = Data.BasePlate.ColumnsBelow
            Else
                BoltNumber1edge12 = Data.BasePlate.ColumnsUp
            End If

            ' Utilisation is that row's share of the shear over the edge strength.
            Out.EdgeCapacityVzz = Math.Abs(Vzz * BoltNumber1edge12 / BoltsNumber12 / V_Rdf12edge)

            ' The same edge check for shear across the width, with the two distances swapped.
            a1 = dimita
            a2 = Math.Min(dimitr, 1.5 * dimita)
            beta12 = a22
            beta22 = Math.Min(a11, 3 * dimita)

            a1U = Math.Min((.hf), 1.5 * a1)
            m12EdgeStrength = 0.45 * Math.Sqrt(.Bolts.d) * (LBR / .Bolts.d) ^ 0.2 * Math.Sqrt(fcktext) * (Math.Max(e12 / 1.5, a1U / 1.5)) ^ 1.5
            M1eedge = 4.5 * (Math.Max(e12 / 1.5, a1U / 1.5)) ^ 2

            A1eedge = (1.5 * (Math.Max(e12 / 1.5, a1U / 1.5)) + beta22 + a2) * a1U

            beta = Math.Min(0.7 + 0.3 * dimitr / (1.5 * a1), 1)
            betat = Math.Max(Math.Pow(1.5 * a1 / a1U, 1 / 3), 1)
            a_c_cr_c = 1
            beta_ec = 1
            beta_edr = 1
            Dim V_Rdf21edge As Double
            V_Rdf21edge = m12EdgeStrength * A1eedge / M1eedge * beta * betat * a_c_cr_c * beta_ec * beta_edr
            Out.EdgeStrengthVyy = V_Rdf21edge / 1000

            Dim NumberOfRows12 As Integer
            ' Across the width the share is rows over bolts, since one bolt per row is nearest the
            ' edge.
            NumberOfRows12 = .BasePlate.RowsUp + .BasePlate.RowsBeside + .BasePlate.RowsBelow
            Out.EdgeCapacityVyy = Math.Abs(Vyy * NumberOfRows12 / BoltsNumber12 / V_Rdf21edge)
            ' Restores the bolt strengths multiplied at the start of this phase.
            .Bolts.fyb /= 1000
            .Bolts.fub /= 1000

        End With
    End Sub
    ''' <summary>
    ''' Weld checks between column and plate and, when present, between stiffeners and plate and
    ''' between stiffeners and column. Loads are split between column welds and stiffener welds by
    ''' area or inertia shares. Each part's combined stress, the root of sigma squared plus 3 times
    ''' the shear terms squared, is compared with Welds_Strength.
    ''' </summary>
    Private Sub Welds(ByVal N As Double, ByVal My As Double, ByVal Mz As Double, ByVal Vy As Double, ByVal Vz As Double)
        With Data
            Dim taPlate, aw, fuWeld1, aflange As Double
            taPlate = .ast_plate
            aw = .aw
            aflange = .afl
            Dim ypsos, bash, hcol, c, d, platos, space_up, space_below As Double
            ypsos = .BasePlate.height
            platos = .BasePlate.width
            space_up = .BasePlate.h_over
            d = .BasePlate.height - .Column.h - space_up
            space_below = .BasePlate.b_over

            c = .BasePlate.width - .Column.b - space_below
            bash = .Column.b
            hcol = .Column.h
            Dim hx, wy As Double
            ' Straight weld lengths exclude the corner radius for welded sections or the root
            ' length c otherwise; depth 300 with c 27 gives 246.
            If .Column.Welded Then
                hx = .Column.h - 2 * Math.Sqrt(2) * .Column.r_weld
            Else
                hx = .Column.h - 2 * .Column.c
            End If
            If .Column.Welded Then
                wy = .Column.b - 2 * Math.Sqrt(2) * .Column.r_weld
            Else
                wy = .Column.b - 2 * .Column.c
            End If
            Dim AHMEGA, Ipolar, Azigoma, Alepida As Double
            Dim Izigomayy, Ilepidazz, Ilepidayy, Izigomazz As Double

            ' AHMEGA is the total inertia of the weld group about one axis and Ipolar the column's
            ' part. Stiffener parts are added and also stored separately so the moment can be
            ' shared by ratio.
            If .SectionType = 1 Then
                'Hsection
                AHMEGA = 2 * aflange * bash * (hcol / 2) ^ 2 + aw * (hx ^ 3) / 6
                ' Ipolar is saved before stiffener parts are added, so it keeps only the column
                ' welds.
                Ipolar = AHMEGA
                If .UseOfStiffeners_zz Then
                    AHMEGA += (platos - bash) * 2 * taPlate * ((hcol / 2)) ^ 2 * 2
                    Azigoma = (platos - bash) * 2 * taPlate * ((hcol / 2)) ^ 2 * 2
                End If
                If .UseOfStiffeners_yy Then
                    AHMEGA += 4 * taPlate * (space_up + hcol / 2) ^ 3 / 3 + 4 * taPlate * (ypsos - space_up - hcol) ^ 3 / 3
                    Alepida = 4 * taPlate * (space_up + hcol / 2) ^ 3 / 3 + 4 * taPlate * (ypsos - space_up - hcol) ^ 3 / 3
                End If
                ' The same sharing for the other axis: Ilepidazz is the total and the other
                ' variables hold the parts.
                Ilepidazz = aflange * hcol ^ 3 / 6
                Izigomayy = Ilepidazz
                If .UseOfStiffeners_yy Then
                    Ilepidazz += 4 * taPlate * ypsos * (bash / 2) ^ 2
                    Ilepidayy = 4 * taPlate * ypsos * (bash / 2) ^ 2
                End If
                If .UseOfStiffeners_zz Then
                    Ilepidazz += 4 * taPlate * space_below ^ 3 / 3 + 4 * taPlate * space_below * (bash / 2) ^ 2 + _
                                    4 * taPlate * c ^ 3 / 3 + 4 * taPlate * c * (bash / 2) ^ 2
                    Izigomazz = 4 * taPlate * space_below ^ 3 / 3 + 4 * taPlate * space_below * (bash / 2) ^ 2 + _
                                    4 * taPlate * c ^ 3 / 3 + 4 * taPlate * c * (bash / 2) ^ 2
                End If

            ' Hollow sections use the reduced width wy for the flange welds.
            ElseIf .SectionType = 2 Then
                'Osection
                AHMEGA = 2 * aflange * wy * (hcol / 2) ^ 2 + aw * (hx ^ 3) / 6
                Ipolar = AHMEGA
                If .UseOfStiffeners_zz Then
                    AHMEGA += (platos - bash) * 4 * taPlate * ((hcol / 2)) ^ 2
                    Azigoma = (platos - bash) * 2 * taPlate * ((hcol / 2)) ^ 2 * 2
                End If
                If .UseOfStiffeners_yy Then
                    AHMEGA += 4 * taPlate * space_up ^ 3 / 3 + 4 * taPlate * space_up * (hcol / 2) ^ 2 + 4 * _
                             (taPlate * d ^ 3) / 3 + 4 * taPlate * d * (hcol / 2) ^ 2
                    Alepida = 4 * taPlate * (space_up + hcol / 2) ^ 3 / 3 + 4 * taPlate * (ypsos - space_up - hcol) ^ 3 / 3
                End If
                Ilepidazz = aflange * hcol ^ 3 / 6 + 2 * aw * hcol * (bash / 2) ^ 2
                Izigomayy = Ilepidazz
                If .UseOfStiffeners_yy Then
                    Ilepidazz += (ypsos - hcol) * 2 * taPlate * (bash / 2) ^ 2 * 2
                    Ilepidayy = 4 * taPlate * ypsos * (bash / 2) ^ 2
                End If
                If .UseOfStiffeners_zz Then
                    Ilepidazz += 4 * taPlate * space_below ^ 3 / 3 + 4 * taPlate * space_below * (bash / 2) ^ 2 + _
                                    4 * taPlate * c ^ 3 / 3 + 4 * taPlate * c * (bash / 2) ^ 2
                    Izigomazz = 4 * taPlate * space_below ^ 3 / 3 + 4 * taPlate * space_below * (bash / 2) ^ 2 + _
                                    4 * taPlate * c ^ 3 / 3 + 4 * taPlate * c * (bash / 2) ^ 2
                End If

            End If

            Dim AnPartzigomasjslFromNd, AnPartxlepidasjslFromNd As Double
            ' Section moduli of each part, its inertia over the distance to its outer fibre.
            AnPartzigomasjslFromNd = Izigomayy / (.Column.b / 2)

            AnPartxlepidasjslFromNd = Ipolar / (.Column.h / 2)

            Dim Szigomazz, Ilepidaforvedy, Szigoma, Slepidazz As Double
            Szigomazz = Izigomazz / Math.Max(bash / 2 + space_below, bash / 2 + c)
            Ilepidaforvedy = Ilepidayy / (bash / 2)
            Szigoma = Azigoma / (hcol / 2)
            Slepidazz = Alepida / Math.Max(hcol / 2 + space_up, hcol / 2 + d)

            Dim Fc As Double
            ' Fc is the column weld area, flanges plus webs.
            Fc = 2 * .afl * bash + 2 * hx * aw
            Dim Aweld1, Aweld1StiffeneryyPart, Aweld1StiffenerzzPart As Double
            Aweld1StiffeneryyPart = 0
            Aweld1StiffenerzzPart = 0

            Aweld1 = Fc
            ' Stiffener weld areas extend the total area; for hollow sections the part inside the
            ' column depth is left out.
            If .UseOfStiffeners_yy Then
                If .SectionType = 1 Then
                    Aweld1 += 4 * taPlate * ypsos
                    Aweld1StiffeneryyPart += 4 * taPlate * ypsos
                ElseIf .SectionType = 2 Then
                    Aweld1 += 4 * taPlate * (ypsos - .Column.h)
                    Aweld1StiffeneryyPart += 4 * taPlate * (ypsos - .Column.h)
                End If
            End If

            If .UseOfStiffeners_zz Then
                Aweld1 += 4 * taPlate * (platos - .Column.b)
                Aweld1StiffenerzzPart += 4 * taPlate * (platos - .Column.b)
            End If

            Dim MomentForWeldNy, MomentForWeldNz, MomentForWeldNyStiffeners, MomentForWeldNzStiffeners As Double
            Dim MomentForWeldNzStiffeneryyPart, MomentForWeldNzStiffenerzzPart As Double

            ' Moment shares are proportional to each part's inertia over the total.
            MomentForWeldNy = My / AHMEGA * Ipolar
            MomentForWeldNyStiffeners = My / AHMEGA * Alepida
            MomentForWeldNzStiffeners = My / AHMEGA * Azigoma
            MomentForWeldNz = Mz / Ilepidazz * Izigomayy
            ' forces for stiffeners
            MomentForWeldNzStiffeneryyPart = Mz / Ilepidazz * Ilepidayy
            MomentForWeldNzStiffenerzzPart = Mz / Ilepidazz * Izigomazz
            Dim NForWeldN, NForWeldNStiffeners, NForWeldNStiffenerzz As Double
            ' Axial shares by area: for example 6000 in the column welds out of 10000 gives them
            ' 60 percent.
            NForWeldN = N / Aweld1 * Fc
            NForWeldNStiffeners = N / Aweld1 * Aweld1StiffeneryyPart
            NForWeldNStiffenerzz = N / Aweld1 * Aweld1StiffenerzzPart
            Dim VForWeldNz, VForWeldNy, VForWeldNyStiffeners, VForWeldNzStiffeners As Double
            ' Each shear splits between the column welds parallel to it and the stiffener welds in
            ' the same direction.
            VForWeldNz = Vz * 2 * hx * aw / (2 * hx * aw + Aweld1StiffeneryyPart)
            VForWeldNyStiffeners = Vz * Aweld1StiffeneryyPart / (2 * hx * aw + Aweld1StiffeneryyPart)
            VForWeldNy = Vy * (2 * bash * aflange) / (2 * bash * aflange + Aweld1StiffenerzzPart)
            VForWeldNzStiffeners = Vy * Aweld1StiffenerzzPart / (2 * bash * aflange + Aweld1StiffenerzzPart)
            Dim tta1 As Double
            ' Lowest yield strength of the three joined parts, with the stiffener grade read from
            ' characters two to four and divided by 1000.
            tta1 = Math.Min(Math.Min(.Column.fy, .BasePlate.fy), CDbl(.StiffenersSteelQuality.Substring(1, 3)) / 1000)
            Dim fuStiffener As Double
            Select Case .StiffenersSteelQuality
                Case "S235"
                    fuStiffener = 0.36
                Case "S275"
                    fuStiffener = 0.46
                Case "S355"
                    fuStiffener = 0.51
                Case "S420"
                    fuStiffener = 0.52
                Case "S460"
                    fuStiffener = 0.54
            End Select
            Dim tta2 As Double
            tta2 = Math.Min(Math.Min(.Column.fu, .BasePlate.fu), fuStiffener)

            Dim mplia1 As Double
            ' The correlation factor is chosen by matching that yield to within 0.001; any other
            ' value gives 0.9.
            If Math.Abs(tta1 - 0.235) < 0.001 Then
                mplia1 = 0.8
            ElseIf Math.Abs(tta1 - 0.275) < 0.001 Then
                mplia1 = 0.85
            Else
                mplia1 = 0.9
            End If

            ' For example fu 0.36, factor 0.8 and gamaM2 1.25 give 0.208.
            Out.Welds_Strength = tta2 / (Math.Sqrt(3) * mplia1 * .gamaM2)

            Dim B_M_pw1, B_Nw1, B_Vw1 As Double
            ' Normal stress sums the magnitudes from both moments and the axial force; the shear
            ' stresses are each shear over its weld area.
            B_M_pw1 = Math.Abs(MomentForWeldNy / AnPartxlepidasjslFromNd) + Math.Abs(MomentForWeldNz / AnPartzigomasjslFromNd) + _
                        Math.Abs(NForWeldN / Fc)
            B_Nw1 = VForWeldNz / (2 * hx * aw)
            B_Vw1 = VForWeldNy / (2 * bash * aflange)
            Dim combinedWeldStress As Double = Math.Sqrt(B_M_pw1 ^ 2 + 3 * (B_Nw1 ^ 2 + B_Vw1 ^ 2))
            Out.WeldsBetweenPlateAndColumn_Capacity = Math.Abs(combinedWeldStress / Out.Welds_Strength)

            ' Welds of the yy stiffeners to the plate, with their moment, axial and shear shares.
            If .UseOfStiffeners_yy Then
                B_M_pw1 = Math.Abs(MomentForWeldNyStiffeners / Slepidazz) + Math.Abs(MomentForWeldNzStiffeneryyPart / Ilepidaforvedy) + _
                       Math.Abs(NForWeldNStiffeners / Aweld1StiffeneryyPart)

                B_Nw1 = VForWeldNyStiffeners / Aweld1StiffeneryyPart
                B_Vw1 = 0
                Dim wstiff1 As Double = Math.Sqrt(B_M_pw1 ^ 2 + 3 * (B_Nw1 ^ 2 + B_Vw1 ^ 2))
                Out.WeldsBetweenPlateAndStiffenersy_Capacity = Math.Abs(wstiff1 / Out.Welds_Strength)
            End If
            If .UseOfStiffeners_zz Then
                ' Welds of the zz stiffeners to the plate, with the shear taken by the welds along
                ' the width.
                B_M_pw1 = Math.Abs(MomentForWeldNzStiffeners / Szigoma) + Math.Abs(MomentForWeldNzStiffenerzzPart / Szigomazz) + _
                        Math.Abs(NForWeldNStiffenerzz / Aweld1StiffenerzzPart)
                B_Nw1 = 0
                B_Vw1 = VForWeldNzStiffeners / Aweld1StiffenerzzPart
                Dim wstiff1 As Double = Math.Sqrt(B_M_pw1 ^ 2 + 3 * (B_Nw1 ^ 2 + B_Vw1 ^ 2))
                Out.WeldsBetweenPlateAndStiffenersz_Capacity = Math.Abs(wstiff1 / Out.Welds_Strength)
            End If

            Dim AssemtrwSt, AxStdonly, alitesc_k, iolistrepetikhS1, Spartyikrm, MpartyikS As Double
            Dim fyWeldStiff, dualfyWELD1 As Double

            If .UseOfStiffeners_yy Then

                ' Stiffener-to-column welds: two stiffener welds of height hst plus the flange
                ' weld form a section whose neutral axis alitesc_k is found first.
                AssemtrwSt = 2 * .hst * .ast_flange
                AxStdonly = .Column.b * .afl

                alitesc_k = 0.5 * AssemtrwSt * .hst / (AssemtrwSt + AxStdonly)

                ' Inertia about that axis; dividing by the larger distance, hst minus alitesc_k,
                ' gives the section modulus.
                iolistrepetikhS1 = 2 * .ast_flange * ((.hst - alitesc_k) ^ 3 + alitesc_k ^ 3) / 3 + .afl * .Column.b * alitesc_k ^ 2

                Spartyikrm = iolistrepetikhS1 / (.hst - alitesc_k)

                MpartyikS = MomentForWeldNyStiffeners
                Dim mpotas_weldp1 As Double
                mpotas_weldp1 = MpartyikS / Spartyikrm
                Dim NpS As Double
                NpS = NForWeldNStiffeners / AssemtrwSt
                Dim BpartyikS As Double
                ' Combined stress from bending and the axial share, compared with the shared weld
                ' strength.
                BpartyikS = 3 * NpS ^ 2 + mpotas_weldp1 ^ 2
                Dim Bs_pt As Double
                Bs_pt = Math.Sqrt(BpartyikS)
                fyWeldStiff = CDbl(.StiffenersSteelQuality.Substring(1, 3)) / 1000
                Select Case .StiffenersSteelQuality
                    Case "S235"
                        fuStiffener = 0.36
                    Case "S275"
                        fuStiffener = 0.46
                    Case "S355"
                        fuStiffener = 0.51
                    Case "S420"
                        fuStiffener = 0.52
                    Case "S460"
                        fuStiffener = 0.54
                End Select

                fuWeld1 = Math.Min(.Column.fu, Math.Min(.BasePlate.fu, fuStiffener))
                dualfyWELD1 = Math.Min(.Column.fy, Math.Min(.BasePlate.fy, fyWeldStiff))

                If Math.Abs(dualfyWELD1 - 0.235) < 0.001 Then
                    mplia1 = 0.8
                ElseIf Math.Abs(dualfyWELD1 - 0.275) < 0.001 Then
                    mplia1 = 0.85
                Else
                    mplia1 = 0.9
                End If

                Out.WeldsBetweenStiffeneryyAndColumnCapacity = Math.Abs(Bs_pt / Out.Welds_Strength)
            End If
            If .UseOfStiffeners_zz Then
                AssemtrwSt = 2 * .hst * .ast_flange
                If .SectionType = 1 Then
                    AxStdonly = 0
                ElseIf .SectionType = 2 Then
                    AxStdonly = .Column.h * .aw

                End If

                alitesc_k = 0.5 * AssemtrwSt * .hst / (AssemtrwSt + AxStdonly)
                iolistrepetikhS1 = 2 * .ast_flange * ((.hst - alitesc_k) ^ 3 + alitesc_k ^ 3) / 3 + .aw * .Column.h * alitesc_k ^ 2

                Spartyikrm = iolistrepetikhS1 / (.hst - alitesc_k)

                MpartyikS = MomentForWeldNzStiffenerzzPart
                Dim mpotas_weld11 As Double
                mpotas_weld11 = MpartyikS / Spartyikrm
                Dim V1 As Double
                V1 = NForWeldNStiffenerzz / AssemtrwSt
                Dim BpartyikS1 As Double
                BpartyikS1 = 3 * V1 ^ 2 + mpotas_weld11 ^ 2
                Dim Bs_pt1 As Double
                Bs_pt1 = Math.Sqrt(BpartyikS1)
                fyWeldStiff = CDbl(.StiffenersSteelQuality.Substring(1, 3)) / 1000
                Select Case .StiffenersSteelQuality
                    Case "S235"
                        fuStiffener = 0.36
                    Case "S275"
                        fuStiffener = 0.46
                    Case "S355"
                        fuStiffener = 0.51
                    Case "S420"
                        fuStiffener = 0.52
                    Case "S460"
                        fuStiffener = 0.54
                End Select
                fuWeld1 = Math.Min(.Column.fu, Math.Min(.BasePlate.fu, fuStiffener))
                dualfyWELD1 = Math.Min(.Column.fy, Math.Min(.BasePlate.fy, fyWeldStiff))

                If Math.Abs(dualfyWELD1 - 0.235) < 0.001 Then
                    mplia1 = 0.8
                ElseIf Math.Abs(dualfyWELD1 - 0.275) < 0.001 Then
                    mplia1 = 0.85
                Else
                    mplia1 = 0.9
                End If
                ' Utilisation uses the same Welds_Strength computed earlier for all weld checks.
                Out.WeldsBetweenStiffenerzzAndColumnCapacity = Math.Abs(Bs_pt1 / Out.Welds_Strength)
            End If


        End With
    End Sub
End Class
