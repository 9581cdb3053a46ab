' Checks a beam-to-column end-plate connection, with a right beam and an optional left beam, for
' every load case, and adds one EndPlateBeamColumnOutputs per case to Outputs. Calculate first
' rescales strengths, section depths and beam lengths in Data. For each case it then resolves the
' beam forces into beam axes, makes negative moments positive by flipping the sign and the
' end-plate dimensions, and derives the column-web factors. It then runs SolveRightConnection and,
' when Left_Connection is set, SolveleftConnection. The solvers and their helpers work through
' private fields set by Calculate (forces, b, omega, backing-plate and sign flags) and write into
' the shared Out object, so they only give sensible results inside that sequence. After the loop
' Calculate reverses its rescaling of Data.
Imports System.Math
Imports UILibrary

<Serializable()> Public Class EndPlateBeamColumnConnection
    ''' <summary>
    ''' When True, every column-side resistance (web tension, flange bending, web compression and
    ''' web shear, single rows and groups) returns 1e10, so only beam-side and end-plate mechanisms
    ''' can govern.
    ''' </summary>
    Public BeamSplices As Boolean = False
    Public Data As New EndPlateBeamColumnData
    ''' <summary>
    ''' Enumerated as LoadCase_10 in Calculate, so every element must convert to that type or the
    ''' For Each fails.
    ''' </summary>
    Public LoadCases As New ArrayList
    ''' <summary>
    ''' Replaced by a new list at the start of each Calculate call, then filled with one output
    ''' object per load case in LoadCases order.
    ''' </summary>
    Public Outputs As ArrayList
    Private _ProjectName As String = "Project 1"
    Private _ConnectionName As String = "Connection 1"
    ''' <summary>
    ''' Moment-ratio factors in the range 0 to 2, built from both beam moments. They select the
    ''' omega interpolation and divide the web panel shear resistance in Calculate_Fcws_right and
    ''' Calculate_Fcws_left.
    ''' </summary>
    Private b_left As Double
    Private b_right As Double
    ''' <summary>
    ''' Column web reduction factors interpolated from b in Calculate. They multiply the column web
    ''' tension and compression resistances of each side.
    ''' </summary>
    Private omega_left As Double
    Private omega_right As Double
    ''' <summary>
    ''' Column shear area for the current case, enlarged by bs·tw when column web plates are used.
    ''' It feeds the omega ratios and the web shear resistance.
    ''' </summary>
    Private Avc As Double
    ''' <summary>
    ''' Effective column web width in compression for each side. It is also reused as the
    ''' compression-side length in the web-plate distance check.
    ''' </summary>
    Private beffcwc_right As Double
    Private beffcwc_left As Double
    ''' <summary>
    ''' Output record for the load case being processed. Both solvers and both weld checks write
    ''' into it, and Calculate appends it to Outputs at the end of the iteration.
    ''' </summary>
    Private Out As EndPlateBeamColumnOutputs
    ''' <summary>
    ''' Column forces of the current case. Mcol and Ncol set the web compression stress used in
    ''' Calculate_Fcwc_right and Calculate_Fcwc_left.
    ''' </summary>
    Private Mcol As Double
    Private Ncol As Double
    Private Vcol As Double
    ''' <summary>
    ''' Right beam forces resolved into the beam axes. Mb_right is made non-negative for the solve,
    ''' and NegativeMoment_right keeps the original sign.
    ''' </summary>
    Private Mb_right As Double
    Private Nb_right As Double
    Private Vb_right As Double
    Private Mb_left As Double
    Private Nb_left As Double
    Private Vb_left As Double
    ''' <summary>
    ''' True when the case's beam moment was negative. It selects the Down backing plate, swaps the
    ''' stiffener flags around the solve, and turns off the haunch-specific lever arms and widths.
    ''' </summary>
    Private NegativeMoment_right As Boolean
    Private NegativeMoment_left As Boolean
    ''' <summary>
    ''' Web panel shear resistance written as a side effect of Calculate_Fcws_right and
    ''' Calculate_Fcws_left. The damage assessment reads whatever the most recent of those calls
    ''' stored, which is the left value when a left connection was solved.
    ''' </summary>
    Private Vwp As Double
    ''' <summary>
    ''' Yield value of the backing plate on the same 1/1000 scale as the other strengths. It is used
    ''' only in the MplBp terms of the column-flange calculations.
    ''' </summary>
    Private BackingPlatefy As Double
    ''' <summary>
    ''' Whether a backing plate counts for this case. It adds 2·MplBp to the column-flange Ft1 of
    ''' rows, or groups, lying entirely above h_over.
    ''' </summary>
    Private BackingPlate_right As Boolean
    Private BackingPlate_left As Boolean
    ''' <summary>
    ''' Sum of the final effective lengths of the rows the solver keeps. The web-plate distance
    ''' check uses it as the tension-side length.
    ''' </summary>
    Private SigmaLeffTension_right As Double
    Private SigmaLeffTension_left As Double
    ''' <summary>
    ''' One flag per row: True when a group value set that row's final resistance, so the group Leff
    ''' and group mechanism are reported for it instead of the single-row ones.
    ''' </summary>
    Private LeffRight_Group() As Boolean
    Private LeffLeft_Group() As Boolean
    ''' <summary>
    ''' Working arrays shared by both solvers. Each solver reallocates them, so the right side's
    ''' contents are gone once SolveleftConnection starts.
    ''' </summary>
    Private CriticalMechanisms_for_Row_Part_Of_Group() As CriticalMechanism
    Private CriticalMechanisms_for_Row_Individually() As CriticalMechanism
    ''' <summary>
    ''' Equivalent lever arm found by each solver's stiffness loop. It is kept for the f1 and f3
    ''' distances in the web-plate check.
    ''' </summary>
    Private zeq_right As Double
    Private zeq_left As Double
    Public Property ProjectName() As String
        Get
            Return _ProjectName
        End Get
        Set(ByVal Value As String)
            _ProjectName = Value
        End Set
    End Property
    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set(ByVal Value As String)
            _ConnectionName = Value
        End Set
    End Property
    ''' <summary>
    ''' Processes LoadCases in order. Data is changed in place for the run: strengths divided by
    ''' 1000, depths and flange thicknesses divided by cos of the beam angle, Lb multiplied by 1000,
    ''' and the beam stiffener widths reduced by the web thickness. These changes are undone after
    ''' the loop, so the caller sees Data in its own units again.
    ''' </summary>
    Public Sub Calculate()
        Dim hr_haunch, hl_haunch As Double
        With Data
            ' Each call starts a fresh result list, so repeated calls do not accumulate outputs.
            Outputs = New ArrayList
            ' Drops the first character of the steel quality text and parses the rest as a number,
            ' then scales it by 1/1000 like the other strengths.
            BackingPlatefy = CDbl(.BackingPlateSteelQuality.Remove(0, 1)) / 1000
            'New UILibrary Modifications
            .Column.fu = .Column.fu / 1000
            ' Strengths are divided by 1000 here and multiplied back after the loop. The 0.235 and
            ' 0.275 tests for the weld factors and the 0.235 in the slenderness and d/tw limits
            ' depend on this scale.
            .Column.fy = .Column.fy / 1000
            .EndPlateLeft.fu = .EndPlateLeft.fu / 1000
            .EndPlateLeft.fy = .EndPlateLeft.fy / 1000
            .BeamLeft.fu = .BeamLeft.fu / 1000
            .BeamLeft.fy = .BeamLeft.fy / 1000
            .BoltsLeft.fub = .BoltsLeft.fub / 1000
            .BoltsLeft.fyb = .BoltsLeft.fyb / 1000
            .HaunchLeft.fu = .HaunchLeft.fu / 1000
            .HaunchLeft.fy = .HaunchLeft.fy / 1000
            .EndPlateRight.fu = .EndPlateRight.fu / 1000
            .EndPlateRight.fy = .EndPlateRight.fy / 1000
            .BeamRight.fu = .BeamRight.fu / 1000
            .BeamRight.fy = .BeamRight.fy / 1000
            .BoltsRight.fub = .BoltsRight.fub / 1000
            .BoltsRight.fyb = .BoltsRight.fyb / 1000
            .HaunchRight.fu = .HaunchRight.fu / 1000
            .HaunchRight.fy = .HaunchRight.fy / 1000
            .fy_stiff = .fy_stiff / 1000
            .fy_stiff_beam_left = .fy_stiff_beam_left / 1000
            .fy_stiff_beam_right = .fy_stiff_beam_right / 1000
            ' Depths and flange thicknesses of each beam and haunch are divided by cos of that
            ' beam's angle. For example, h = 300 at 20° becomes 300 / 0.9397 ≈ 319.3. The
            ' multiplications after the loop reverse this.
            .BeamRight.h = .BeamRight.h / Cos(PI * .degrees_right / 180)
            .BeamRight.tf = .BeamRight.tf / Cos(PI * .degrees_right / 180)
            .HaunchRight.h = .HaunchRight.h / Cos(PI * .degrees_right / 180)
            .HaunchRight.tf = .HaunchRight.tf / Cos(PI * .degrees_right / 180)
            .BeamLeft.h = .BeamLeft.h / Cos(PI * .degrees_left / 180)
            .BeamLeft.tf = .BeamLeft.tf / Cos(PI * .degrees_left / 180)
            .HaunchLeft.h = .HaunchLeft.h / Cos(PI * .degrees_left / 180)
            .HaunchLeft.tf = .HaunchLeft.tf / Cos(PI * .degrees_left / 180)
            'End of New UILibrary Modifications
            .Lb_left *= 1000
            .Lb_right *= 1000
            ' Beam stiffener widths lose the beam web thickness for the calculation. The same
            ' amount is added back after the loop.
            .bst_beam_left = .bst_beam_left - .BeamLeft.tw
            .bst_beam_right = .bst_beam_right - .BeamRight.tw
            ' Haunch depths are overwritten by h_haunch_right and h_haunch_left, replacing the
            ' angle-scaled values set above. hr_haunch and hl_haunch keep these values for the
            ' write-back after the loop.
            .HaunchRight.h = .h_haunch_right
            .HaunchLeft.h = .h_haunch_left
            hr_haunch = .HaunchRight.h
            hl_haunch = .HaunchLeft.h
            ' A bolt zone with zero rows or zero columns has both counts set to zero. This keeps
            ' the row totals used by the solvers consistent with the bolt counts from GetBoltsNr.
            If .EndPlateRight.RowsUp = 0 Or .EndPlateRight.ColumnsUp = 0 Then
                .EndPlateRight.RowsUp = 0
                .EndPlateRight.ColumnsUp = 0
            End If
            If .EndPlateRight.RowsBeside = 0 Or .EndPlateRight.ColumnsBeside = 0 Then
                .EndPlateRight.RowsBeside = 0
                .EndPlateRight.ColumnsBeside = 0
            End If
            If .EndPlateRight.RowsBelow = 0 Or .EndPlateRight.ColumnsBelow = 0 Then
                .EndPlateRight.RowsBelow = 0
                .EndPlateRight.ColumnsBelow = 0
            End If
            If .EndPlateLeft.RowsUp = 0 Or .EndPlateLeft.ColumnsUp = 0 Then
                .EndPlateLeft.RowsUp = 0
                .EndPlateLeft.ColumnsUp = 0
            End If
            If .EndPlateLeft.RowsBeside = 0 Or .EndPlateLeft.ColumnsBeside = 0 Then
                .EndPlateLeft.RowsBeside = 0
                .EndPlateLeft.ColumnsBeside = 0
            End If
            If .EndPlateLeft.RowsBelow = 0 Or .EndPlateLeft.ColumnsBelow = 0 Then
                .EndPlateLeft.RowsBelow = 0
                .EndPlateLeft.ColumnsBelow = 0
            End If
            ' Every load case reuses the same Data and private fields. Per-case changes (moment
            ' sign, ReverseDims, stiffener swaps, dist_st_fbeam) are undone before the next
            ' iteration starts.
            For Each Cs As LoadCase_10 In LoadCases
                ' A fresh output object per case, filled by the solvers and added to Outputs near
                ' the end of the iteration.
                Out = New EndPlateBeamColumnOutputs
                Mcol = Cs.Medc
                Vcol = Cs.Vedc
                Ncol = Cs.Nedc

                Dim CosRight, SinRight, CosLeft, SinLeft As Double
                ' Beam forces are rotated by the beam angle: Nb = cos·N + sin·V and Vb = −sin·N +
                ' cos·V. At 0° they pass through unchanged. At 30° with N = 10 and V = 20, Nb ≈
                ' 18.66 and Vb ≈ 12.32.
                CosRight = Cos(.degrees_right / 180 * PI)
                SinRight = Sin(.degrees_right / 180 * PI)
                Mb_right = Cs.Medbr
                Nb_right = CosRight * Cs.Nedbr + SinRight * Cs.Vedbr
                Vb_right = -SinRight * Cs.Nedbr + CosRight * Cs.Vedbr
                CosLeft = Cos(.degrees_left / 180 * PI)
                SinLeft = Sin(.degrees_left / 180 * PI)
                Mb_left = Cs.Medbl
                Nb_left = CosLeft * Cs.Nedbl + SinLeft * Cs.Vedbl
                Vb_left = -SinLeft * Cs.Nedbl + CosLeft * Cs.Vedbl

                ' The sign is recorded before the moment is made positive. ReverseDims then flips
                ' the end-plate layout so the solvers work with a non-negative moment. The same
                ' flip is repeated at the end of the iteration.
                NegativeMoment_right = (Mb_right < 0)
                NegativeMoment_left = (Mb_left < 0)
                If Mb_right < 0 Then
                    Mb_right *= -1
                    .EndPlateRight.ReverseDims()
                End If
                If Mb_left < 0 Then
                    Mb_left *= -1
                    .EndPlateLeft.ReverseDims()
                End If
                ' The backing-plate flag follows the moment sign: the Down flag for a negative
                ' moment, the Up flag otherwise.
                If NegativeMoment_right Then
                    BackingPlate_right = .BackingPlateDown_right
                Else
                    BackingPlate_right = .BackingPlateUp_right
                End If
                If NegativeMoment_left Then
                    BackingPlate_left = .BackingPlateDown_left
                Else
                    BackingPlate_left = .BackingPlateUp_left
                End If
                ' Each side's b is |1 − Mother/Mthis|, capped at 2, with the divisor kept at least
                ' 0.0001. Mb_right = 100 and Mb_left = 40 give b_right = 0.6 and b_left = 1.5.
                ' Equal moments give 0. Mb_right = 0 with a non-zero left moment makes the ratio
                ' huge, so b_right is capped at 2.
                b_right = Min(Abs(1 - Mb_left / Max(Mb_right, 0.0001)), 2)
                b_left = Min(Abs(1 - Mb_right / Max(Mb_left, 0.0001)), 2)
                ' Column web plates add bs·tw to the shear area.
                Avc = .Column.Av
                If .UseOfColumnWebPlates Then
                    Avc += .bs * .Column.tw
                End If
                ' dredge is how far the end plate projects beyond the beam's depth. bpbeffa adds
                ' that projection to the plate thickness, capped at twice the thickness. Thickness
                ' 20 with projection 10 gives 30; with projection 50 it gives 40.
                Dim dredge As Double = .EndPlateRight.height - .EndPlateRight.h_over - .BeamRight.h
                Dim bpbeffa As Double = Min(.EndPlateRight.thickness + dredge, 2 * .EndPlateRight.thickness)
                Dim acol_right As Double
                ' The root dimension for a welded column is √2 times the weld size; a rolled
                ' column uses its root radius.
                If .Column.Welded Then
                    acol_right = Sqrt(2) * .Column.r_weld
                Else
                    acol_right = .Column.r
                End If
                ' A haunch in positive moment uses the haunch flange thickness divided by cos
                ' Theta as the loaded width; otherwise the beam flange thickness is used. The
                ' column part, 5·(tf + acol), is the same for both sides.
                If .Haunch_right And Not NegativeMoment_right Then
                    beffcwc_right = .HaunchRight.tf / Cos(PI * .Theta_right / 180) + 2.8284271247461903 * .abp2_right + 5 * (.Column.tf + acol_right) + bpbeffa
                Else
                    beffcwc_right = .BeamRight.tf + 2.8284271247461903 * .abp2_right + 5 * (.Column.tf + acol_right) + bpbeffa
                End If
                ' Two reduction values from the same ratio r = beff·tw/Avc. For r = 0.5, m =
                ' 1/√1.325 ≈ 0.869 and x = 1/√2.3 ≈ 0.659.
                Dim m_right As Double = 1 / Sqrt(1 + 1.3 * (beffcwc_right * .Column.tw / Avc) ^ 2)
                Dim x_right As Double = 1 / Sqrt(1 + 5.2 * (beffcwc_right * .Column.tw / Avc) ^ 2)
                ' omega is 1 up to b = 0.5, falls linearly to m at b = 1, then moves linearly
                ' toward x at b = 2. With m = 0.869, b = 0.6 gives 0.869 + 2·0.4·0.131 ≈ 0.974.
                ' With x = 0.659, b = 1.5 gives 0.869 + 0.5·(0.659 − 0.869) ≈ 0.764.
                If b_right >= 0 And b_right <= 0.5 Then
                    omega_right = 1.0
                ElseIf b_right >= 0.5 And b_right <= 1 Then
                    omega_right = m_right + 2 * (1 - b_right) * (1 - m_right)
                ElseIf b_right = 1.0 Then
                    omega_right = m_right
                ElseIf b_right > 1 And b_right < 2 Then
                    omega_right = m_right + (b_right - 1) * (x_right - m_right)
                Else
                    omega_right = x_right
                End If
                ' The left factors are worked out only when a left beam exists. Otherwise
                ' beffcwc_left and omega_left keep the values from the previous case or call.
                If .Left_Connection Then
                    Dim dredge_left As Double = .EndPlateLeft.height - .EndPlateLeft.h_over - .BeamLeft.h
                    Dim bpbeffa_left As Double = Min(.EndPlateLeft.thickness + dredge_left, 2 * .EndPlateLeft.thickness)
                    If .Haunch_left And Not NegativeMoment_left Then
                        ' acol_right depends only on the column, so the left width uses the same
                        ' value.
                        beffcwc_left = .HaunchLeft.tf / Cos(PI * .Theta_left / 180) + 2.8284271247461903 * .abp2_left + 5 * (.Column.tf + acol_right) + bpbeffa_left
                    Else
                        beffcwc_left = .BeamLeft.tf + 2.8284271247461903 * .abp2_left + 5 * (.Column.tf + acol_right) + bpbeffa_left
                    End If
                    Dim m_left As Double = 1 / Sqrt(1 + 1.3 * (beffcwc_left * .Column.tw / Avc) ^ 2)
                    Dim x_left As Double = 1 / Sqrt(1 + 5.2 * (beffcwc_left * .Column.tw / Avc) ^ 2)
                    If b_left >= 0 And b_left <= 0.5 Then
                        omega_left = 1.0
                    ElseIf b_left >= 0.5 And b_left <= 1 Then
                        omega_left = m_left + 2 * (1 - b_left) * (1 - m_left)
                    ElseIf b_left = 1.0 Then
                        omega_left = m_left
                    ElseIf b_left > 1 And b_left < 2 Then
                        omega_left = m_left + (b_left - 1) * (x_left - m_left)
                    Else
                        omega_left = x_left
                    End If
                End If

                ' For a negative moment the over and below stiffener flags are swapped for the
                ' right solve, matching the flipped plate, and swapped back straight after. The
                ' left side does the same on its own.
                If NegativeMoment_right Then
                    Dim exchb As Boolean = .Stiffener_over
                    .Stiffener_over = .Stiffener_below
                    .Stiffener_below = exchb
                End If
                SolveRightConnection()
                If NegativeMoment_right Then
                    Dim exchb As Boolean = .Stiffener_over
                    .Stiffener_over = .Stiffener_below
                    .Stiffener_below = exchb
                End If
                If .Left_Connection Then
                    'We need to change temporarily the dist_st_fbeam if beam heights are different.
                    'This is because SolveLeftConnection works with dist_st_fbeam for a symmetrical connection,
                    'i.e it uses the same value for the distance of the stiff from the flange in both the left and
                    'right connection.
                    Dim tempdist_st_fbeam As Double = .dist_st_fbeam
                    ' For example, dist_st_fbeam 50, right tf 10, left tf 12, left h 400 and right
                    ' h 300 give 50 − 5 − 50 + 6 = 1 for the left solve.
                    Dim dist_st_fbeam_left As Double = .dist_st_fbeam
                    dist_st_fbeam_left -= .BeamRight.tf / 2
                    dist_st_fbeam_left -= (.BeamLeft.h - .BeamRight.h) / 2
                    dist_st_fbeam_left += .BeamLeft.tf / 2
                    .dist_st_fbeam = dist_st_fbeam_left
                    'Now exchange the stiffeners when beam is in negative moment
                    If NegativeMoment_left Then
                        Dim exchb As Boolean = .Stiffener_over
                        .Stiffener_over = .Stiffener_below
                        .Stiffener_below = exchb
                    End If
                    SolveleftConnection()
                    If NegativeMoment_left Then
                        Dim exchb As Boolean = .Stiffener_over
                        .Stiffener_over = .Stiffener_below
                        .Stiffener_below = exchb
                    End If
                    'Now that the solveleft is ended, return .dist_st_fbeam to its original value.
                    .dist_st_fbeam = tempdist_st_fbeam
                End If

                ' Column plastic moment, once for a top-storey column (No_Upper_Floor) and twice
                ' otherwise.
                Dim MpIdealColumn As Double
                If .No_Upper_Floor Then
                    MpIdealColumn = .Column.Wply * .Column.fy / .gamaM0
                Else
                    MpIdealColumn = 2 * .Column.Wply * .Column.fy / .gamaM0
                End If
                ' Ratio of the difference between the two joints' moment resistances to the
                ' column's plastic moment. The /1000 puts MpIdealColumn on the MRd scale. Without
                ' a left connection MRd_left keeps the value the new output object starts with.
                Out.Moment_Capacity_Total = Abs((Out.MRd_right - Out.MRd_left) / (MpIdealColumn / 1000))
                'DAMAGE ASSESMENT
                If .UseOfColumnWebPlates Then
                    ' Shear on the column web plates takes half of the panel resistance Vwp,
                    ' reduced by the plates' share of the combined area.
                    Dim Vwp_col As Double
                    'Check shear on column web plates(s)
                    Vwp_col = 0.5 * Vwp * (1 - (2 * .ts * .bs) / (2 * .ts * .bs + 1.04 * .Column.h * .Column.tw))
                    Dim Su, Sy, n, As_requcw, Fw_edw As Double
                    Su = .Column.fu
                    Sy = .Column.fy
                    ' The weld factor is chosen by the column fy on the 1/1000 scale: 0.235 gives
                    ' 0.8, 0.275 gives 0.85, and any other value 0.9. The 0.0001 tolerance absorbs
                    ' rounding from the division.
                    If Abs(Sy - 0.235) < 0.0001 Then
                        n = 0.8
                    ElseIf Abs(Sy - 0.275) < 0.0001 Then
                        n = 0.85
                    Else
                        n = 0.9
                    End If
                    ' Weld design strength, fu / √3 divided by n·gamaM2.
                    Fw_edw = Su / Sqrt(3) / (n * .gamaM2)
                    ' Shear stress in the plate welds: the shear share divided by the weld length
                    ' (the shorter of bs and ls) times the throat aColumnWebPlates.
                    As_requcw = Vwp_col / (Min(.bs, .ls) * .aColumnWebPlates)

                    ' Only the reported strength is multiplied by 100. The capacity ratio on the
                    ' next line uses the unscaled Fw_edw.
                    Out.WeldStrengthColumnPlates = 100 * Fw_edw
                    Out.WeldColumnPlatesCapacity = As_requcw / Fw_edw

                    'Also check Leff for column web plates
                    Dim l_down, l_up, dsp As Double
                    ' Cleared for each case and set True if either side fails a distance condition
                    ' below.
                    Out.FailColumnWebPlate_distances = False
                    ' l_down is the summed tension Leff and l_up the compression width. For a
                    ' negative moment they are stored as up and down respectively; for a positive
                    ' moment they are swapped, and a haunch depth is also taken from the room
                    ' below.
                    l_down = SigmaLeffTension_right
                    l_up = beffcwc_right
                    Dim Wpl_heffleft_check As Double = 0
                    If NegativeMoment_right Then
                        Out.l_up_right_columnwebplates = l_up
                        Out.l_down_right_columnwebplates = l_down
                        If .Haunch_right Then Wpl_heffleft_check = 0
                    Else 'Positive moment
                        Out.l_up_right_columnwebplates = l_down
                        Out.l_down_right_columnwebplates = l_up
                        If .Haunch_right Then Wpl_heffleft_check = .h_haunch_right
                    End If
                    ' d1 and d2 are the available plate lengths above and below the beam. f1 and
                    ' f2 below are the lengths the spread tension and compression zones need on
                    ' each side.
                    Out.d1 = .dist_webplate_over_endplate + .EndPlateRight.h_over
                    Out.d2 = .ls - .dist_webplate_over_endplate - .EndPlateRight.h_over - .BeamRight.h - Wpl_heffleft_check
                    Dim t_temp_check As Double
                    Dim h_temp_check As Double
                    If .Haunch_right Then
                        t_temp_check = .HaunchRight.tf
                        h_temp_check = .BeamRight.h + .HaunchRight.h
                    Else
                        t_temp_check = .BeamRight.tf
                        h_temp_check = .BeamRight.h
                    End If
                    ' f1 measures how far the upper zone reaches beyond the section depth,
                    ' starting from the flange centre and the lever arm zeq_right.
                    Out.f1 = t_temp_check / 2 + zeq_right + Out.l_up_right_columnwebplates / 2 - h_temp_check
                    Out.f2 = Out.l_down_right_columnwebplates / 2 - t_temp_check / 2
                    ' A side fails if either zone overruns its available length or the two zones
                    ' together exceed the plate length ls.
                    If (Out.f1 <= Out.d1 And Out.f2 <= Out.d2 And _
                                Out.l_up_right_columnwebplates + Out.l_down_right_columnwebplates <= .ls) = False Then
                        Out.FailColumnWebPlate_distances = True
                    End If
                    'Left side
                    If .Left_Connection Then
                        ' dsp aligns the two beams' centre lines to find where the web plate
                        ' starts relative to the left end plate.
                        dsp = .BeamRight.h / 2 + .EndPlateRight.h_over + .dist_webplate_over_endplate - .BeamLeft.h / 2 - .EndPlateLeft.h_over

                        Wpl_heffleft_check = 0
                        l_down = SigmaLeffTension_left
                        l_up = beffcwc_left
                        If NegativeMoment_left Then
                            Out.l_up_left_columnwebplates = l_up
                            Out.l_down_left_columnwebplates = l_down
                            If .Haunch_left Then Wpl_heffleft_check = 0
                        Else 'Positive moment
                            Out.l_up_left_columnwebplates = l_down
                            Out.l_down_left_columnwebplates = l_up
                            If .Haunch_left Then Wpl_heffleft_check = .HaunchLeft.h
                        End If
                        Out.d3 = dsp + .EndPlateLeft.h_over
                        ' As on the right, a positive-moment haunch uses up part of the length
                        ' below the beam.
                        Out.d4 = .ls - dsp - .EndPlateLeft.h_over - .BeamLeft.h - Wpl_heffleft_check
                        If .Haunch_left Then
                            t_temp_check = .HaunchLeft.tf
                            h_temp_check = .BeamLeft.h + .HaunchLeft.h
                        Else
                            t_temp_check = .BeamLeft.tf
                            h_temp_check = .BeamLeft.h
                        End If
                        Out.f3 = t_temp_check / 2 + zeq_left + Out.l_up_left_columnwebplates / 2 - h_temp_check
                        Out.f4 = Out.l_down_left_columnwebplates / 2 - t_temp_check / 2

                        If (Out.f3 <= Out.d3 And Out.f4 <= Out.d4 And _
                            Out.l_up_left_columnwebplates + Out.l_down_left_columnwebplates <= .ls) = False Then
                            Out.FailColumnWebPlate_distances = True
                        End If
                    End If
                End If

                ' Without a left beam the left rotation check is marked unnecessary, so it cannot
                ' raise ComboFails.
                If .Left_Connection = False Then
                    Out.NoNeedToCheckRotationCapacity_left = True
                End If
                'Find out whether a condition of the existence of backing plates is fulfilled
                Dim BackingPlate As Boolean = .BackingPlateUp_right Or .BackingPlateDown_right
                Dim BackingPlateL As Boolean = .BackingPlateUp_left Or .BackingPlateDown_left
                'Check if the condition of the existence of backing plates is fulfilled
                If Out.Moment_Capacity_left > 1 Or Out.Moment_Capacity_right > 1 Or Out.Moment_Capacity_Total > 1 _
                    Or Out.Shear_Capacity_left > 1 Or Out.Shear_Capacity_right > 1 Or Out.AxialExceedsUpperBound_right = True _
                    Or Out.AxialExceedsUpperBound_left = True Or Out.Weld_Capacity_left > 1 Or Out.Weld_Capacity_right > 1 _
                    Or Out.InteractionBoltsCapacity_right > 1 Or Out.InteractionBoltsCapacity_left > 1 _
                    Or Out.WeldColumnPlatesCapacity > 1 _
                    Or ((BackingPlate And .hbp < Out.minhb_right) Or _
                        (.Left_Connection And BackingPlateL And .hbp < Out.minhb_left)) _
                     Or (Not Out.NoNeedToCheckRotationCapacity_right And .CheckRotationalCapacity = True And Not Out.SufficientRotationCapacityEC_right) _
                    Or (Not Out.NoNeedToCheckRotationCapacity_left And .CheckRotationalCapacity = True And Not Out.SufficientRotationCapacityEC_left) Then
                    ' Set when any capacity ratio exceeds 1, an axial force exceeds its bound, a
                    ' backing plate is shorter than the required minhb, or rotation capacity is
                    ' required and found insufficient. Otherwise the flag keeps its initial value.
                    Out.ComboFails = True
                End If

                Outputs.Add(Out)
                ' Undoes the sign flip and the ReverseDims call from the start of the iteration,
                ' so the next case starts from the caller's plate layout.
                If NegativeMoment_right Then
                    Mb_right *= -1
                    .EndPlateRight.ReverseDims()
                End If
                If NegativeMoment_left Then
                    Mb_left *= -1
                    .EndPlateLeft.ReverseDims()
                End If
            Next
            ' Write-back of the pre-loop changes, in reverse of the scaling applied at the start.
            .bst_beam_left = .bst_beam_left + .BeamLeft.tw
            .bst_beam_right = .bst_beam_right + .BeamRight.tw
            .h_haunch_right = hr_haunch
            .h_haunch_left = hl_haunch
            'New UILibrary Modifications
            .BeamRight.h = .BeamRight.h * Cos(PI * .degrees_right / 180)
            .BeamRight.tf = .BeamRight.tf * Cos(PI * .degrees_right / 180)
            .HaunchRight.h = .HaunchRight.h * Cos(PI * .degrees_right / 180)
            .HaunchRight.tf = .HaunchRight.tf * Cos(PI * .degrees_right / 180)
            .BeamLeft.h = .BeamLeft.h * Cos(PI * .degrees_left / 180)
            .BeamLeft.tf = .BeamLeft.tf * Cos(PI * .degrees_left / 180)
            .HaunchLeft.h = .HaunchLeft.h * Cos(PI * .degrees_left / 180)
            .HaunchLeft.tf = .HaunchLeft.tf * Cos(PI * .degrees_left / 180)
            .Lb_left /= 1000
            .Lb_right /= 1000
            .Column.fu = .Column.fu * 1000
            .Column.fy = .Column.fy * 1000
            .EndPlateLeft.fu = .EndPlateLeft.fu * 1000
            .EndPlateLeft.fy = .EndPlateLeft.fy * 1000
            .BeamLeft.fu = .BeamLeft.fu * 1000
            .BeamLeft.fy = .BeamLeft.fy * 1000
            .BoltsLeft.fub = .BoltsLeft.fub * 1000
            .BoltsLeft.fyb = .BoltsLeft.fyb * 1000
            .HaunchLeft.fu = .HaunchLeft.fu * 1000
            .HaunchLeft.fy = .HaunchLeft.fy * 1000
            .EndPlateRight.fu = .EndPlateRight.fu * 1000
            .EndPlateRight.fy = .EndPlateRight.fy * 1000
            .BeamRight.fu = .BeamRight.fu * 1000
            .BeamRight.fy = .BeamRight.fy * 1000
            .BoltsRight.fub = .BoltsRight.fub * 1000
            .BoltsRight.fyb = .BoltsRight.fyb * 1000
            .HaunchRight.fu = .HaunchRight.fu * 1000
            .HaunchRight.fy = .HaunchRight.fy * 1000
            .fy_stiff = .fy_stiff * 1000
            .fy_stiff_beam_left = .fy_stiff_beam_left * 1000
            .fy_stiff_beam_right = .fy_stiff_beam_right * 1000
            'End of New UILibrary Modifications
        End With
    End Sub

    ''' <summary>
    ''' Per load case: finds the tension rows and the rotational stiffness, resists each bolt row
    ''' individually and in groups, caps rows by column web and beam flange limits, and sums the
    ''' moment resistance. It then classifies stiffness and strength, checks bolt shear and
    ''' tension-shear interaction and rotation capacity, and finally the beam-to-plate welds. All
    ''' results go into Out.
    ''' </summary>
    Private Sub SolveRightConnection()
        Dim minDistOverFirstRow As Double
        Dim FvbRows() As Double
        Dim Avb As Double
        Dim NrTensionRows, ShearGoverns As Integer
        Dim lastBoltDistance As Double
        Dim FtFinal() As Double
        Dim Fbfc, Fcwc, Fcws As Double
        Dim LeffFinal(), FtIndividual() As Double
        Dim Fv As Double
        Dim i As Integer
        Dim Ib, K1, K10, K2, K3, K4, K5, kb, keff, Keq As Double
        Dim LeffGroup(), LeffIndividual() As Double
        Dim MjRd_limit, mu, MplRd_beam, MjRd, MjRd2 As Double
        Dim nRows As Integer
        Dim Sj, Sj_ini, SumKh, SumKh2, VperBolt, VRd, Welb, Wplb As Double
        Dim j As Integer
        Dim zeq, dist, halfGauge, hr, Lb, LeffColumn, LeffPlate, mDist, mOver, Fbwt, Fcfb, Fcwt, Fpb, FtMin, LeffRow As Double
        Dim k As Integer
        Dim FtGroup() As Double
        Dim SumAbove As Double
        Dim startRow As Integer
        Dim FcwtG, FcfbG, FpbG, FbwtG, FtGroupMin As Double
        Dim m As Integer
        Dim SumGroup, LeffG, Fi As Double
        Dim Fk, hi, hk, hLever, Fb As Double
        Dim FvMin, FtRd2 As Double
        Dim AllShear As Boolean
        Dim dBolt As Double
        Dim mech As CriticalMechanism
        Dim AllBending, ThinPlates As Boolean
        With Data
            ' Recomputed on every call because ReverseDims may have changed the plate layout for
            ' this case.
            .BoltsDistances_right = GeneralMethods.FindBoltsDistances_Endplate(.EndPlateRight, .BeamRight)
            ' dist is the row's distance above mid-thickness of the flange at h_over + h. A row
            ' counts as tension if it lies above mid-depth, or above that flange centre when a
            ' haunch is in positive moment. The stiffness loop then takes rows 1..NrTensionRows,
            ' so the distances are expected in increasing order.
            NrTensionRows = 0
            For i = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                dist = .EndPlateRight.h_over + .BeamRight.h - .BeamRight.tf / 2 - .BoltsDistances_right(i - 1)
                If .Haunch_right And Not NegativeMoment_right Then
                    If dist > .BeamRight.tf / 2 Then
                        NrTensionRows += 1
                    End If
                ElseIf dist > .BeamRight.h / 2 Then
                    NrTensionRows += 1
                End If
            Next
            SumKh2 = 0
            SumKh = 0
            For i = 1 To NrTensionRows
                If .Haunch_right And Not NegativeMoment_right Then
                    ' Lever arm to the haunch flange centre, using its thickness divided by cos
                    ' Theta; the plain case uses the beam flange centre.
                    hr = .EndPlateRight.h_over + .BeamRight.h + .HaunchRight.h - 0.5 * .HaunchRight.tf / Cos(PI * .Theta_right / 180) - .BoltsDistances_right(i - 1)
                Else
                    hr = .EndPlateRight.h_over + .BeamRight.h - .BeamRight.tf / 2 - .BoltsDistances_right(i - 1)
                End If
                LeffColumn = Calculate_LeffcK_right(i)
                ' K3 is the column web spring, K4 the column flange spring, K5 the end-plate
                ' spring and K10 the bolt spring. Each is built from that row's effective length
                ' and the relevant thickness.
                K3 = 0.7 * LeffColumn * .Column.tw / (.Column.h - 2 * .Column.tf)
                halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
                If .Column.Welded Then
                    mDist = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
                Else
                    mDist = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
                End If
                K4 = 0.9 * LeffColumn * .Column.tf ^ 3 / mDist ^ 3
                LeffPlate = Calculate_LeffpK_right(i, NrTensionRows)
                ' Rows above h_over take m from their distance to the flange line. Other rows take
                ' m from the half gauge less half the web and the weld allowance.
                If .BoltsDistances_right(i - 1) < .EndPlateRight.h_over Then
                    mOver = .EndPlateRight.h_over - .BoltsDistances_right(i - 1)
                    mDist = mOver - 0.8 * .abp2_right
                Else
                    halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
                    mDist = halfGauge - .BeamRight.tw / 2 - 0.8 * .abp1_right
                End If
                K5 = 0.9 * LeffPlate * .EndPlateRight.thickness ^ 3 / mDist ^ 3
                ' Bolt elongation length: column flange plus plate thickness plus half of 2·tw +
                ' th + tn taken from the bolt data.
                Lb = .Column.tf + .EndPlateRight.thickness + 0.5 * (2 * .BoltsRight.tw + .BoltsRight.th + .BoltsRight.tn)
                K10 = 1.6 * .BoltsRight.BoltEffectiveArea / Lb
                ' The four springs act in series. With K3 = K4 = K5 = K10 = 4, keff = 1/(4·0.25) =
                ' 1.
                keff = 1 / (1 / K3 + 1 / K4 + 1 / K5 + 1 / K10)
                SumKh2 += keff * hr ^ 2
                SumKh += keff * hr
            Next
            ' zeq = Σk·h² / Σk·h and Keq = Σk·h / zeq. Two rows with k = 1 at h = 400 and 300 give
            ' zeq = 250000/700 ≈ 357.1 and Keq ≈ 1.96.
            zeq = SumKh2 / SumKh
            zeq_right = zeq
            Keq = SumKh / zeq
            K1 = Calculate_K1_right(b_right, zeq)
            K2 = Calculate_K2_right(beffcwc_right)
            ' Also stores Vwp as a side effect. Fcws, Fcwc and Fbfc are limits shared by all rows,
            ' used below in order from the top row down.
            Fcws = Calculate_Fcws_right(Avc, b_right)
            Out.Fcws_right = Fcws
            Fcwc = Calculate_Fcwc_right(omega_right, beffcwc_right)
            Out.Fcwc_right = Fcwc
            Fbfc = Calculate_Fbfc_right()
            Out.Fbfc_right = Fbfc
            ' Resistance uses every bolt row, not only the tension rows counted for stiffness.
            ' Rows whose capacity runs out are cut off later.
            nRows = .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
            FtIndividual = New Double(nRows - 1) {}
            Out.V_Fcwt_right = New Double(nRows - 1) {}
            Out.V_Fcfb_right = New Double(nRows - 1) {}
            Out.V_Fpb_right = New Double(nRows - 1) {}
            Out.V_Fbwt_right = New Double(nRows - 1) {}
            Out.CriticalMechanisms_right = New CriticalMechanism(nRows - 1) {}
            LeffIndividual = New Double(nRows - 1) {}
            LeffGroup = New Double(nRows - 1) {}
            LeffFinal = New Double(nRows - 1) {}
            LeffRight_Group = New Boolean(nRows - 1) {}
            CriticalMechanisms_for_Row_Part_Of_Group = New CriticalMechanism(nRows - 1) {}
            CriticalMechanisms_for_Row_Individually = New CriticalMechanism(nRows - 1) {}
            ' Each row's own resistance is the smallest of four mechanisms, and each value is kept
            ' for the report.
            For i = 1 To nRows
                Fcwt = Calculate_Fcwt_right(i, omega_right)
                Out.V_Fcwt_right(i - 1) = Fcwt
                Fcfb = Calculate_Fcfb_right(i)
                Out.V_Fcfb_right(i - 1) = Fcfb
                Fpb = Calculate_Fpb_right(i)
                Out.V_Fpb_right(i - 1) = Fpb
                Fbwt = Calculate_Fbwt_right(i)
                Out.V_Fbwt_right(i - 1) = Fbwt
                FtMin = Min(Min(Fcwt, Fcfb), Min(Fpb, Fbwt))
                FtIndividual(i - 1) = FtMin
                ' On ties the earlier test wins: column web, then column flange, then end plate,
                ' then beam web. The governing function is run again only to fill LeffRow through
                ' its ByRef argument.
                If FtMin = Fcwt Then
                    Calculate_Fcwt_right(i, omega_right, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebTension
                ElseIf FtMin = Fcfb Then
                    Calculate_Fcfb_right(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnFlangeBending
                ElseIf FtMin = Fpb Then
                    Calculate_Fpb_right(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.EndplateBending
                Else
                    Calculate_Fbwt_right(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.BeamWebTension
                End If
                LeffIndividual(i - 1) = LeffRow
            Next
            ' Row i is also limited by every group ending at i. A group's capacity minus what rows
            ' startRow..i−1 carry on their own is what is left for row i.
            FtFinal = New Double(nRows - 1) {}
            For i = 1 To nRows
                ' Index i−1 is for the single row itself and is set to 1e10, so only true groups
                ' can cap the row through this array.
                FtGroup = New Double(i) {}
                For startRow = 1 To i
                    If startRow <> i Then
                        FcwtG = Calculate_Fcwtg_right(omega_right, startRow, i)
                        FcfbG = Calculate_Fcfbg_right(startRow, i)
                        FpbG = Calculate_Fpbg_right(startRow, i)
                        FbwtG = Calculate_Fbwtg_right(startRow, i)
                        ' The mechanism is overwritten for each start row, so the value kept is
                        ' the one for the last group tried, the one starting at row i−1.
                        FtGroupMin = Min(Min(FcwtG, FcfbG), Min(FpbG, FbwtG))
                        If FtGroupMin = FcwtG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.ColumnWebTension
                        ElseIf FtGroupMin = FcfbG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.ColumnFlangeBending
                        ElseIf FtGroupMin = FpbG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.EndplateBending
                        ElseIf FtGroupMin = FbwtG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.BeamWebTension
                        End If
                        SumGroup = 0
                        For m = startRow To i - 1
                            SumGroup += FtIndividual(m - 1)
                        Next
                        ' For example, a group of rows 1–3 worth 500, with rows 1 and 2 worth 180
                        ' and 170 alone, leaves 150 for row 3.
                        FtGroup(startRow - 1) = FtGroupMin - SumGroup
                    Else
                        FtGroup(startRow - 1) = 1.0E+10
                    End If
                Next
                SumAbove = 0
                For k = 1 To i - 1
                    SumAbove += FtIndividual(k - 1)
                Next
                ' The shared column-side and beam-flange limits are reduced by the single-row
                ' resistances above. With Fcwc = 500 and three rows of 200, the rows get 200, 200
                ' and 100.
                FtFinal(i - 1) = Min(Min(Fcws - SumAbove, Fcwc - SumAbove), Min(Fbfc - SumAbove, FtIndividual(i - 1)))
                ' When a shared limit, not the row's own mechanism, set the value, the row's
                ' mechanism is relabelled to that limit.
                If FtFinal(i - 1) <> FtIndividual(i - 1) Then
                    If FtFinal(i - 1) = Fcws - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebShear
                    ElseIf FtFinal(i - 1) = Fcwc - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebComperession
                    ElseIf FtFinal(i - 1) = Fbfc - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.WebFlangeBeamCompression
                    End If
                End If
                For startRow = 1 To i
                    ' A group value that becomes the running minimum marks the row as
                    ' group-governed.
                    FtFinal(i - 1) = Min(FtFinal(i - 1), FtGroup(startRow - 1))
                    If FtFinal(i - 1) = FtGroup(startRow - 1) Then
                        LeffRight_Group(i - 1) = True
                    End If
                Next
                ' A row with no capacity left ends the count. nRows becomes the rows above it, and
                ' the later rows are dropped from every result.
                If FtFinal(i - 1) <= 0 Then
                    nRows = Min(i - 1, .EndPlateRight.RowsBelow + .EndPlateRight.RowsBeside + .EndPlateRight.RowsUp)
                    Exit For
                End If
            Next
            nRows = Min(nRows, .EndPlateRight.RowsBelow + .EndPlateRight.RowsBeside + .EndPlateRight.RowsUp)
            ' The Leff and mechanism arrays are cut to the rows kept. With nRows = 0 they become
            ' empty.
            ReDim Preserve LeffRight_Group(nRows - 1)
            ReDim Preserve CriticalMechanisms_for_Row_Part_Of_Group(nRows - 1)
            ReDim Preserve CriticalMechanisms_for_Row_Individually(nRows - 1)
            ReDim Preserve LeffIndividual(nRows - 1)
            ReDim Preserve LeffGroup(nRows - 1)
            ' Each row's group Leff is recomputed as a single-row group (i to i), using the
            ' mechanism recorded for it.
            For i = 1 To nRows
                Select Case CriticalMechanisms_for_Row_Part_Of_Group(i - 1)
                    Case CriticalMechanism.ColumnWebTension
                        Calculate_Fcwtg_right(omega_right, i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.ColumnFlangeBending
                        Calculate_Fcfbg_right(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.EndplateBending
                        Calculate_Fpbg_right(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.BeamWebTension
                        Calculate_Fbwtg_right(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                End Select
            Next
            LeffFinal = New Double(nRows - 1) {}
            For i = 1 To nRows
                If LeffRight_Group(i - 1) Then
                    LeffFinal(i - 1) = LeffGroup(i - 1)
                    Out.CriticalMechanisms_right(i - 1) = CriticalMechanisms_for_Row_Part_Of_Group(i - 1)
                Else
                    LeffFinal(i - 1) = LeffIndividual(i - 1)
                    Out.CriticalMechanisms_right(i - 1) = CriticalMechanisms_for_Row_Individually(i - 1)
                End If
            Next
            SigmaLeffTension_right = 0
            For i = 1 To nRows
                SigmaLeffTension_right += LeffFinal(i - 1)
            Next
            ' Sized for every row, filled for the kept rows, then trimmed after the reduction
            ' loop.
            Out.V_F_final_right = New Double(.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow - 1) {}
            For j = 1 To nRows
                Out.V_F_final_right(j - 1) = FtFinal(j - 1)
            Next
            ' A row is capped at a share of any row above that carries more than 1.9 times as
            ' much, scaled by the ratio of lever arms. Fk = 300, Fi = 100, hi = 120 and hk = 400
            ' give a cap of 300·0.3 = 90. Comparing a row with itself never triggers for positive
            ' values.
            For j = 1 To nRows
                Fi = Out.V_F_final_right(j - 1)
                For k = 1 To j
                    Fk = Out.V_F_final_right(k - 1)
                    If Fk > 1.9 * Fi Then
                        If .Haunch_right Then
                            hi = .EndPlateRight.h_over + .BeamRight.h + .HaunchRight.h - .HaunchRight.tf / 2 - .BoltsDistances_right(j - 1)
                            hk = .EndPlateRight.h_over + .BeamRight.h + .HaunchRight.h - .HaunchRight.tf / 2 - .BoltsDistances_right(k - 1)
                        Else
                            hi = .EndPlateRight.h_over + .BeamRight.h - .BeamRight.tf / 2 - .BoltsDistances_right(j - 1)
                            hk = .EndPlateRight.h_over + .BeamRight.h - .BeamRight.tf / 2 - .BoltsDistances_right(k - 1)
                        End If
                        Out.V_F_final_right(j - 1) = Min(Out.V_F_final_right(j - 1), Out.V_F_final_right(k - 1) * hi / hk)
                    End If
                Next
            Next
            ReDim Preserve Out.V_F_final_right(nRows - 1)
            ReDim Preserve Out.CriticalMechanisms_right(nRows - 1)
            ' The moment resistance sums FtFinal times lever arm. It uses FtFinal, not the capped
            ' values just reported.
            MjRd = 0
            For i = 1 To nRows
                If .Haunch_right And Not NegativeMoment_right Then
                    hLever = .EndPlateRight.h_over + .BeamRight.h + .HaunchRight.h - 0.5 * .HaunchRight.tf / Cos(PI * .Theta_right / 180) - .BoltsDistances_right(i - 1)
                Else
                    hLever = .EndPlateRight.h_over + .BeamRight.h - .BeamRight.tf / 2 - .BoltsDistances_right(i - 1)
                End If
                MjRd += FtFinal(i - 1) * hLever
            Next
            ' With no kept rows, both distances are zero and minhb is measured from the first row
            ' only.
            If nRows = 0 Then
                lastBoltDistance = 0
                minDistOverFirstRow = 0
            Else
                lastBoltDistance = .BoltsDistances_right(nRows - 1)
                minDistOverFirstRow = LeffFinal(0) / 2
            End If
            ' minhb is the span from the first to the last kept row plus half the first row's
            ' Leff. Calculate compares it with hbp when a backing plate is present.
            Out.minhb_right = lastBoltDistance - .BoltsDistances_right(0) + minDistOverFirstRow
            Out.MinimumDistance_of_bp_over_first_bolt_row_right = minDistOverFirstRow
            Out.Extend_BP_over_FirstRow_right = .ebp + .BoltsDistances_right(0)
            ' Initial stiffness is E·zeq² over the sum of the compliances 1/K1 + 1/K2 + 1/Keq. A K
            ' of 1e10 adds almost nothing.
            Sj_ini = .Esteel * zeq ^ 2 / (1 / K1 + 1 / K2 + 1 / Keq)
            ' The factor mu is 1 up to two thirds of MjRd, then (1.5·M/MjRd)^2.7. At M = 0.8·MjRd,
            ' mu = 1.2^2.7 ≈ 1.64, so the secant stiffness is about 61 % of the initial one.
            If Mb_right * 1000 <= 2 / 3 * MjRd Then
                mu = 1
            Else
                mu = (1.5 * Mb_right * 1000 / MjRd) ^ 2.7
            End If
            Sj = .Esteel * zeq ^ 2 / (mu * (1 / K1 + 1 / K2 + 1 / Keq))
            ' Rotation is the applied moment, on the MjRd scale, divided by the secant stiffness.
            Out.Rotation_right = Mb_right * 1000 / Sj
            Fv = Calculate_Fv_right()
            FvbRows = New Double(.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow - 1) {}
            ShearGoverns = 0
            ' Each row takes the smaller of bolt shear and bearing. ShearGoverns records whether
            ' shear was smaller for any row.
            For i = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                Fb = Calculate_Fb_right(i)
                If Fv < Fb Then
                    FvbRows(i - 1) = Fv
                    ShearGoverns = 1
                Else
                    FvbRows(i - 1) = Fb
                End If
            Next
            ' If shear governs anywhere, every row is given the weakest row's value. Otherwise the
            ' row values are added.
            If ShearGoverns = 1 Then
                FvMin = FvbRows(0)
                For k = 2 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                    If FvbRows(k - 1) < FvMin Then
                        FvMin = FvbRows(k - 1)
                    End If
                Next
                VRd = (.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow) * FvMin
            Else
                VRd = 0
                For k = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                    VRd += FvbRows(k - 1)
                Next
            End If
            ' Lateral_Unbraced_Frame raises the rigid-joint factor from 8 to 25.
            If .Lateral_Unbraced_Frame Then
                kb = 25
            Else
                kb = 8
            End If
            ' A haunched beam uses the second moment of area from HaunchGeom_right. The other
            ' outputs of that call are not used here.
            If .Haunch_right Then
                HaunchGeom_right(Avb, Wplb, Welb, Ib)
            Else
                Wplb = .BeamRight.Wply
                Ib = .BeamRight.Iy
            End If
            ' Rigid when Sj_ini ≥ kb·E·Ib/Lb, nominally pinned when Sj_ini ≤ 0.5·E·Ib/Lb,
            ' semi-rigid in between. With E·Ib/Lb = 1000 and kb = 8, values from 500 to 8000 fall
            ' in the middle.
            If Sj_ini >= kb * .Esteel * Ib / .Lb_right Then
                Out.StiffnessZone_right = StiffnessZone.rigid
            ElseIf Sj_ini <= 0.5 * .Esteel * Ib / .Lb_right Then
                Out.StiffnessZone_right = StiffnessZone.nominally_pinned
            Else
                Out.StiffnessZone_right = StiffnessZone.semi_rigid
            End If
            ' Uses the plain beam section even when a haunch is present.
            MplRd_beam = .BeamRight.Wply * .BeamRight.fy / .gamaM0
            MjRd2 = MjRd
            ' MRd is reported on the load-case moment scale, so the ratio on the next line
            ' compares like with like.
            Out.MRd_right = MjRd2 / 1000
            Out.Moment_Capacity_right = Abs(Mb_right / Out.MRd_right)
            ' Rotation capacity need not be checked when the joint reaches 1.2 times the beam's
            ' plastic moment.
            If MjRd >= 1.2 * MplRd_beam Then
                Out.NoNeedToCheckRotationCapacity_right = True
            Else
                Out.NoNeedToCheckRotationCapacity_right = False
            End If
            ' The strength limit is the smaller of the beam and the column plastic moments, the
            ' column counted twice when there is an upper floor.
            If .No_Upper_Floor Then
                MjRd_limit = Min(MplRd_beam, .Column.Wply * .Column.fy / .gamaM0)
            Else
                MjRd_limit = Min(MplRd_beam, 2 * .Column.Wply * .Column.fy / .gamaM0)
            End If
            ' At or below a quarter of the limit the joint is nominally pinned, at or above it
            ' full strength, and partial strength in between. With a limit of 400, 80 is pinned
            ' and 250 is partial.
            If MjRd2 <= 0.25 * MjRd_limit Then
                Out.StrengthClass_right = StrengthClass.NominallyPinned
            ElseIf MjRd2 >= MjRd_limit Then
                Out.StrengthClass_right = StrengthClass.FullStrength
            Else
                Out.StrengthClass_right = StrengthClass.PartialStrength
            End If
            Out.Shear_Capacity_right = Abs(Vb_right / VRd)
            Out.VRd_right = VRd
            ' Sized one larger than the row count; only the first nRows entries are filled.
            Out.V_Interaction_Capacity_right = New Double(.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow) {}
            Out.V_Fail_Interaction_right = New Integer(.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow - 1) {}
            ' Shear per bolt divides by twice the row count. V = 120 with 3 rows gives 20.
            VperBolt = Vb_right / (2 * (.EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow))
            ' Every row starts as passing (1), so rows cut off beyond nRows remain passing.
            For i = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                Out.V_Fail_Interaction_right(i - 1) = 1
            Next
            For i = 1 To nRows
                ' Tension term of the interaction check, using 1.8·fub·As/gamaM2.
                FtRd2 = 1.8 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
                ' For example, Ft = 100 with FtRd2 = 150 gives 100/210 ≈ 0.476. Adding 20/80 =
                ' 0.25 for shear gives 0.726, which passes.
                Out.V_Interaction_Capacity_right(i - 1) = Abs(FtFinal(i - 1) / (1.4 * FtRd2) + VperBolt / FvbRows(i - 1))
                If Out.V_Interaction_Capacity_right(i - 1) > 1 Then
                    Out.V_Fail_Interaction_right(i - 1) = 0
                Else
                    Out.V_Fail_Interaction_right(i - 1) = 1
                End If
            Next
            ' The reported interaction value is the largest row value, and 0 when no rows were
            ' kept.
            Out.InteractionBoltsCapacity_right = 0
            For i = 1 To nRows
                If Out.V_Interaction_Capacity_right(i - 1) > Out.InteractionBoltsCapacity_right Then
                    Out.InteractionBoltsCapacity_right = Out.V_Interaction_Capacity_right(i - 1)
                End If
            Next
            If Not Out.NoNeedToCheckRotationCapacity_right Then
                dBolt = .BoltsRight.d
                AllShear = False
                ' AllShear ends True only when the list is not empty and every entry is
                ' ColumnWebShear. The first other entry stops the loop.
                For Each mech In Out.CriticalMechanisms_right
                    If mech = CriticalMechanism.ColumnWebShear Then
                        AllShear = True
                    Else
                        AllShear = False
                        Exit For
                    End If
                Next
                If AllShear Then
                    ' At fy = 0.235 on the internal scale the limit is 69, so an M20 bolt passes
                    ' with a web of about 0.29 or more on the same length scale.
                    If dBolt / .BeamRight.tw <= 69 * Sqrt(0.235 / .BeamRight.fy) Then
                        Out.SufficientRotationCapacityEC_right = True
                    End If
                Else
                    AllBending = False
                    ' AllBending likewise needs every row governed by column flange or end-plate
                    ' bending.
                    For Each mech In Out.CriticalMechanisms_right
                        If mech = CriticalMechanism.ColumnFlangeBending Or mech = CriticalMechanism.EndplateBending Then
                            AllBending = True
                        Else
                            AllBending = False
                            Exit For
                        End If
                    Next
                    ThinPlates = False
                    ' A plate counts as thin when t ≤ 0.36·d·√(fub/fy). With d = 20, fub = 0.8 and
                    ' fy = 0.235 the limit is about 13.3.
                    If .Column.tf <= 0.36 * dBolt * Sqrt(.BoltsRight.fub / .Column.fy) Or .EndPlateRight.thickness <= 0.36 * dBolt * Sqrt(.BoltsRight.fub / .EndPlateRight.fy) Then
                        ThinPlates = True
                    End If
                    Out.SufficientRotationCapacityEC_right = AllBending And ThinPlates
                End If
            End If
            ' Flags an axial force above 5 % of the beam's squash load.
            Out.AxialExceedsUpperBound_right = Abs(Nb_right / (.BeamRight.Area * .BeamRight.fy / .gamaM0)) > 0.05
            CheckRightWelds()
        End With
    End Sub

    ''' <summary>
    ''' Bearing of a bolt row, worked out by the shared helper from both plies: plate thickness and
    ''' beam flange thickness with their fu.
    ''' </summary>
    Private Function Calculate_Fb_right(ByVal row As Integer) As Double
        With Data
            Return GeneralMethods.BearingStrengthBoltGroup(.EndPlateRight, .BoltsRight, Vb_right, .gamaM2, .EndPlateRight.thickness, .BeamRight.tf, .EndPlateRight.fu, .BeamRight.fu, .BoltsDistances_right, row)
        End With
    End Function

    Private Function Calculate_Fv_right() As Double
        With Data
            Return GeneralMethods.BoltShearStrength(.BoltsRight, .gamaM2)
        End With
    End Function

    ''' <summary>
    ''' Beam web tension for a row group: the group Leff times beam web thickness and fy/gamaM0. The
    ''' first call only fills SLeff. A group crossing a stiffened line returns Leff 1e10, so this
    ''' mechanism then never governs.
    ''' </summary>
    Private Function Calculate_Fbwtg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim Fb, Ft1, Ft2 As Double
        With Data
            SLeff = Calculate_Leffprg_right(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Calculate_Leffprg_right(starting_row, ending_row, Ft1, Ft2, Fb) * .BeamRight.tw * .BeamRight.fy / .gamaM0
        End With
    End Function

    ''' <summary>
    ''' End-plate bending of a row group. SLeff is passed through to the caller.
    ''' </summary>
    Private Function Calculate_Fpbg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        With Data
            Return Calculate_TSeffprg_right(starting_row, ending_row, SLeff)
        End With
    End Function

    ''' <summary>
    ''' Column-flange bending of a row group, or 1e10 when BeamSplices is set.
    ''' </summary>
    Private Function Calculate_Fcfbg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef Sleff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        With Data
            Return Calculate_TSeffcrg_right(starting_row, ending_row, Sleff)
        End With
    End Function

    ''' <summary>
    ''' Column web tension of a row group: omega × group Leff × column web thickness × fy/gamaM0.
    ''' The first call only fills Sleff.
    ''' </summary>
    Private Function Calculate_Fcwtg_right(ByVal omega As Double, ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef Sleff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Sleff = Calculate_Leffcrg_right(starting_row, ending_row, Ft1, Ft2, Fb)
            Return omega * Calculate_Leffcrg_right(starting_row, ending_row, Ft1, Ft2, Fb) * .Column.tw * .Column.fy / .gamaM0
        End With
    End Function

    ''' <summary>
    ''' Beam web tension for one row, from the single-row end-plate Leff.
    ''' </summary>
    Private Function Calculate_Fbwt_right(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Leff = Calculate_Leffprs_right(row, Ft1, Ft2, Fb)
            Return Calculate_Leffprs_right(row, Ft1, Ft2, Fb) * .BeamRight.tw * .BeamRight.fy / .gamaM0
        End With
    End Function

    Private Function Calculate_Fpb_right(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        ' Single-row end-plate resistance, the minimum of Ft1, Ft2 and nb·Fb.
        Return Calculate_TSeffprs_right(row, Leff)
    End Function

    ''' <summary>
    ''' Single-row column-flange resistance. With BeamSplices it returns 1e10 and leaves Leff
    ''' untouched.
    ''' </summary>
    Private Function Calculate_Fcfb_right(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Return Calculate_TSeffcrs_right(row, Leff)
    End Function

    ''' <summary>
    ''' Single-row column web tension, reduced by omega.
    ''' </summary>
    Private Function Calculate_Fcwt_right(ByVal row As Integer, ByVal omega As Double, Optional ByRef Leff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Leff = Calculate_Leffcrs_right(row, Ft1, Ft2, Fb)
            Return omega * Calculate_Leffcrs_right(row, Ft1, Ft2, Fb) * .Column.tw * .Column.fy / .gamaM0
        End With
    End Function

    ''' <summary>
    ''' Beam flange and web compression capacity, in three cases: no haunch, haunch in negative
    ''' moment, haunch in positive moment. Together these cover every flag combination.
    ''' </summary>
    Private Function Calculate_Fbfc_right() As Double
        Dim result, Avb, Fcfb, Mcb, rho, VplRd As Double
        Dim Ah, AvbH, FcfbH, hH, IH, McbH, rhoH, VplRdH, WelH, WplH As Double
        Dim tfh, AvbP, Avb2, beff, dwb, eps, Fcwb, Fflange, kwc, lambda, McRd, omegaB, rhoP, sigma, VplRdP, WelP, WplP As Double
        With Data
            If Not .Haunch_right Then
                ' With high shear the plastic moment is reduced. V = 0.75·Vpl gives rho = 2·0.75 −
                ' 1 = 0.5, which takes rho·Av²/(4·tw) off Wpl.
                Avb = .BeamRight.Av()
                VplRd = Avb * .BeamRight.fy / (Sqrt(3) * .gamaM0)
                If Vb_right > 0.5 * VplRd Then
                    rho = 2 * Vb_right / VplRd - 1
                    Mcb = (.BeamRight.Wply - rho * Avb ^ 2 / (4 * .BeamRight.tw)) * .BeamRight.fy / .gamaM0
                Else
                    rho = 1
                    Mcb = .BeamRight.Wply * .BeamRight.fy / .gamaM0
                End If
                ' A beam stiffener adds its own squash force bst·tst·fy/gamaM0 to the flange
                ' force.
                If .Stiffener_beam_right Then
                    Fcfb = Mcb / (.BeamRight.h - .BeamRight.tf) + .bst_beam_right * .tst_beam_right * .fy_stiff_beam_right / .gamaM0
                Else
                    Fcfb = Mcb / (.BeamRight.h - .BeamRight.tf)
                End If
                Return Fcfb
            End If
            If .Haunch_right And NegativeMoment_right Then
                ' The section properties of beam plus haunch replace the plain beam ones; the
                ' lever arm is the combined depth less one flange thickness.
                HaunchGeom_right(AvbH, WplH, WelH, IH)
                Ah = .BeamRight.b * .BeamRight.tf + (.BeamRight.h - .BeamRight.tf) * .BeamRight.tw + (.HaunchRight.h - .HaunchRight.tf) * .HaunchRight.tw + .HaunchRight.b * .HaunchRight.tf
                hH = .BeamRight.h + .HaunchRight.h
                VplRdH = AvbH * .BeamRight.fy / (Sqrt(3) * .gamaM0)
                If Vb_right > 0.5 * VplRdH Then
                    rhoH = 2 * Vb_right / VplRdH - 1
                    McbH = (WplH - rhoH * AvbH ^ 2 / (4 * .BeamRight.tw)) * .BeamRight.fy / .gamaM0
                Else
                    rhoH = 1
                    McbH = WplH * .BeamRight.fy / .gamaM0
                End If
                If .Stiffener_beam_right Then
                    FcfbH = McbH / (hH - .BeamRight.tf) + .bst_beam_right * .tst_beam_right * .fy_stiff_beam_right / .gamaM0
                Else
                    FcfbH = McbH / (hH - .BeamRight.tf)
                End If
                Return FcfbH
            End If
            If .Haunch_right And Not NegativeMoment_right Then
                ' In positive moment the flange force and the web crushing force are both worked
                ' out, and the smaller one governs.
                HaunchGeom_right(AvbP, WplP, WelP)
                VplRdP = AvbP * .BeamRight.fy / (Sqrt(3) * .gamaM0)
                If Vb_right > 0.5 * VplRdP Then
                    rhoP = 2 * Vb_right / VplRdP - 1
                Else
                    rhoP = 0
                End If
                eps = Sqrt(0.235 / .BeamRight.fy)
                tfh = .HaunchRight.tf / Cos(PI * .Theta_right / 180)
                ' Full plastic moment only when the haunch web ratio is within 83·eps and its
                ' flange outstand within 10·eps. Otherwise the elastic moment may govern.
                If (.HaunchRight.h - tfh) / .HaunchRight.tw <= 83 * eps Then
                    If 0.5 * .HaunchRight.b / tfh <= 10 * eps Then
                        McRd = WplP * (1 - rhoP) * .BeamRight.fy / .gamaM0
                    Else
                        McRd = Min(WplP * (1 - rhoP) * .BeamRight.fy / .gamaM0, WelP * .BeamRight.fy / .gamaM0)
                    End If
                Else
                    McRd = Min(WplP * (1 - rhoP) * .BeamRight.fy / .gamaM0, WelP * .BeamRight.fy / .gamaM0)
                End If
                ' Lever arm between the beam flange centre and the haunch flange centre, using the
                ' cos-adjusted haunch thickness.
                Fflange = McRd / (.BeamRight.h + .HaunchRight.h - 0.5 * (.BeamRight.tf + tfh))
                Avb2 = .BeamRight.Av()
                If .BeamRight.Welded Then
                    ' Loaded length of the beam web under the haunch flange, spread by 5·(tf +
                    ' root dimension).
                    beff = .HaunchRight.tf / Sin(PI * .Theta_right / 180) + 5 * (.BeamRight.tf + Sqrt(2) * .BeamRight.r_weld)
                    dwb = .BeamRight.h - 2 * (.BeamRight.tf + .BeamRight.r_weld)
                Else
                    beff = .HaunchRight.tf / Sin(PI * .Theta_right / 180) + 5 * (.BeamRight.tf + .BeamRight.r)
                    dwb = .BeamRight.h - 2 * (.BeamRight.tf + Sqrt(2) * .BeamRight.r)
                End If
                lambda = 0.932 * Sqrt(beff * dwb * .BeamRight.fy / (.Esteel * .BeamRight.tw ^ 2))
                ' Same form as the column m: with beff·tw/Av = 0.5, omegaB ≈ 0.869.
                omegaB = 1 / Sqrt(1 + 1.3 * (beff * .BeamRight.tw / Avb2) ^ 2)
                If .BeamRight.Welded Then
                    sigma = Nb_right / .BeamRight.Area + Mb_right * 1000 / .BeamRight.Iy * (.BeamRight.h / 2 - .BeamRight.tf - 2 * Sqrt(2) * .BeamRight.r_weld)
                Else
                    sigma = Nb_right / .BeamRight.Area + Mb_right * 1000 / .BeamRight.Iy * (.BeamRight.h / 2 - .BeamRight.tf - .BeamRight.r)
                End If
                ' Stress above 0.7·fy reduces kwc to 1.7 − σ/fy. At σ = 0.8·fy, kwc = 0.9.
                If sigma > 0.7 * .BeamRight.fy Then
                    kwc = 1.7 - sigma / .BeamRight.fy
                Else
                    kwc = 1
                End If
                If .Stiffener_beam_right Then
                    Fcwb = omegaB * kwc * beff * .BeamRight.tw * .BeamRight.fy / .gamaM0 + .bst_beam_right * .tst_beam_right * .fy_stiff_beam_right / .gamaM0
                Else
                    Fcwb = omegaB * kwc * beff * .BeamRight.tw * .BeamRight.fy / .gamaM0
                End If
                Return Min(Fflange, Fcwb)
            End If
        End With
        Return result
    End Function

    ''' <summary>
    ''' Column web compression resistance for the compression side, reduced by omega, kwc and, when
    ''' no stiffener is fitted, by buckling through rhoC.
    ''' </summary>
    Private Function Calculate_Fcwc_right(ByVal omega As Double, ByVal beffcwc As Double) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim FcwcMin, dwc, Fc1, Fc2, Fstiff, kwc, lambda, rhoC, sigma, twc As Double
        With Data
            ' Web plates double the web thickness used here.
            If .UseOfColumnWebPlates Then
                twc = 2 * .Column.tw
            Else
                twc = .Column.tw
            End If
            ' Compressive stress at the web root from the column axial force and moment. The
            ' moment is scaled by 1000 to match the section properties.
            If .Column.Welded Then
                sigma = Ncol / .Column.Area + Mcol * 1000 / .Column.Iy * (.Column.h / 2 - .Column.tf - 2 * Sqrt(2) * .Column.r_weld)
            Else
                sigma = Ncol / .Column.Area + Mcol * 1000 / .Column.Iy * (.Column.h / 2 - .Column.tf - .Column.r)
            End If
            If sigma > 0.7 * .Column.fy Then
                kwc = 1.7 - sigma / .Column.fy
            Else
                kwc = 1
            End If
            If .Column.Welded Then
                dwc = .Column.h - 2 * (.Column.tf + Sqrt(2) * .Column.r_weld)
            Else
                dwc = .Column.h - 2 * (.Column.tf + .Column.r)
            End If
            lambda = 0.932 * Sqrt(beffcwc * dwc * .Column.fy / (.Esteel * twc ^ 2))
            ' A stiffener below removes the buckling reduction. Otherwise λ = 1.0 gives rhoC =
            ' 0.8. Just above 0.72 the formula slightly exceeds 1 (0.52/0.518), which is why
            ' Min(Fc1, Fc2) is taken.
            If .Stiffener_below Then
                rhoC = 1
            ElseIf lambda > 0.72 Then
                rhoC = (lambda - 0.2) / lambda ^ 2
            Else
                rhoC = 1
            End If
            Fc1 = omega * kwc * beffcwc * twc * .Column.fy / .gamaM0
            Fc2 = omega * kwc * beffcwc * twc * .Column.fy * rhoC / .gamaM0
            FcwcMin = Min(Fc1, Fc2)
            ' The stiffener's squash force, also multiplied by omega, is added on top.
            If .Stiffener_below Then
                Fstiff = omega * .bst * .tst * .fy_stiff / .gamaM0
            Else
                Fstiff = 0
            End If
            Return FcwcMin + Fstiff
        End With
    End Function

    ''' <summary>
    ''' Web panel shear resistance in the units of the row forces: panel shear divided by b. It also
    ''' stores the undivided value in Vwp for the web-plate check.
    ''' </summary>
    Private Function Calculate_Fcws_right(ByVal Avc As Double, ByVal b As Double) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim VwpRd, Vadd, Mplfc, Mplst, V1, V2 As Double
        With Data
            VwpRd = 0.9 * .Column.fy * Avc / (Sqrt(3) * .gamaM0)
            ' With both stiffeners, the frame of column flange and stiffeners adds the smaller of
            ' 4·Mplfc/d and (2·Mplfc + 2·Mplst)/d, d being the stiffener spacing.
            If .Stiffener_over And .Stiffener_below Then
                Mplfc = .Column.b * .Column.tf ^ 2 * .Column.fy / (4 * .gamaM0)
                Mplst = .bst * .tst ^ 2 * .fy_stiff / (4 * .gamaM0)
                V1 = 4 * Mplfc / .dist_stiffeners
                V2 = (2 * Mplfc + 2 * Mplst) / .dist_stiffeners
                Vadd = Min(V1, V2)
            Else
                Vadd = 0
            End If
            Vwp = VwpRd + Vadd
            ' Vwp is stored before this test. With balanced moments (b = 0) the panel shear limit
            ' is switched off with 1e10.
            If b = 0 Then
                Return 1.0E+10
            End If
            Return Vwp / b
        End With
    End Function

    ''' <summary>
    ''' Effective length of a row group on the end plate (beam side). It returns the group Leff and
    ''' fills Ft1, Ft2 and Fb for the callers that need the failure modes.
    ''' </summary>
    Private Function Calculate_Leffprg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim SLeff1, SLeff2, Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, distBelow, distOver As Double
        Dim rowNr As Integer
        Dim leffCp, leffNc, mWeb, Mpl1, m2, nEff, sumCp, sumNc, gauge, p, alpha, lambda1, lambda2 As Double
        With Data
            nb = GetBoltsNr("right", starting_row, ending_row)
            distOver = .EndPlateRight.h_over
            distBelow = .EndPlateRight.h_over + .BeamRight.h
            ' And binds tighter than Or, so this reads (top stiffener and the group spans it) or
            ' (bottom stiffener and the group spans it). Such a group returns 1e10 with Ft1 and Ft2
            ' at 1e10, so only its bolts (nb Fb) can limit it, as in Calculate_Leffcrg_right.
            If .Stiffener_over And (.BoltsDistances_right(starting_row - 1) < distOver And .BoltsDistances_right(ending_row - 1) > distOver) Or .Stiffener_below And (.BoltsDistances_right(starting_row - 1) < distBelow And .BoltsDistances_right(ending_row - 1) > distBelow) Then
                Ft1 = 1.0E+10
                Ft2 = 1.0E+10
                Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
                Return 1.0E+10
            End If
            ' mWeb is the distance from the bolt line to the beam web weld, and m2 the distance to
            ' the flange weld beside the row. Both enter the alpha factor for rows next to a
            ' flange.
            gauge = .EndPlateRight.width - 2 * .EndPlateRight.e1
            halfGauge = gauge / 2
            e1 = .EndPlateRight.e1
            m2 = .EndPlateRight.e2beside - 0.8 * Sqrt(2) * .abp2_right
            mWeb = halfGauge - 0.5 * .BeamRight.tw - 0.8 * Sqrt(2) * .abp1_right
            sumCp = 0
            sumNc = 0
            ' Rows beside a flange use alpha. The group's end rows use half the pitch plus an edge
            ' term. Inner rows count just 2p and p. An inner row with p = 80 adds 160 and 80.
            For rowNr = starting_row To ending_row
                p = Get_p_Distance("right", rowNr)
                If RowNearABeamFlange_right(rowNr) Then
                    lambda1 = mWeb / (mWeb + e1)
                    lambda2 = m2 / (mWeb + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = PI * mWeb + p
                    leffNc = 0.5 * p + alpha * mWeb - (2 * mWeb + 0.625 * e1)
                ElseIf rowNr = starting_row Or rowNr = ending_row Then
                    leffCp = PI * mWeb + p
                    leffNc = 2 * mWeb + 0.625 * e1 + 0.5 * p
                Else
                    leffCp = 2 * p
                    leffNc = p
                End If
                sumCp += leffCp
                sumNc += leffNc
            Next
            ' The sum of the smaller patterns feeds Ft1; the leffNc sum alone feeds Ft2.
            SLeff1 = Min(sumCp, sumNc)
            SLeff2 = sumNc
            ' nEff is capped by the column half-width, the plate half-width and 1.25·m.
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateRight.width / 2 - halfGauge), 1.25 * mWeb)
            Mpl1 = 0.25 * SLeff1 * .EndPlateRight.thickness ^ 2 * .EndPlateRight.fy / .gamaM0
            Mpl2 = 0.25 * SLeff2 * .EndPlateRight.thickness ^ 2 * .EndPlateRight.fy / .gamaM0
            Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
            ' Ft1 = 4·Mpl1/m. Ft2 = (2·Mpl2 + nEff·nb·Fb)/(m + nEff), where nb is the number of
            ' bolts in the group.
            Ft1 = 4 * Mpl1 / mWeb
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mWeb + nEff)
            Return SLeff1
        End With
    End Function

    ''' <summary>
    ''' Group end-plate resistance, the minimum of the two bending values and nb·Fb.
    ''' </summary>
    Private Function Calculate_TSeffprg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("right", starting_row, ending_row)
            SLeff = Calculate_Leffprg_right(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Effective length of a row group on the column flange. It works like Calculate_Leffprg_right
    ''' but uses column dimensions, the column stiffener lines and the column extension above the
    ''' top row.
    ''' </summary>
    Private Function Calculate_Leffcrg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, ByRef FT1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim nb As Integer = GetBoltsNr("right", starting_row, ending_row)
        Dim SLeff1, SLeff2, Mpl2, halfGauge, e1, eColumn As Double
        Dim rowNr As Integer
        Dim leffCp, leffNc, mCol, Mpl1, m2, MplBp, nEff, distBelow, distOver, sumCp, sumNc, p, alpha, lambda1, lambda2 As Double
        With Data
            ' Column stiffener lines are placed relative to the plate: dist_st_fbeam above the
            ' h_over line, and dist_stiffeners further down.
            distOver = .EndPlateRight.h_over - .dist_st_fbeam
            distBelow = .EndPlateRight.h_over - .dist_st_fbeam + .dist_stiffeners
            ' Same straddle test as in the beam-side group, here against the column stiffener
            ' lines.
            If .Stiffener_over And (.BoltsDistances_right(starting_row - 1) < distOver And .BoltsDistances_right(ending_row - 1) > distOver) Or .Stiffener_below And (.BoltsDistances_right(starting_row - 1) < distBelow And .BoltsDistances_right(ending_row - 1) > distBelow) Then
                FT1 = 1.0E+10
                Ft2 = 1.0E+10
                Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
                Return 1.0E+10
            End If
            halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
            sumCp = 0
            sumNc = 0
            For rowNr = starting_row To ending_row
                p = Get_p_Distance("right", rowNr)
                If .Column.Welded Then
                    mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
                Else
                    mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
                End If
                m2 = .EndPlateRight.e2beside - 0.8 * Sqrt(2) * .ast_web_col
                e1 = .EndPlateRight.e1
                ' eColumn is the column length above this row, used when the column ends at this
                ' floor.
                eColumn = .Extend_col_over_fbeam - .EndPlateRight.h_over + .BoltsDistances_right(rowNr - 1)
                If RowNearAStiffener("right", rowNr) Then
                    lambda1 = mCol / (mCol + e1)
                    lambda2 = m2 / (mCol + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = PI * mCol + p
                    leffNc = 0.5 * p + alpha * mCol - (2 * mCol + 0.625 * e1)
                ElseIf rowNr = starting_row Or rowNr = ending_row Then
                    ' For the top row of a column without an upper floor, each pattern is also
                    ' capped by the column end distance.
                    If .No_Upper_Floor And rowNr = 1 Then
                        leffCp = Min(PI * mCol + p, 2 * eColumn + p)
                        leffNc = Min(2 * mCol + 0.625 * e1 + 0.5 * p, eColumn + 0.5 * p)
                    Else
                        leffCp = PI * mCol + p
                        leffNc = 2 * mCol + 0.625 * e1 + 0.5 * p
                    End If
                Else
                    leffCp = 2 * p
                    leffNc = p
                End If
                sumCp += leffCp
                sumNc += leffNc
            Next
            SLeff1 = Min(sumCp, sumNc)
            SLeff2 = sumNc
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateRight.width / 2 - halfGauge), 1.25 * mCol)
            Mpl1 = 0.25 * SLeff1 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            Mpl2 = 0.25 * SLeff2 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            MplBp = 0.25 * SLeff1 * .tbp ^ 2 * BackingPlatefy / .gamaM0
            Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
            ' The backing plate adds 2·MplBp to Ft1 only when both end rows of the group lie above
            ' h_over, that is, when the whole group is in the plate extension.
            If BackingPlate_right And .BoltsDistances_right(starting_row - 1) < .EndPlateRight.h_over And .BoltsDistances_right(ending_row - 1) < .EndPlateRight.h_over Then
                FT1 = (4 * Mpl1 + 2 * MplBp) / mCol
            Else
                FT1 = 4 * Mpl1 / mCol
            End If
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mCol + nEff)
            Return SLeff1
        End With
    End Function

    ''' <summary>
    ''' The first call's results are overwritten by the second. Both use the same inputs.
    ''' </summary>
    Private Function Calculate_TSeffcrg_right(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("right", starting_row, ending_row)
            Calculate_Leffcrg_right(starting_row, ending_row, Ft1, Ft2, Fb)
            SLeff = Calculate_Leffcrg_right(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Single-row end-plate effective length. Rows above h_over use the extension dimensions mx and
    ''' ex; others use the web gauge.
    ''' </summary>
    Private Function Calculate_Leffprs_right(ByVal row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, ex, leff1, leff2, leffCp, leffNc, mWeb, Mpl1, m2, mx, nEff, gauge, alpha, lambda1, lambda2 As Double
        With Data
            nb = GetBoltsNr("right", row, row)
            ex = .EndPlateRight.e2up
            gauge = .EndPlateRight.width - 2 * .EndPlateRight.e1
            halfGauge = gauge / 2
            mx = .EndPlateRight.e2tonosup - 0.8 * Sqrt(2) * .abp2_right
            e1 = .EndPlateRight.e1
            m2 = .EndPlateRight.e2beside - 0.8 * Sqrt(2) * .abp2_right
            mWeb = halfGauge - 0.5 * .BeamRight.tw - 0.8 * Sqrt(2) * .abp1_right
            ' An extension row takes its patterns from mx, the gauge and the edge distances, with
            ' nEff capped at ex and 1.25·mx.
            If .BoltsDistances_right(row - 1) < .EndPlateRight.h_over Then
                leffCp = Min(Min(2 * PI * mx, PI * mx + gauge), PI * mx + 2 * e1)
                leffNc = Min(Min(4 * mx + 1.25 * ex, e1 + 2 * mx + 0.625 * ex), Min(0.5 * .EndPlateRight.width, 0.5 * gauge + 2 * mx + 0.625 * ex))
                nEff = Min(ex, 1.25 * mx)
                ' mWeb is replaced by mx so that Ft1 and Ft2 below use the extension lever for
                ' this row.
                mWeb = mx
            Else
                If RowNearABeamFlange_right(row) Then
                    lambda1 = mWeb / (mWeb + e1)
                    lambda2 = m2 / (mWeb + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = 2 * PI * mWeb
                    leffNc = alpha * mWeb
                Else
                    leffCp = 2 * PI * mWeb
                    leffNc = 4 * mWeb + 1.25 * e1
                End If
                nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateRight.width / 2 - halfGauge), 1.25 * mWeb)
            End If
            leff1 = Min(leffCp, leffNc)
            leff2 = leffNc
            Mpl1 = 0.25 * leff1 * .EndPlateRight.thickness ^ 2 * .EndPlateRight.fy / .gamaM0
            Mpl2 = 0.25 * leff2 * .EndPlateRight.thickness ^ 2 * .EndPlateRight.fy / .gamaM0
            Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
            Ft1 = 4 * Mpl1 / mWeb
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mWeb + nEff)
            Return leff1
        End With
    End Function

    Private Function Calculate_TSeffprs_right(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("right", row, row)
            Calculate_Leffprs_right(row, Ft1, Ft2, Fb)
            Leff = Calculate_Leffprs_right(row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Single-row column-flange effective length and failure values. Near a stiffener the second
    ''' distance is the row's gap to the upper stiffener line.
    ''' </summary>
    Private Function Calculate_Leffcrs_right(ByVal row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double, Optional ByRef leff1 As Double = 0) As Double
        Dim Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, eColumn, leff2, leffCp, leffNc, mCol, Mpl1, MplBp, nEff, DistStiffUp, alpha, lambda1, lambda2, m2 As Double
        With Data
            nb = GetBoltsNr("right", row, row)
            halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
            If .Column.Welded Then
                mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
            Else
                mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
            End If
            e1 = .EndPlateRight.e1
            eColumn = .Extend_col_over_fbeam - .EndPlateRight.h_over + .BoltsDistances_right(row - 1)
            ' Example: a row at 120 with the stiffener line at 90 gives m2 = 30 for the alpha
            ' lookup.
            If RowNearAStiffener("right", row, DistStiffUp) Then
                m2 = Abs(.BoltsDistances_right(row - 1) - DistStiffUp)
                lambda1 = mCol / (mCol + e1)
                lambda2 = m2 / (mCol + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                ' A top row above the stiffener at a column without an upper floor is also limited
                ' by the column end distance eColumn.
                If row = 1 And .No_Upper_Floor And .BoltsDistances_right(row - 1) <= DistStiffUp Then
                    leffCp = Min(2 * PI * mCol, PI * mCol + 2 * eColumn)
                    leffNc = eColumn + alpha * mCol - (2 * mCol + 0.625 * e1)
                Else
                    leffCp = 2 * PI * mCol
                    leffNc = alpha * mCol
                End If
            ElseIf row = 1 And .No_Upper_Floor Then
                leffCp = Min(2 * PI * mCol, PI * mCol + 2 * eColumn)
                leffNc = Min(4 * mCol + 1.25 * e1, 2 * mCol + 0.625 * e1 + eColumn)
            Else
                leffCp = 2 * PI * mCol
                leffNc = 4 * mCol + 1.25 * e1
            End If
            leff1 = Min(leffCp, leffNc)
            leff2 = leffNc
            Mpl1 = 0.25 * leff1 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            Mpl2 = 0.25 * leff2 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            MplBp = 0.25 * leff1 * .tbp ^ 2 * BackingPlatefy / .gamaM0
            Fb = 0.9 * .BoltsRight.fub * .BoltsRight.BoltEffectiveArea / .gamaM2
            ' A backing plate strengthens only single rows above h_over.
            If BackingPlate_right And .BoltsDistances_right(row - 1) < .EndPlateRight.h_over Then
                Ft1 = (4 * Mpl1 + 2 * MplBp) / mCol
            Else
                Ft1 = 4 * Mpl1 / mCol
            End If
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateRight.width / 2 - halfGauge), 1.25 * mCol)
            Ft2 = (2 * Mpl2 + nEff * (nb * Fb)) / (mCol + nEff)
            Return leff1
        End With
    End Function

    Private Function Calculate_TSeffcrs_right(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("right", row, row)
            Calculate_Leffcrs_right(row, Ft1, Ft2, Fb)
            Leff = Calculate_Leffcrs_right(row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Column-flange effective length for the stiffness springs: the smallest of the single-row and
    ''' end-of-group patterns, so one value serves K3 and K4.
    ''' </summary>
    Private Function Calculate_LeffcK_right(ByVal row As Integer) As Double
        Dim leff, halfGauge, e1, eColumn, mCol, m2, DistStiffUp, alpha, lambda1, lambda2, pDist As Double
        With Data
            halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
            If .Column.Welded Then
                mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
            Else
                mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
            End If
            m2 = .EndPlateRight.e2beside - 0.8 * Sqrt(2) * .ast_web_col
            e1 = .EndPlateRight.e1
            eColumn = .Extend_col_over_fbeam - .EndPlateRight.h_over + .BoltsDistances_right(row - 1)
            ' Near a stiffener, alpha patterns are used, together with the half-pitch variant for
            ' rows inside a group.
            If RowNearAStiffener("right", row, DistStiffUp) Then
                lambda1 = mCol / (mCol + e1)
                lambda2 = m2 / (mCol + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                If row = 1 And .No_Upper_Floor And .BoltsDistances_right(row - 1) <= DistStiffUp Then
                    leff = Min(Min(2 * PI * mCol, PI * mCol + 2 * eColumn), eColumn + alpha * mCol - (2 * mCol + 0.625 * e1))
                Else
                    pDist = Get_p_Distance("right", row)
                    leff = Min(Min(2 * PI * mCol, alpha * mCol), Min(PI * mCol + pDist, pDist / 2 + alpha * mCol - (2 * mCol + 0.625 * e1)))
                End If
            ElseIf row = 1 Or row = .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow Then
                If row = 1 And .No_Upper_Floor Then
                    pDist = Get_p_Distance("right", row)
                    leff = Min(Min(Min(2 * PI * mCol, PI * mCol + 2 * eColumn), Min(4 * mCol + 1.25 * e1, 2 * mCol + 0.625 * e1 + eColumn)), Min(Min(PI * mCol + pDist, 2 * eColumn + pDist), Min(2 * mCol + 0.625 * e1 + 0.5 * pDist, eColumn + 0.5 * pDist)))
                Else
                    pDist = Get_p_Distance("right", row)
                    leff = Min(Min(2 * PI * mCol, 4 * mCol + 1.25 * e1), Min(PI * mCol + pDist, 2 * mCol + 0.625 * e1 + 0.5 * pDist))
                End If
            Else
                pDist = Get_p_Distance("right", row)
                ' Inner rows are limited by their pitch share.
                leff = Min(Min(2 * PI * mCol, 4 * mCol + 1.25 * e1), pDist)
            End If
        End With
        Return leff
    End Function

    ''' <summary>
    ''' End-plate effective length for the stiffness spring K5, chosen by row position: extension,
    ''' next to a flange, last tension row, or inner row.
    ''' </summary>
    Private Function Calculate_LeffpK_right(ByVal row As Integer, ByVal BoltRowsUnderTension As Integer) As Double
        Dim leff, halfGauge, e1, ex, mWeb, m2, mx, boltDistance, gauge, leff1, leff2, leff3, alpha, lambda1, lambda2, pDist As Double
        With Data
            boltDistance = Data.BoltsDistances_right(row - 1)
            halfGauge = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / 2
            mWeb = halfGauge - .BeamRight.tw / 2 - 0.8 * Sqrt(2) * .abp1_right
            m2 = .EndPlateRight.e2beside - 0.8 * Sqrt(2) * .abp2_right
            e1 = .EndPlateRight.e1
            ex = .EndPlateRight.e2up
            mx = .EndPlateRight.e2tonosup - 0.8 * Sqrt(2) * .abp2_right
            gauge = .EndPlateRight.width - 2 * .EndPlateRight.e1
            If boltDistance < .EndPlateRight.h_over Then
                leff1 = Min(2 * PI * mx, PI * mx + gauge)
                leff2 = Min(PI * mx + 2 * e1, 4 * mx + 1.25 * ex)
                leff3 = Min(e1 + 2 * mx + 0.625 * ex, Min(.EndPlateRight.width / 2, 0.5 * gauge + 2 * mx + 0.625 * ex))
                leff = Min(leff1, Min(leff2, leff3))
                Return leff
            End If
            If RowNearABeamFlange_right(row) Then
                lambda1 = mWeb / (mWeb + e1)
                lambda2 = m2 / (mWeb + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                pDist = Get_p_Distance("right", row)
                leff = Min(Min(2 * PI * mWeb, alpha * mWeb), Min(PI * mWeb + pDist, 0.5 * pDist + alpha * mWeb - (2 * mWeb + 0.625 * e1)))
                Return leff
            End If
            ' The last tension row is treated as the end of the tension group, using the
            ' half-pitch patterns.
            If row = BoltRowsUnderTension Then
                pDist = Get_p_Distance("right", row)
                leff = Min(Min(2 * PI * mWeb, 4 * mWeb + 1.25 * e1), Min(PI * mWeb + pDist, 2 * mWeb + 0.625 * e1 + 0.5 * pDist))
                Return leff
            End If
            pDist = Get_p_Distance("right", row)
            leff = Min(Min(2 * PI * mWeb, 4 * mWeb + 1.25 * e1), pDist)
            Return leff
        End With
    End Function

    ''' <summary>
    ''' Column web shear spring 0.38·Av/(b·z), made very stiff (1e10) with two stiffeners or web
    ''' plates. When b = 0, Double division gives Infinity, so 1/K1 is 0 in the compliance sums.
    ''' </summary>
    Private Function Calculate_K1_right(ByVal b As Double, ByVal z As Double) As Double
        Dim AvColumn As Double
        With Data
            If .Stiffener_below And .Stiffener_over Or .UseOfColumnWebPlates Then
                Return 1.0E+10
            End If
            AvColumn = .Column.Av()
            Return 0.38 * AvColumn / (b * z)
        End With
    End Function

    ''' <summary>
    ''' Column web compression spring 0.7·beff·tw/dwc, made very stiff (1e10) when the compressed
    ''' side is stiffened.
    ''' </summary>
    Private Function Calculate_K2_right(ByVal beffcwc As Double) As Double
        Dim Stiffened As Boolean
        Dim dwc As Double
        With Data
            ' Calculate has already made Mb_right non-negative, so the Else branch is reached only
            ' when the moment is exactly zero.
            If Mb_right > 0 Then
                Stiffened = .Stiffener_below Or .UseOfColumnWebPlates
            Else
                Stiffened = .Stiffener_over Or .UseOfColumnWebPlates
            End If
            If Stiffened Then
                Return 1.0E+10
            End If
            dwc = .Column.h - 2 * .Column.tf
            Return 0.7 * beffcwc * .Column.tw / dwc
        End With
    End Function

    ''' <summary>
    ''' Section properties of a beam plus haunch, built from four parts: the beam flange (A1) at z =
    ''' 0, the beam web (A2), the haunch web (A3) and the haunch flange (A4) at the far side. It
    ''' returns the shear area, the plastic and elastic moduli and, optionally, I.
    ''' </summary>
    Private Sub HaunchGeom_right(ByRef Avb As Double, ByRef Wplb As Double, ByRef Welb As Double, Optional ByRef I As Double = 0)
        Dim tfh, A1, A2, A3, A4, S1, S2, S3, S4, Atot, I1s, I1o, I4s, I4o, I2s, I2o, I3s, I3o, I1, I2, I3, I4, Itot, hHalf, W1, W2, W3, W4, W5, zc, zpl As Double
        With Data
            ' The haunch flange is measured as its thickness divided by cos Theta, as in the other
            ' haunch calculations.
            tfh = .HaunchRight.tf / Cos(PI * .Theta_right / 180)
            Avb = .BeamRight.h * .BeamRight.tw + .HaunchRight.h * .HaunchRight.tw
            A1 = .BeamRight.b * .BeamRight.tf
            A2 = (.BeamRight.h - .BeamRight.tf) * .BeamRight.tw
            A3 = (.HaunchRight.h - tfh) * .HaunchRight.tw
            A4 = .HaunchRight.b * tfh
            S1 = 0.5 * A1 * .BeamRight.tf
            S2 = A2 * (.BeamRight.tf + 0.5 * (.BeamRight.h - .BeamRight.tf))
            S3 = A3 * (.BeamRight.h + 0.5 * (.HaunchRight.h - tfh))
            S4 = A4 * (.BeamRight.h + .HaunchRight.h - 0.5 * tfh)
            Atot = A1 + A2 + A3 + A4
            ' Centroid depth from the z = 0 face, the first moment of area divided by the total
            ' area.
            zc = (S1 + S2 + S3 + S4) / Atot
            I1s = A1 * (zc - 0.5 * .BeamRight.tf) ^ 2
            I1o = .BeamRight.b * .BeamRight.tf ^ 3 / 12
            I1 = I1s + I1o
            I4s = A4 * (.BeamRight.h + .HaunchRight.h - 0.5 * tfh - zc) ^ 2
            I4o = .HaunchRight.b * tfh ^ 3 / 12
            I4 = I4s + I4o
            I2s = A2 * (zc - .BeamRight.tf - 0.5 * (.BeamRight.h - .BeamRight.tf)) ^ 2
            I2o = .BeamRight.tw * (.BeamRight.h - .BeamRight.tf) ^ 3 / 12
            I2 = I2s + I2o
            I3s = A3 * (zc - .BeamRight.h - 0.5 * (.HaunchRight.h - tfh)) ^ 2
            I3o = .HaunchRight.tw * (.HaunchRight.h - tfh) ^ 3 / 12
            I3 = I3s + I3o
            Itot = I1 + I2 + I3 + I4
            I = Itot
            hHalf = 0.5 * (.BeamRight.h + .HaunchRight.h)
            ' The elastic modulus divides by the distance to the farther face, so the extreme
            ' fibre governs.
            If zc > hHalf Then
                Welb = Itot / zc
            Else
                Welb = Itot / (.BeamRight.h + .HaunchRight.h - zc)
            End If
            ' The plastic neutral axis lies in the web of the heavier half, where the area above
            ' equals Atot/2. In the first case the expression reduces to zpl = tf + (Atot/2 −
            ' A1)/tw.
            If A1 + A2 > A3 + A4 Then
                zpl = 1 / .BeamRight.tw * (0.5 * Atot - A1 - A2 + .BeamRight.h * .BeamRight.tw)
                W1 = A1 * (zpl - 0.5 * .BeamRight.tf)
                W2 = 0.5 * (zpl - .BeamRight.tf) ^ 2 * .BeamRight.tw
                W3 = 0.5 * (.BeamRight.h - zpl) ^ 2 * .BeamRight.tw
                W4 = A3 * (.BeamRight.h + 0.5 * (.HaunchRight.h - tfh) - zpl)
                W5 = A4 * (.BeamRight.h + .HaunchRight.h - 0.5 * tfh - zpl)
            Else
                ' Here the axis lies in the haunch web: zpl = h + (Atot/2 − A1 − A2)/twh.
                zpl = 1 / .HaunchRight.tw * (0.5 * Atot - A1 - A2 + .BeamRight.h * .HaunchRight.tw)
                W1 = A1 * (zpl - 0.5 * .BeamRight.tf)
                W2 = A2 * (zpl - .BeamRight.tf - 0.5 * (.BeamRight.h - .BeamRight.tf))
                W3 = 0.5 * (zpl - .BeamRight.h) ^ 2 * .HaunchRight.tw
                W4 = 0.5 * (.BeamRight.h + .HaunchRight.h - tfh - zpl) ^ 2 * .HaunchRight.tw
                W5 = A4 * (.BeamRight.h + .HaunchRight.h - 0.5 * tfh - zpl)
            End If
            ' Wplb sums each part's area times its distance from zpl.
            Wplb = W1 + W2 + W3 + W4 + W5
        End With
    End Sub

    ''' <summary>
    ''' True for the rows just above and just below each beam flange line, at h_over and at h_over +
    ''' h. With distances 40, 120, 200, 300, h_over 80 and h 300, rows 1 and 2 match. No row lies
    ''' below 380, so the bottom indices stay 0 and match no row.
    ''' </summary>
    Private Function RowNearABeamFlange_right(ByVal row As Integer) As Boolean
        Dim distBelow, distOver As Double
        Dim counter, rowAboveTop, rowBelowTop, rowAboveBottom, rowBelowBottom As Integer
        With Data
            distOver = .EndPlateRight.h_over
            distBelow = .EndPlateRight.h_over + .BeamRight.h
            For counter = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                If .BoltsDistances_right(counter - 1) > distOver Then
                    rowAboveTop = counter - 1
                    rowBelowTop = counter
                    Exit For
                End If
            Next
            For counter = 1 To .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside + .EndPlateRight.RowsBelow
                If .BoltsDistances_right(counter - 1) > distBelow Then
                    rowAboveBottom = counter - 1
                    rowBelowBottom = counter
                    Exit For
                End If
            Next
            If row = rowAboveTop Or row = rowBelowTop Or row = rowAboveBottom Or row = rowBelowBottom Then
                Return True
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' Beam-to-end-plate weld check: a resultant weld stress from moment, axial force and shear,
    ''' divided by the weld design strength, stored as Weld_Capacity_right.
    ''' </summary>
    Private Sub CheckRightWelds()
        Dim betaW, fuw, fyw, Aw_flange, Aw_web, Aw_inner, Aw_hflange, Aw_hweb, rw, fvwd, zc, Iw, Iw_flanges, Iw_web, sigmaRes, sigmaW, tauW, Ww As Double
        Dim Iw_h, Iw1, Iw2, Iw3, Iw4, Iw5, Iw6, Iw7, Mw, Nw, resH, sigH, tauH, Vw, WwMin, WwTop, WwBottom, hTop, hBottom, zt As Double
        With Data
            ' Weld areas: outer flange welds across b, inner flange welds beside the web, web
            ' welds between the root zones, and haunch welds sized by ah_fcol_right.
            Aw_flange = .BeamRight.b * .abp2_right
            If .BeamRight.Welded Then
                rw = 2 * Sqrt(2) * .BeamRight.r_weld
            Else
                rw = .BeamRight.r
            End If
            Aw_web = (.BeamRight.h - 2 * .BeamRight.tf - 2 * rw) * .abp1_right
            Aw_inner = (.BeamRight.b - .BeamRight.tw - 2 * rw) * .abp2_right
            Aw_hweb = .HaunchRight.h * .ah_fcol_right
            Aw_hflange = (.HaunchRight.b - .HaunchRight.tw) * .ah_fcol_right
            fuw = Min(.EndPlateRight.fu, .BeamRight.fu)
            fyw = Min(.EndPlateRight.fy, .BeamRight.fy)
            ' The weld factor follows the weaker connected part's fy on the 1/1000 scale, as in
            ' the web-plate check.
            If Abs(fyw - 0.235) < 0.0001 Then
                betaW = 0.8
            ElseIf Abs(fyw - 0.275) < 0.0001 Then
                betaW = 0.85
            Else
                betaW = 0.9
            End If
            fvwd = fuw / Sqrt(3) / (betaW * .gamaM2)
            If Not .Haunch_right Then
                zc = .BeamRight.h / 2
                ' Without a haunch the weld group is symmetric about h/2. The web weld's second
                ' moment of area Aw_web·L²/6 is two welds of a·L³/12 each.
                Iw_flanges = 2 * (zc ^ 2 * Aw_flange + (zc - .BeamRight.tf) ^ 2 * Aw_inner)
                Iw_web = Aw_web * (.BeamRight.h - 2 * .BeamRight.tf - 2 * rw) ^ 2 / 6
                Iw = Iw_flanges + Iw_web
                Ww = Iw / zc
                ' The moment is scaled by 1000 to match the section units. The axial force is
                ' shared over all the weld area. Shear is carried by the two web welds only.
                sigmaW = 1000 * Mb_right / Ww + Nb_right / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web)
                tauW = Vb_right / (2 * Aw_web)
                sigmaRes = Sqrt(sigmaW ^ 2 + tauW ^ 2)
                Out.Weld_Capacity_right = Abs(sigmaRes / fvwd)
            Else
                ' With a haunch the weld centroid is the area-weighted mean of every weld
                ' position, haunch welds included.
                zc = (.BeamRight.tf * Aw_inner + .BeamRight.h / 2 * 2 * Aw_web + Aw_inner * (.BeamRight.h - .BeamRight.tf) + Aw_flange * .BeamRight.h + Aw_hflange * (.BeamRight.h + .HaunchRight.h - .HaunchRight.tf / Cos(PI * .Theta_right / 180)) + Aw_hweb * (.BeamRight.h + .HaunchRight.h)) / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web + Aw_hflange + Aw_hweb)
                zt = .BeamRight.h + .HaunchRight.h - zc
                ' The axial force is moved from the beam's mid-depth to the weld centroid, which
                ' changes the weld moment by N·(zc − h/2).
                Mw = 1000 * Mb_right - Nb_right * (zc - .BeamRight.h / 2)
                Nw = Nb_right
                Vw = Vb_right
                Iw1 = Aw_flange * zc ^ 2
                Iw2 = Aw_inner * (zc - .BeamRight.tf) ^ 2
                hTop = zc - .BeamRight.tf - rw
                hBottom = .BeamRight.h - .BeamRight.tf - rw - zc
                Iw3 = 2 / 3 * .abp1_right * (hTop ^ 3 + hBottom ^ 3)
                Iw4 = Aw_inner * (.BeamRight.h - zc - .BeamRight.tf) ^ 2
                Iw5 = Aw_flange * (.BeamRight.h - zc) ^ 2
                Iw6 = Aw_hflange * (.HaunchRight.h - .HaunchRight.tf / Cos(PI * .Theta_right / 180) + .BeamRight.h - zc) ^ 2
                Iw7 = Aw_hweb * (.HaunchRight.h + .BeamRight.h - zc) ^ 2
                Iw_h = Iw1 + Iw2 + Iw3 + Iw4 + Iw5 + Iw6 + Iw7
                WwTop = Iw_h / zc
                WwBottom = Iw_h / zt
                ' The smaller modulus, the one for the farther edge, gives the larger bending
                ' stress.
                WwMin = Min(WwTop, WwBottom)
                sigH = Mw / WwMin + Nw / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web + Aw_hflange + Aw_hweb)
                tauH = Vw / (2 * Aw_web)
                resH = Sqrt(sigH ^ 2 + tauH ^ 2)
                Out.Weld_Capacity_right = Abs(resH / fvwd)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Left-beam counterpart of SolveRightConnection, with the same stages. It reads the
    ''' dist_st_fbeam that Calculate adjusted for the left beam height, writes zeq_left and
    ''' SigmaLeffTension_left, and reallocates the shared mechanism arrays.
    ''' </summary>
    Private Sub SolveleftConnection()
        Dim minDistOverFirstRow As Double
        Dim FvbRows() As Double
        Dim Avb As Double
        Dim NrTensionRows, ShearGoverns As Integer
        Dim lastBoltDistance As Double
        Dim FtFinal() As Double
        Dim Fbfc, Fcwc, Fcws As Double
        Dim LeffFinal(), FtIndividual() As Double
        Dim Fv As Double
        Dim i As Integer
        Dim Ib, K1, K10, K2, K3, K4, K5, kb, keff, Keq As Double
        Dim LeffGroup(), LeffIndividual() As Double
        Dim MjRd_limit, mu, MplRd_beam, MjRd, MjRd2 As Double
        Dim nRows As Integer
        Dim Sj, Sj_ini, SumKh, SumKh2, VperBolt, VRd, Welb, Wplb As Double
        Dim j As Integer
        Dim zeq, dist, halfGauge, hr, Lb, LeffColumn, LeffPlate, mDist, mOver, Fbwt, Fcfb, Fcwt, Fpb, FtMin, LeffRow As Double
        Dim k As Integer
        Dim FtGroup() As Double
        Dim SumAbove As Double
        Dim startRow As Integer
        Dim FcwtG, FcfbG, FpbG, FbwtG, FtGroupMin As Double
        Dim m As Integer
        Dim SumGroup, LeffG, Fi As Double
        Dim Fk, hi, hk, hLever, Fb As Double
        Dim FvMin, FtRd2 As Double
        Dim AllShear As Boolean
        Dim dBolt As Double
        Dim mech As CriticalMechanism
        Dim AllBending, ThinPlates As Boolean
        With Data
            ' Uses the left plate as it stands after any ReverseDims call from Calculate for a
            ' negative left moment.
            .BoltsDistances_left = GeneralMethods.FindBoltsDistances_Endplate(.EndPlateLeft, .BeamLeft)
            NrTensionRows = 0
            For i = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                dist = .EndPlateLeft.h_over + .BeamLeft.h - .BeamLeft.tf / 2 - .BoltsDistances_left(i - 1)
                If .Haunch_left And Not NegativeMoment_left Then
                    If dist > .BeamLeft.tf / 2 Then
                        NrTensionRows += 1
                    End If
                ElseIf dist > .BeamLeft.h / 2 Then
                    NrTensionRows += 1
                End If
            Next
            SumKh2 = 0
            SumKh = 0
            For i = 1 To NrTensionRows
                If .Haunch_left And Not NegativeMoment_left Then
                    hr = .EndPlateLeft.h_over + .BeamLeft.h + .HaunchLeft.h - 0.5 * .HaunchLeft.tf / Cos(PI * .Theta_left / 180) - .BoltsDistances_left(i - 1)
                Else
                    hr = .EndPlateLeft.h_over + .BeamLeft.h - .BeamLeft.tf / 2 - .BoltsDistances_left(i - 1)
                End If
                ' The spring lengths come from the left plate, while the column values are shared
                ' with the right side.
                LeffColumn = Calculate_LeffcK_left(i)
                K3 = 0.7 * LeffColumn * .Column.tw / (.Column.h - 2 * .Column.tf)
                halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
                If .Column.Welded Then
                    mDist = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
                Else
                    mDist = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
                End If
                K4 = 0.9 * LeffColumn * .Column.tf ^ 3 / mDist ^ 3
                LeffPlate = Calculate_LeffpK_left(i, NrTensionRows)
                If .BoltsDistances_left(i - 1) < .EndPlateLeft.h_over Then
                    mOver = .EndPlateLeft.h_over - .BoltsDistances_left(i - 1)
                    mDist = mOver - 0.8 * .abp2_left
                Else
                    halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
                    mDist = halfGauge - .BeamLeft.tw / 2 - 0.8 * .abp1_left
                End If
                K5 = 0.9 * LeffPlate * .EndPlateLeft.thickness ^ 3 / mDist ^ 3
                Lb = .Column.tf + .EndPlateLeft.thickness + 0.5 * (2 * .BoltsLeft.tw + .BoltsLeft.th + .BoltsLeft.tn)
                K10 = 1.6 * .BoltsLeft.BoltEffectiveArea / Lb
                keff = 1 / (1 / K3 + 1 / K4 + 1 / K5 + 1 / K10)
                SumKh2 += keff * hr ^ 2
                SumKh += keff * hr
            Next
            ' Stored in zeq_left for the f3 distance of the left web-plate check.
            zeq = SumKh2 / SumKh
            zeq_left = zeq
            Keq = SumKh / zeq
            K1 = Calculate_K1_left(b_left, zeq)
            K2 = Calculate_K2_left(beffcwc_left)
            ' This call overwrites Vwp, so the damage assessment in Calculate uses the left value.
            Fcws = Calculate_Fcws_left(Avc, b_left)
            Out.Fcws_left = Fcws
            Fcwc = Calculate_Fcwc_left(omega_left, beffcwc_left)
            Out.Fcwc_left = Fcwc
            Fbfc = Calculate_Fbfc_left()
            Out.Fbfc_left = Fbfc
            nRows = .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
            FtIndividual = New Double(nRows - 1) {}
            Out.V_Fcwt_left = New Double(nRows - 1) {}
            Out.V_Fcfb_left = New Double(nRows - 1) {}
            Out.V_Fpb_left = New Double(nRows - 1) {}
            Out.V_Fbwt_left = New Double(nRows - 1) {}
            Out.CriticalMechanisms_left = New CriticalMechanism(nRows - 1) {}
            LeffIndividual = New Double(nRows - 1) {}
            LeffGroup = New Double(nRows - 1) {}
            LeffFinal = New Double(nRows - 1) {}
            ' The shared mechanism arrays are reallocated here, which discards what the right
            ' solve left in them.
            LeffLeft_Group = New Boolean(nRows - 1) {}
            CriticalMechanisms_for_Row_Part_Of_Group = New CriticalMechanism(nRows - 1) {}
            CriticalMechanisms_for_Row_Individually = New CriticalMechanism(nRows - 1) {}
            For i = 1 To nRows
                Fcwt = Calculate_Fcwt_left(i, omega_left)
                Out.V_Fcwt_left(i - 1) = Fcwt
                Fcfb = Calculate_Fcfb_left(i)
                Out.V_Fcfb_left(i - 1) = Fcfb
                Fpb = Calculate_Fpb_left(i)
                Out.V_Fpb_left(i - 1) = Fpb
                Fbwt = Calculate_Fbwt_left(i)
                Out.V_Fbwt_left(i - 1) = Fbwt
                FtMin = Min(Min(Fcwt, Fcfb), Min(Fpb, Fbwt))
                FtIndividual(i - 1) = FtMin
                If FtMin = Fcwt Then
                    Calculate_Fcwt_left(i, omega_left, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebTension
                ElseIf FtMin = Fcfb Then
                    Calculate_Fcfb_left(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnFlangeBending
                ElseIf FtMin = Fpb Then
                    Calculate_Fpb_left(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.EndplateBending
                Else
                    Calculate_Fbwt_left(i, LeffRow)
                    CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.BeamWebTension
                End If
                LeffIndividual(i - 1) = LeffRow
            Next
            FtFinal = New Double(nRows - 1) {}
            For i = 1 To nRows
                FtGroup = New Double(i) {}
                For startRow = 1 To i
                    If startRow <> i Then
                        FcwtG = Calculate_Fcwtg_left(omega_left, startRow, i)
                        FcfbG = Calculate_Fcfbg_left(startRow, i)
                        FpbG = Calculate_Fpbg_left(startRow, i)
                        FbwtG = Calculate_Fbwtg_left(startRow, i)
                        FtGroupMin = Min(Min(FcwtG, FcfbG), Min(FpbG, FbwtG))
                        If FtGroupMin = FcwtG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.ColumnWebTension
                        ElseIf FtGroupMin = FcfbG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.ColumnFlangeBending
                        ElseIf FtGroupMin = FpbG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.EndplateBending
                        ElseIf FtGroupMin = FbwtG Then
                            CriticalMechanisms_for_Row_Part_Of_Group(i - 1) = CriticalMechanism.BeamWebTension
                        End If
                        SumGroup = 0
                        For m = startRow To i - 1
                            SumGroup += FtIndividual(m - 1)
                        Next
                        FtGroup(startRow - 1) = FtGroupMin - SumGroup
                    Else
                        FtGroup(startRow - 1) = 1.0E+10
                    End If
                Next
                SumAbove = 0
                For k = 1 To i - 1
                    SumAbove += FtIndividual(k - 1)
                Next
                FtFinal(i - 1) = Min(Min(Fcws - SumAbove, Fcwc - SumAbove), Min(Fbfc - SumAbove, FtIndividual(i - 1)))
                If FtFinal(i - 1) <> FtIndividual(i - 1) Then
                    If FtFinal(i - 1) = Fcws - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebShear
                    ElseIf FtFinal(i - 1) = Fcwc - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.ColumnWebComperession
                    ElseIf FtFinal(i - 1) = Fbfc - SumAbove Then
                        CriticalMechanisms_for_Row_Individually(i - 1) = CriticalMechanism.WebFlangeBeamCompression
                    End If
                End If
                For startRow = 1 To i
                    FtFinal(i - 1) = Min(FtFinal(i - 1), FtGroup(startRow - 1))
                    If FtFinal(i - 1) = FtGroup(startRow - 1) Then
                        LeffLeft_Group(i - 1) = True
                    End If
                Next
                If FtFinal(i - 1) <= 0 Then
                    ' As on the right, the first row with no capacity left ends the kept rows.
                    nRows = Min(i - 1, .EndPlateLeft.RowsBelow + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsUp)
                    Exit For
                End If
            Next
            nRows = Min(nRows, .EndPlateLeft.RowsBelow + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsUp)
            ReDim Preserve LeffLeft_Group(nRows - 1)
            ReDim Preserve CriticalMechanisms_for_Row_Part_Of_Group(nRows - 1)
            ReDim Preserve CriticalMechanisms_for_Row_Individually(nRows - 1)
            ReDim Preserve LeffIndividual(nRows - 1)
            ReDim Preserve LeffGroup(nRows - 1)
            For i = 1 To nRows
                Select Case CriticalMechanisms_for_Row_Part_Of_Group(i - 1)
                    Case CriticalMechanism.ColumnWebTension
                        Calculate_Fcwtg_left(omega_left, i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.ColumnFlangeBending
                        Calculate_Fcfbg_left(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.EndplateBending
                        Calculate_Fpbg_left(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                    Case CriticalMechanism.BeamWebTension
                        Calculate_Fbwtg_left(i, i, LeffG)
                        LeffGroup(i - 1) = LeffG
                End Select
            Next
            LeffFinal = New Double(nRows - 1) {}
            For i = 1 To nRows
                If LeffLeft_Group(i - 1) Then
                    LeffFinal(i - 1) = LeffGroup(i - 1)
                    Out.CriticalMechanisms_left(i - 1) = CriticalMechanisms_for_Row_Part_Of_Group(i - 1)
                Else
                    LeffFinal(i - 1) = LeffIndividual(i - 1)
                    Out.CriticalMechanisms_left(i - 1) = CriticalMechanisms_for_Row_Individually(i - 1)
                End If
            Next
            SigmaLeffTension_left = 0
            For i = 1 To nRows
                SigmaLeffTension_left += LeffFinal(i - 1)
            Next
            Out.V_F_final_left = New Double(.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow - 1) {}
            For j = 1 To nRows
                Out.V_F_final_left(j - 1) = FtFinal(j - 1)
            Next
            For j = 1 To nRows
                Fi = Out.V_F_final_left(j - 1)
                For k = 1 To j
                    Fk = Out.V_F_final_left(k - 1)
                    If Fk > 1.9 * Fi Then
                        If .Haunch_left Then
                            hi = .EndPlateLeft.h_over + .BeamLeft.h + .HaunchLeft.h - .HaunchLeft.tf / 2 - .BoltsDistances_left(j - 1)
                            hk = .EndPlateLeft.h_over + .BeamLeft.h + .HaunchLeft.h - .HaunchLeft.tf / 2 - .BoltsDistances_left(k - 1)
                        Else
                            hi = .EndPlateLeft.h_over + .BeamLeft.h - .BeamLeft.tf / 2 - .BoltsDistances_left(j - 1)
                            hk = .EndPlateLeft.h_over + .BeamLeft.h - .BeamLeft.tf / 2 - .BoltsDistances_left(k - 1)
                        End If
                        Out.V_F_final_left(j - 1) = Min(Out.V_F_final_left(j - 1), Out.V_F_final_left(k - 1) * hi / hk)
                    End If
                Next
            Next
            ReDim Preserve Out.V_F_final_left(nRows - 1)
            ReDim Preserve Out.CriticalMechanisms_left(nRows - 1)
            MjRd = 0
            For i = 1 To nRows
                If .Haunch_left And Not NegativeMoment_left Then
                    hLever = .EndPlateLeft.h_over + .BeamLeft.h + .HaunchLeft.h - 0.5 * .HaunchLeft.tf / Cos(PI * .Theta_left / 180) - .BoltsDistances_left(i - 1)
                Else
                    hLever = .EndPlateLeft.h_over + .BeamLeft.h - .BeamLeft.tf / 2 - .BoltsDistances_left(i - 1)
                End If
                MjRd += FtFinal(i - 1) * hLever
            Next
            If nRows = 0 Then
                lastBoltDistance = 0
                minDistOverFirstRow = 0
            Else
                lastBoltDistance = .BoltsDistances_left(nRows - 1)
                minDistOverFirstRow = LeffFinal(0) / 2
            End If
            ' Compared in Calculate with hbp when a left backing plate is present.
            Out.minhb_left = lastBoltDistance - .BoltsDistances_left(0) + minDistOverFirstRow
            Out.MinimumDistance_of_bp_over_first_bolt_row_left = minDistOverFirstRow
            Out.Extend_BP_over_FirstRow_left = .ebp + .BoltsDistances_left(0)
            Sj_ini = .Esteel * zeq ^ 2 / (1 / K1 + 1 / K2 + 1 / Keq)
            If Mb_left * 1000 <= 2 / 3 * MjRd Then
                mu = 1
            Else
                mu = (1.5 * Mb_left * 1000 / MjRd) ^ 2.7
            End If
            Sj = .Esteel * zeq ^ 2 / (mu * (1 / K1 + 1 / K2 + 1 / Keq))
            Out.Rotation_left = Mb_left * 1000 / Sj
            Fv = Calculate_Fv_left()
            FvbRows = New Double(.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow - 1) {}
            ShearGoverns = 0
            For i = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                Fb = Calculate_Fb_left(i)
                If Fv < Fb Then
                    FvbRows(i - 1) = Fv
                    ShearGoverns = 1
                Else
                    FvbRows(i - 1) = Fb
                End If
            Next
            If ShearGoverns = 1 Then
                FvMin = FvbRows(0)
                For k = 2 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                    If FvbRows(k - 1) < FvMin Then
                        FvMin = FvbRows(k - 1)
                    End If
                Next
                VRd = (.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow) * FvMin
            Else
                VRd = 0
                For k = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                    VRd += FvbRows(k - 1)
                Next
            End If
            If .Lateral_Unbraced_Frame Then
                kb = 25
            Else
                kb = 8
            End If
            If .Haunch_left Then
                HaunchGeom_left(Avb, Wplb, Welb, Ib)
            Else
                Wplb = .BeamLeft.Wply
                Ib = .BeamLeft.Iy
            End If
            ' Classified against the left beam's own Ib and Lb_left.
            If Sj_ini >= kb * .Esteel * Ib / .Lb_left Then
                Out.StiffnessZone_left = StiffnessZone.rigid
            ElseIf Sj_ini <= 0.5 * .Esteel * Ib / .Lb_left Then
                Out.StiffnessZone_left = StiffnessZone.nominally_pinned
            Else
                Out.StiffnessZone_left = StiffnessZone.semi_rigid
            End If
            MplRd_beam = .BeamLeft.Wply * .BeamLeft.fy / .gamaM0
            MjRd2 = MjRd
            Out.MRd_left = MjRd2 / 1000
            Out.Moment_Capacity_left = Abs(Mb_left / Out.MRd_left)
            If MjRd >= 1.2 * MplRd_beam Then
                Out.NoNeedToCheckRotationCapacity_left = True
            Else
                Out.NoNeedToCheckRotationCapacity_left = False
            End If
            If .No_Upper_Floor Then
                MjRd_limit = Min(MplRd_beam, .Column.Wply * .Column.fy / .gamaM0)
            Else
                MjRd_limit = Min(MplRd_beam, 2 * .Column.Wply * .Column.fy / .gamaM0)
            End If
            If MjRd2 <= 0.25 * MjRd_limit Then
                Out.StrengthClass_left = StrengthClass.NominallyPinned
            ElseIf MjRd2 >= MjRd_limit Then
                Out.StrengthClass_left = StrengthClass.FullStrength
            Else
                Out.StrengthClass_left = StrengthClass.PartialStrength
            End If
            Out.Shear_Capacity_left = Abs(Vb_left / VRd)
            Out.VRd_left = VRd
            Out.V_Interaction_Capacity_left = New Double(.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow) {}
            Out.V_Fail_Interaction_left = New Integer(.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow - 1) {}
            ' Shear per bolt divides by twice the left row count.
            VperBolt = Vb_left / (2 * (.EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow))
            For i = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                Out.V_Fail_Interaction_left(i - 1) = 1
            Next
            For i = 1 To nRows
                FtRd2 = 1.8 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
                Out.V_Interaction_Capacity_left(i - 1) = Abs(FtFinal(i - 1) / (1.4 * FtRd2) + VperBolt / FvbRows(i - 1))
                If Out.V_Interaction_Capacity_left(i - 1) > 1 Then
                    Out.V_Fail_Interaction_left(i - 1) = 0
                Else
                    Out.V_Fail_Interaction_left(i - 1) = 1
                End If
            Next
            Out.InteractionBoltsCapacity_left = 0
            For i = 1 To nRows
                If Out.V_Interaction_Capacity_left(i - 1) > Out.InteractionBoltsCapacity_left Then
                    Out.InteractionBoltsCapacity_left = Out.V_Interaction_Capacity_left(i - 1)
                End If
            Next
            If Not Out.NoNeedToCheckRotationCapacity_left Then
                dBolt = .BoltsLeft.d
                AllShear = False
                For Each mech In Out.CriticalMechanisms_left
                    If mech = CriticalMechanism.ColumnWebShear Then
                        AllShear = True
                    Else
                        AllShear = False
                        Exit For
                    End If
                Next
                If AllShear Then
                    If dBolt / .BeamLeft.tw <= 69 * Sqrt(0.235 / .BeamLeft.fy) Then
                        Out.SufficientRotationCapacityEC_left = True
                    End If
                Else
                    AllBending = False
                    For Each mech In Out.CriticalMechanisms_left
                        If mech = CriticalMechanism.ColumnFlangeBending Or mech = CriticalMechanism.EndplateBending Then
                            AllBending = True
                        Else
                            AllBending = False
                            Exit For
                        End If
                    Next
                    ThinPlates = False
                    If .Column.tf <= 0.36 * dBolt * Sqrt(.BoltsLeft.fub / .Column.fy) Or .EndPlateLeft.thickness <= 0.36 * dBolt * Sqrt(.BoltsLeft.fub / .EndPlateLeft.fy) Then
                        ThinPlates = True
                    End If
                    Out.SufficientRotationCapacityEC_left = AllBending And ThinPlates
                End If
            End If
            ' The same 5 % squash-load bound as on the right.
            Out.AxialExceedsUpperBound_left = Abs(Nb_left / (.BeamLeft.Area * .BeamLeft.fy / .gamaM0)) > 0.05
            CheckleftWelds()
        End With
    End Sub

    ''' <summary>
    ''' Bearing from the left plate and left beam flange, worked out by the shared helper.
    ''' </summary>
    Private Function Calculate_Fb_left(ByVal row As Integer) As Double
        With Data
            Return GeneralMethods.BearingStrengthBoltGroup(.EndPlateLeft, .BoltsLeft, Vb_left, .gamaM2, .EndPlateLeft.thickness, .BeamLeft.tf, .EndPlateLeft.fu, .BeamLeft.fu, .BoltsDistances_left, row)
        End With
    End Function

    Private Function Calculate_Fv_left() As Double
        With Data
            Return GeneralMethods.BoltShearStrength(.BoltsLeft, .gamaM2)
        End With
    End Function

    ''' <summary>
    ''' Group beam web tension on the left; the first call only fills SLeff.
    ''' </summary>
    Private Function Calculate_Fbwtg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim Fb, Ft1, Ft2 As Double
        With Data
            SLeff = Calculate_Leffprg_left(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Calculate_Leffprg_left(starting_row, ending_row, Ft1, Ft2, Fb) * .BeamLeft.tw * .BeamLeft.fy / .gamaM0
        End With
    End Function

    Private Function Calculate_Fpbg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        With Data
            Return Calculate_TSeffprg_left(starting_row, ending_row, SLeff)
        End With
    End Function

    Private Function Calculate_Fcfbg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef Sleff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        With Data
            Return Calculate_TSeffcrg_left(starting_row, ending_row, Sleff)
        End With
    End Function

    ''' <summary>
    ''' Group column web tension, reduced by omega_left as passed in.
    ''' </summary>
    Private Function Calculate_Fcwtg_left(ByVal omega As Double, ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef Sleff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Sleff = Calculate_Leffcrg_left(starting_row, ending_row, Ft1, Ft2, Fb)
            Return omega * Calculate_Leffcrg_left(starting_row, ending_row, Ft1, Ft2, Fb) * .Column.tw * .Column.fy / .gamaM0
        End With
    End Function

    Private Function Calculate_Fbwt_left(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Leff = Calculate_Leffprs_left(row, Ft1, Ft2, Fb)
            Return Calculate_Leffprs_left(row, Ft1, Ft2, Fb) * .BeamLeft.tw * .BeamLeft.fy / .gamaM0
        End With
    End Function

    Private Function Calculate_Fpb_left(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Return Calculate_TSeffprs_left(row, Leff)
    End Function

    Private Function Calculate_Fcfb_left(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Return Calculate_TSeffcrs_left(row, Leff)
    End Function

    Private Function Calculate_Fcwt_left(ByVal row As Integer, ByVal omega As Double, Optional ByRef Leff As Double = 0) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim Fb, Ft1, Ft2 As Double
        With Data
            Leff = Calculate_Leffcrs_left(row, Ft1, Ft2, Fb)
            Return omega * Calculate_Leffcrs_left(row, Ft1, Ft2, Fb) * .Column.tw * .Column.fy / .gamaM0
        End With
    End Function

    ''' <summary>
    ''' Left counterpart of the beam flange and web compression capacity, using Vb_left, Mb_left and
    ''' Nb_left.
    ''' </summary>
    Private Function Calculate_Fbfc_left() As Double
        Dim result, Avb, Fcfb, Mcb, rho, VplRd As Double
        Dim Ah, AvbH, FcfbH, hH, IH, McbH, rhoH, VplRdH, WelH, WplH As Double
        Dim tfh, AvbP, Avb2, beff, dwb, eps, Fcwb, Fflange, kwc, lambda, McRd, omegaB, rhoP, sigma, VplRdP, WelP, WplP As Double
        With Data
            If Not .Haunch_left Then
                Avb = .BeamLeft.Av()
                VplRd = Avb * .BeamLeft.fy / (Sqrt(3) * .gamaM0)
                If Vb_left > 0.5 * VplRd Then
                    rho = 2 * Vb_left / VplRd - 1
                    Mcb = (.BeamLeft.Wply - rho * Avb ^ 2 / (4 * .BeamLeft.tw)) * .BeamLeft.fy / .gamaM0
                Else
                    rho = 1
                    Mcb = .BeamLeft.Wply * .BeamLeft.fy / .gamaM0
                End If
                If .Stiffener_beam_left Then
                    Fcfb = Mcb / (.BeamLeft.h - .BeamLeft.tf) + .bst_beam_left * .tst_beam_left * .fy_stiff_beam_left / .gamaM0
                Else
                    Fcfb = Mcb / (.BeamLeft.h - .BeamLeft.tf)
                End If
                Return Fcfb
            End If
            If .Haunch_left And NegativeMoment_left Then
                HaunchGeom_left(AvbH, WplH, WelH, IH)
                Ah = .BeamLeft.b * .BeamLeft.tf + (.BeamLeft.h - .BeamLeft.tf) * .BeamLeft.tw + (.HaunchLeft.h - .HaunchLeft.tf) * .HaunchLeft.tw + .HaunchLeft.b * .HaunchLeft.tf
                hH = .BeamLeft.h + .HaunchLeft.h
                VplRdH = AvbH * .BeamLeft.fy / (Sqrt(3) * .gamaM0)
                If Vb_left > 0.5 * VplRdH Then
                    rhoH = 2 * Vb_left / VplRdH - 1
                    McbH = (WplH - rhoH * AvbH ^ 2 / (4 * .BeamLeft.tw)) * .BeamLeft.fy / .gamaM0
                Else
                    rhoH = 1
                    McbH = WplH * .BeamLeft.fy / .gamaM0
                End If
                If .Stiffener_beam_left Then
                    FcfbH = McbH / (hH - .BeamLeft.tf) + .bst_beam_left * .tst_beam_left * .fy_stiff_beam_left / .gamaM0
                Else
                    FcfbH = McbH / (hH - .BeamLeft.tf)
                End If
                Return FcfbH
            End If
            If .Haunch_left And Not NegativeMoment_left Then
                HaunchGeom_left(AvbP, WplP, WelP)
                VplRdP = AvbP * .BeamLeft.fy / (Sqrt(3) * .gamaM0)
                If Vb_left > 0.5 * VplRdP Then
                    rhoP = 2 * Vb_left / VplRdP - 1
                Else
                    rhoP = 0
                End If
                eps = Sqrt(0.235 / .BeamLeft.fy)
                tfh = .HaunchLeft.tf / Cos(PI * .Theta_left / 180)
                If (.HaunchLeft.h - tfh) / .HaunchLeft.tw <= 83 * eps Then
                    If 0.5 * .HaunchLeft.b / tfh <= 10 * eps Then
                        McRd = WplP * (1 - rhoP) * .BeamLeft.fy / .gamaM0
                    Else
                        McRd = Min(WplP * (1 - rhoP) * .BeamLeft.fy / .gamaM0, WelP * .BeamLeft.fy / .gamaM0)
                    End If
                Else
                    McRd = Min(WplP * (1 - rhoP) * .BeamLeft.fy / .gamaM0, WelP * .BeamLeft.fy / .gamaM0)
                End If
                Fflange = McRd / (.BeamLeft.h + .HaunchLeft.h - 0.5 * (.BeamLeft.tf + tfh))
                Avb2 = .BeamLeft.Av()
                If .BeamLeft.Welded Then
                    beff = .HaunchLeft.tf / Sin(PI * .Theta_left / 180) + 5 * (.BeamLeft.tf + Sqrt(2) * .BeamLeft.r_weld)
                    dwb = .BeamLeft.h - 2 * (.BeamLeft.tf + .BeamLeft.r_weld)
                Else
                    beff = .HaunchLeft.tf / Sin(PI * .Theta_left / 180) + 5 * (.BeamLeft.tf + .BeamLeft.r)
                    dwb = .BeamLeft.h - 2 * (.BeamLeft.tf + Sqrt(2) * .BeamLeft.r)
                End If
                lambda = 0.932 * Sqrt(beff * dwb * .BeamLeft.fy / (.Esteel * .BeamLeft.tw ^ 2))
                omegaB = 1 / Sqrt(1 + 1.3 * (beff * .BeamLeft.tw / Avb2) ^ 2)
                If .BeamLeft.Welded Then
                    sigma = Nb_left / .BeamLeft.Area + Mb_left * 1000 / .BeamLeft.Iy * (.BeamLeft.h / 2 - .BeamLeft.tf - 2 * Sqrt(2) * .BeamLeft.r_weld)
                Else
                    sigma = Nb_left / .BeamLeft.Area + Mb_left * 1000 / .BeamLeft.Iy * (.BeamLeft.h / 2 - .BeamLeft.tf - .BeamLeft.r)
                End If
                If sigma > 0.7 * .BeamLeft.fy Then
                    kwc = 1.7 - sigma / .BeamLeft.fy
                Else
                    kwc = 1
                End If
                If .Stiffener_beam_left Then
                    Fcwb = omegaB * kwc * beff * .BeamLeft.tw * .BeamLeft.fy / .gamaM0 + .bst_beam_left * .tst_beam_left * .fy_stiff_beam_left / .gamaM0
                Else
                    Fcwb = omegaB * kwc * beff * .BeamLeft.tw * .BeamLeft.fy / .gamaM0
                End If
                Return Min(Fflange, Fcwb)
            End If
        End With
        Return result
    End Function

    ''' <summary>
    ''' Uses the same column compression stress as the right side, since Mcol and Ncol are shared.
    ''' The left and right results differ only through omega and beffcwc.
    ''' </summary>
    Private Function Calculate_Fcwc_left(ByVal omega As Double, ByVal beffcwc As Double) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim FcwcMin, dwc, Fc1, Fc2, Fstiff, kwc, lambda, rhoC, sigma, twc As Double
        With Data
            If .UseOfColumnWebPlates Then
                twc = 2 * .Column.tw
            Else
                twc = .Column.tw
            End If
            If .Column.Welded Then
                sigma = Ncol / .Column.Area + Mcol * 1000 / .Column.Iy * (.Column.h / 2 - .Column.tf - 2 * Sqrt(2) * .Column.r_weld)
            Else
                sigma = Ncol / .Column.Area + Mcol * 1000 / .Column.Iy * (.Column.h / 2 - .Column.tf - .Column.r)
            End If
            If sigma > 0.7 * .Column.fy Then
                kwc = 1.7 - sigma / .Column.fy
            Else
                kwc = 1
            End If
            If .Column.Welded Then
                dwc = .Column.h - 2 * (.Column.tf + Sqrt(2) * .Column.r_weld)
            Else
                dwc = .Column.h - 2 * (.Column.tf + .Column.r)
            End If
            lambda = 0.932 * Sqrt(beffcwc * dwc * .Column.fy / (.Esteel * twc ^ 2))
            If .Stiffener_below Then
                rhoC = 1
            ElseIf lambda > 0.72 Then
                rhoC = (lambda - 0.2) / lambda ^ 2
            Else
                rhoC = 1
            End If
            Fc1 = omega * kwc * beffcwc * twc * .Column.fy / .gamaM0
            Fc2 = omega * kwc * beffcwc * twc * .Column.fy * rhoC / .gamaM0
            FcwcMin = Min(Fc1, Fc2)
            If .Stiffener_below Then
                Fstiff = omega * .bst * .tst * .fy_stiff / .gamaM0
            Else
                Fstiff = 0
            End If
            Return FcwcMin + Fstiff
        End With
    End Function

    ''' <summary>
    ''' Writes the shared Vwp field like the right version.
    ''' </summary>
    Private Function Calculate_Fcws_left(ByVal Avc As Double, ByVal b As Double) As Double
        If BeamSplices Then
            Return 1.0E+10
        End If
        Dim VwpRd, Vadd, Mplfc, Mplst, V1, V2 As Double
        With Data
            VwpRd = 0.9 * .Column.fy * Avc / (Sqrt(3) * .gamaM0)
            If .Stiffener_over And .Stiffener_below Then
                Mplfc = .Column.b * .Column.tf ^ 2 * .Column.fy / (4 * .gamaM0)
                Mplst = .bst * .tst ^ 2 * .fy_stiff / (4 * .gamaM0)
                V1 = 4 * Mplfc / .dist_stiffeners
                V2 = (2 * Mplfc + 2 * Mplst) / .dist_stiffeners
                Vadd = Min(V1, V2)
            Else
                Vadd = 0
            End If
            Vwp = VwpRd + Vadd
            If b = 0 Then
                Return 1.0E+10
            End If
            Return Vwp / b
        End With
    End Function

    ''' <summary>
    ''' Left beam-side group effective length, with stiffener lines taken at the left beam's flange
    ''' lines.
    ''' </summary>
    Private Function Calculate_Leffprg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim SLeff1, SLeff2, Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, distBelow, distOver As Double
        Dim rowNr As Integer
        Dim leffCp, leffNc, mWeb, Mpl1, m2, nEff, sumCp, sumNc, gauge, p, alpha, lambda1, lambda2 As Double
        With Data
            nb = GetBoltsNr("left", starting_row, ending_row)
            distOver = .EndPlateLeft.h_over
            distBelow = .EndPlateLeft.h_over + .BeamLeft.h
            If .Stiffener_over And (.BoltsDistances_left(starting_row - 1) < distOver And .BoltsDistances_left(ending_row - 1) > distOver) Or .Stiffener_below And (.BoltsDistances_left(starting_row - 1) < distBelow And .BoltsDistances_left(ending_row - 1) > distBelow) Then
                Ft1 = 1.0E+10
                Ft2 = 1.0E+10
                Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
                Return 1.0E+10
            End If
            gauge = .EndPlateLeft.width - 2 * .EndPlateLeft.e1
            halfGauge = gauge / 2
            e1 = .EndPlateLeft.e1
            m2 = .EndPlateLeft.e2beside - 0.8 * Sqrt(2) * .abp2_left
            mWeb = halfGauge - 0.5 * .BeamLeft.tw - 0.8 * Sqrt(2) * .abp1_left
            sumCp = 0
            sumNc = 0
            For rowNr = starting_row To ending_row
                p = Get_p_Distance("left", rowNr)
                If RowNearABeamFlange_left(rowNr) Then
                    lambda1 = mWeb / (mWeb + e1)
                    lambda2 = m2 / (mWeb + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = PI * mWeb + p
                    leffNc = 0.5 * p + alpha * mWeb - (2 * mWeb + 0.625 * e1)
                ElseIf rowNr = starting_row Or rowNr = ending_row Then
                    leffCp = PI * mWeb + p
                    leffNc = 2 * mWeb + 0.625 * e1 + 0.5 * p
                Else
                    leffCp = 2 * p
                    leffNc = p
                End If
                sumCp += leffCp
                sumNc += leffNc
            Next
            SLeff1 = Min(sumCp, sumNc)
            SLeff2 = sumNc
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateLeft.width / 2 - halfGauge), 1.25 * mWeb)
            Mpl1 = 0.25 * SLeff1 * .EndPlateLeft.thickness ^ 2 * .EndPlateLeft.fy / .gamaM0
            Mpl2 = 0.25 * SLeff2 * .EndPlateLeft.thickness ^ 2 * .EndPlateLeft.fy / .gamaM0
            Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
            Ft1 = 4 * Mpl1 / mWeb
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mWeb + nEff)
            Return SLeff1
        End With
    End Function

    Private Function Calculate_TSeffprg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("left", starting_row, ending_row)
            SLeff = Calculate_Leffprg_left(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Left column-flange group effective length. dist_st_fbeam here is the value Calculate
    ''' adjusted for the left beam height.
    ''' </summary>
    Private Function Calculate_Leffcrg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, ByRef FT1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim nb As Integer = GetBoltsNr("left", starting_row, ending_row)
        Dim SLeff1, SLeff2, Mpl2, halfGauge, e1, eColumn As Double
        Dim rowNr As Integer
        Dim leffCp, leffNc, mCol, Mpl1, m2, MplBp, nEff, distBelow, distOver, sumCp, sumNc, p, alpha, lambda1, lambda2 As Double
        With Data
            distOver = .EndPlateLeft.h_over - .dist_st_fbeam
            distBelow = .EndPlateLeft.h_over - .dist_st_fbeam + .dist_stiffeners
            If .Stiffener_over And (.BoltsDistances_left(starting_row - 1) < distOver And .BoltsDistances_left(ending_row - 1) > distOver) Or .Stiffener_below And (.BoltsDistances_left(starting_row - 1) < distBelow And .BoltsDistances_left(ending_row - 1) > distBelow) Then
                FT1 = 1.0E+10
                Ft2 = 1.0E+10
                Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
                Return 1.0E+10
            End If
            halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
            sumCp = 0
            sumNc = 0
            For rowNr = starting_row To ending_row
                p = Get_p_Distance("left", rowNr)
                If .Column.Welded Then
                    mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
                Else
                    mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
                End If
                m2 = .EndPlateLeft.e2beside - 0.8 * Sqrt(2) * .ast_web_col
                e1 = .EndPlateLeft.e1
                eColumn = .Extend_col_over_fbeam - .EndPlateLeft.h_over + .BoltsDistances_left(rowNr - 1)
                If RowNearAStiffener("left", rowNr) Then
                    lambda1 = mCol / (mCol + e1)
                    lambda2 = m2 / (mCol + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = PI * mCol + p
                    leffNc = 0.5 * p + alpha * mCol - (2 * mCol + 0.625 * e1)
                ElseIf rowNr = starting_row Or rowNr = ending_row Then
                    If .No_Upper_Floor And rowNr = 1 Then
                        leffCp = Min(PI * mCol + p, 2 * eColumn + p)
                        leffNc = Min(2 * mCol + 0.625 * e1 + 0.5 * p, eColumn + 0.5 * p)
                    Else
                        leffCp = PI * mCol + p
                        leffNc = 2 * mCol + 0.625 * e1 + 0.5 * p
                    End If
                Else
                    leffCp = 2 * p
                    leffNc = p
                End If
                sumCp += leffCp
                sumNc += leffNc
            Next
            SLeff1 = Min(sumCp, sumNc)
            SLeff2 = sumNc
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateLeft.width / 2 - halfGauge), 1.25 * mCol)
            Mpl1 = 0.25 * SLeff1 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            Mpl2 = 0.25 * SLeff2 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            MplBp = 0.25 * SLeff1 * .tbp ^ 2 * BackingPlatefy / .gamaM0
            Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
            If BackingPlate_left And .BoltsDistances_left(starting_row - 1) < .EndPlateLeft.h_over And .BoltsDistances_left(ending_row - 1) < .EndPlateLeft.h_over Then
                FT1 = (4 * Mpl1 + 2 * MplBp) / mCol
            Else
                FT1 = 4 * Mpl1 / mCol
            End If
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mCol + nEff)
            Return SLeff1
        End With
    End Function

    Private Function Calculate_TSeffcrg_left(ByVal starting_row As Integer, ByVal ending_row As Integer, Optional ByRef SLeff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("left", starting_row, ending_row)
            Calculate_Leffcrg_left(starting_row, ending_row, Ft1, Ft2, Fb)
            SLeff = Calculate_Leffcrg_left(starting_row, ending_row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Left single-row end-plate effective length, using the extension dimensions for rows above
    ''' h_over.
    ''' </summary>
    Private Function Calculate_Leffprs_left(ByVal row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double) As Double
        Dim Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, ex, leff1, leff2, leffCp, leffNc, mWeb, Mpl1, m2, mx, nEff, gauge, alpha, lambda1, lambda2 As Double
        With Data
            nb = GetBoltsNr("left", row, row)
            ex = .EndPlateLeft.e2up
            gauge = .EndPlateLeft.width - 2 * .EndPlateLeft.e1
            halfGauge = gauge / 2
            mx = .EndPlateLeft.e2tonosup - 0.8 * Sqrt(2) * .abp2_left
            e1 = .EndPlateLeft.e1
            m2 = .EndPlateLeft.e2beside - 0.8 * Sqrt(2) * .abp2_left
            mWeb = halfGauge - 0.5 * .BeamLeft.tw - 0.8 * Sqrt(2) * .abp1_left
            If .BoltsDistances_left(row - 1) < .EndPlateLeft.h_over Then
                leffCp = Min(Min(2 * PI * mx, PI * mx + gauge), PI * mx + 2 * e1)
                leffNc = Min(Min(4 * mx + 1.25 * ex, e1 + 2 * mx + 0.625 * ex), Min(0.5 * .EndPlateLeft.width, 0.5 * gauge + 2 * mx + 0.625 * ex))
                nEff = Min(ex, 1.25 * mx)
                mWeb = mx
            Else
                If RowNearABeamFlange_left(row) Then
                    lambda1 = mWeb / (mWeb + e1)
                    lambda2 = m2 / (mWeb + e1)
                    alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                    leffCp = 2 * PI * mWeb
                    leffNc = alpha * mWeb
                Else
                    leffCp = 2 * PI * mWeb
                    leffNc = 4 * mWeb + 1.25 * e1
                End If
                nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateLeft.width / 2 - halfGauge), 1.25 * mWeb)
            End If
            leff1 = Min(leffCp, leffNc)
            leff2 = leffNc
            Mpl1 = 0.25 * leff1 * .EndPlateLeft.thickness ^ 2 * .EndPlateLeft.fy / .gamaM0
            Mpl2 = 0.25 * leff2 * .EndPlateLeft.thickness ^ 2 * .EndPlateLeft.fy / .gamaM0
            Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
            Ft1 = 4 * Mpl1 / mWeb
            Ft2 = (2 * Mpl2 + nEff * nb * Fb) / (mWeb + nEff)
            Return leff1
        End With
    End Function

    Private Function Calculate_TSeffprs_left(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("left", row, row)
            Calculate_Leffprs_left(row, Ft1, Ft2, Fb)
            Leff = Calculate_Leffprs_left(row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Left single-row column-flange effective length. DistStiffUp comes from RowNearAStiffener
    ''' with the left offset.
    ''' </summary>
    Private Function Calculate_Leffcrs_left(ByVal row As Integer, ByRef Ft1 As Double, ByRef Ft2 As Double, ByRef Fb As Double, Optional ByRef leff1 As Double = 0) As Double
        Dim Mpl2 As Double
        Dim nb As Integer
        Dim halfGauge, e1, eColumn, leff2, leffCp, leffNc, mCol, Mpl1, MplBp, nEff, DistStiffUp, alpha, lambda1, lambda2, m2 As Double
        With Data
            nb = GetBoltsNr("left", row, row)
            halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
            If .Column.Welded Then
                mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
            Else
                mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
            End If
            e1 = .EndPlateLeft.e1
            eColumn = .Extend_col_over_fbeam - .EndPlateLeft.h_over + .BoltsDistances_left(row - 1)
            If RowNearAStiffener("left", row, DistStiffUp) Then
                m2 = Abs(.BoltsDistances_left(row - 1) - DistStiffUp)
                lambda1 = mCol / (mCol + e1)
                lambda2 = m2 / (mCol + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                If row = 1 And .No_Upper_Floor And .BoltsDistances_left(row - 1) <= DistStiffUp Then
                    leffCp = Min(2 * PI * mCol, PI * mCol + 2 * eColumn)
                    leffNc = eColumn + alpha * mCol - (2 * mCol + 0.625 * e1)
                Else
                    leffCp = 2 * PI * mCol
                    leffNc = alpha * mCol
                End If
            ElseIf row = 1 And .No_Upper_Floor Then
                leffCp = Min(2 * PI * mCol, PI * mCol + 2 * eColumn)
                leffNc = Min(4 * mCol + 1.25 * e1, 2 * mCol + 0.625 * e1 + eColumn)
            Else
                leffCp = 2 * PI * mCol
                leffNc = 4 * mCol + 1.25 * e1
            End If
            leff1 = Min(leffCp, leffNc)
            leff2 = leffNc
            Mpl1 = 0.25 * leff1 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            Mpl2 = 0.25 * leff2 * .Column.tf ^ 2 * .Column.fy / .gamaM0
            MplBp = 0.25 * leff1 * .tbp ^ 2 * BackingPlatefy / .gamaM0
            Fb = 0.9 * .BoltsLeft.fub * .BoltsLeft.BoltEffectiveArea / .gamaM2
            If BackingPlate_left And .BoltsDistances_left(row - 1) < .EndPlateLeft.h_over Then
                Ft1 = (4 * Mpl1 + 2 * MplBp) / mCol
            Else
                Ft1 = 4 * Mpl1 / mCol
            End If
            nEff = Min(Min(.Column.b / 2 - halfGauge, .EndPlateLeft.width / 2 - halfGauge), 1.25 * mCol)
            Ft2 = (2 * Mpl2 + nEff * (nb * Fb)) / (mCol + nEff)
            Return leff1
        End With
    End Function

    Private Function Calculate_TSeffcrs_left(ByVal row As Integer, Optional ByRef Leff As Double = 0) As Double
        Dim nb As Integer
        Dim Fb, Ft1, Ft2 As Double
        With Data
            nb = GetBoltsNr("left", row, row)
            Calculate_Leffcrs_left(row, Ft1, Ft2, Fb)
            Leff = Calculate_Leffcrs_left(row, Ft1, Ft2, Fb)
            Return Min(Min(Ft1, Ft2), nb * Fb)
        End With
    End Function

    ''' <summary>
    ''' Left stiffness length for the column springs K3 and K4.
    ''' </summary>
    Private Function Calculate_LeffcK_left(ByVal row As Integer) As Double
        Dim leff, halfGauge, e1, eColumn, mCol, m2, DistStiffUp, alpha, lambda1, lambda2, pDist As Double
        With Data
            halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
            If .Column.Welded Then
                mCol = halfGauge - .Column.tw / 2 - 0.8 * Sqrt(2) * .Column.r_weld
            Else
                mCol = halfGauge - .Column.tw / 2 - 0.8 * .Column.r
            End If
            m2 = .EndPlateLeft.e2beside - 0.8 * Sqrt(2) * .ast_web_col
            e1 = .EndPlateLeft.e1
            eColumn = .Extend_col_over_fbeam - .EndPlateLeft.h_over + .BoltsDistances_left(row - 1)
            If RowNearAStiffener("left", row, DistStiffUp) Then
                lambda1 = mCol / (mCol + e1)
                lambda2 = m2 / (mCol + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                If row = 1 And .No_Upper_Floor And .BoltsDistances_left(row - 1) <= DistStiffUp Then
                    leff = Min(Min(2 * PI * mCol, PI * mCol + 2 * eColumn), eColumn + alpha * mCol - (2 * mCol + 0.625 * e1))
                Else
                    pDist = Get_p_Distance("left", row)
                    leff = Min(Min(2 * PI * mCol, alpha * mCol), Min(PI * mCol + pDist, pDist / 2 + alpha * mCol - (2 * mCol + 0.625 * e1)))
                End If
            ElseIf row = 1 Or row = .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow Then
                If row = 1 And .No_Upper_Floor Then
                    pDist = Get_p_Distance("left", row)
                    leff = Min(Min(Min(2 * PI * mCol, PI * mCol + 2 * eColumn), Min(4 * mCol + 1.25 * e1, 2 * mCol + 0.625 * e1 + eColumn)), Min(Min(PI * mCol + pDist, 2 * eColumn + pDist), Min(2 * mCol + 0.625 * e1 + 0.5 * pDist, eColumn + 0.5 * pDist)))
                Else
                    pDist = Get_p_Distance("left", row)
                    leff = Min(Min(2 * PI * mCol, 4 * mCol + 1.25 * e1), Min(PI * mCol + pDist, 2 * mCol + 0.625 * e1 + 0.5 * pDist))
                End If
            Else
                pDist = Get_p_Distance("left", row)
                leff = Min(Min(2 * PI * mCol, 4 * mCol + 1.25 * e1), pDist)
            End If
        End With
        Return leff
    End Function

    ''' <summary>
    ''' Left stiffness length for the end-plate spring K5.
    ''' </summary>
    Private Function Calculate_LeffpK_left(ByVal row As Integer, ByVal BoltRowsUnderTension As Integer) As Double
        Dim leff, halfGauge, e1, ex, mWeb, m2, mx, boltDistance, gauge, leff1, leff2, leff3, alpha, lambda1, lambda2, pDist As Double
        With Data
            boltDistance = Data.BoltsDistances_left(row - 1)
            halfGauge = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / 2
            mWeb = halfGauge - .BeamLeft.tw / 2 - 0.8 * Sqrt(2) * .abp1_left
            m2 = .EndPlateLeft.e2beside - 0.8 * Sqrt(2) * .abp2_left
            e1 = .EndPlateLeft.e1
            ex = .EndPlateLeft.e2up
            mx = .EndPlateLeft.e2tonosup - 0.8 * Sqrt(2) * .abp2_left
            gauge = .EndPlateLeft.width - 2 * .EndPlateLeft.e1
            If boltDistance < .EndPlateLeft.h_over Then
                leff1 = Min(2 * PI * mx, PI * mx + gauge)
                leff2 = Min(PI * mx + 2 * e1, 4 * mx + 1.25 * ex)
                leff3 = Min(e1 + 2 * mx + 0.625 * ex, Min(.EndPlateLeft.width / 2, 0.5 * gauge + 2 * mx + 0.625 * ex))
                leff = Min(leff1, Min(leff2, leff3))
                Return leff
            End If
            If RowNearABeamFlange_left(row) Then
                lambda1 = mWeb / (mWeb + e1)
                lambda2 = m2 / (mWeb + e1)
                alpha = GeneralMethods.Calculate_aCoefficient(lambda1, lambda2)
                pDist = Get_p_Distance("left", row)
                leff = Min(Min(2 * PI * mWeb, alpha * mWeb), Min(PI * mWeb + pDist, 0.5 * pDist + alpha * mWeb - (2 * mWeb + 0.625 * e1)))
                Return leff
            End If
            If row = BoltRowsUnderTension Then
                pDist = Get_p_Distance("left", row)
                leff = Min(Min(2 * PI * mWeb, 4 * mWeb + 1.25 * e1), Min(PI * mWeb + pDist, 2 * mWeb + 0.625 * e1 + 0.5 * pDist))
                Return leff
            End If
            pDist = Get_p_Distance("left", row)
            leff = Min(Min(2 * PI * mWeb, 4 * mWeb + 1.25 * e1), pDist)
            Return leff
        End With
    End Function

    ''' <summary>
    ''' Left web shear spring. When b_left = 0, Double division gives Infinity, so its compliance is
    ''' 0.
    ''' </summary>
    Private Function Calculate_K1_left(ByVal b As Double, ByVal z As Double) As Double
        Dim AvColumn As Double
        With Data
            If .Stiffener_below And .Stiffener_over Or .UseOfColumnWebPlates Then
                Return 1.0E+10
            End If
            AvColumn = .Column.Av()
            Return 0.38 * AvColumn / (b * z)
        End With
    End Function

    ''' <summary>
    ''' Mb_left has already been made non-negative, so the Else branch is reached only for a zero
    ''' left moment.
    ''' </summary>
    Private Function Calculate_K2_left(ByVal beffcwc As Double) As Double
        Dim Stiffened As Boolean
        Dim dwc As Double
        With Data
            If Mb_left > 0 Then
                Stiffened = .Stiffener_below Or .UseOfColumnWebPlates
            Else
                Stiffened = .Stiffener_over Or .UseOfColumnWebPlates
            End If
            If Stiffened Then
                Return 1.0E+10
            End If
            dwc = .Column.h - 2 * .Column.tf
            Return 0.7 * beffcwc * .Column.tw / dwc
        End With
    End Function

    ''' <summary>
    ''' Left counterpart of HaunchGeom_right, with the same four-part section.
    ''' </summary>
    Private Sub HaunchGeom_left(ByRef Avb As Double, ByRef Wplb As Double, ByRef Welb As Double, Optional ByRef I As Double = 0)
        Dim tfh, A1, A2, A3, A4, S1, S2, S3, S4, Atot, I1s, I1o, I4s, I4o, I2s, I2o, I3s, I3o, I1, I2, I3, I4, Itot, hHalf, W1, W2, W3, W4, W5, zc, zpl As Double
        With Data
            tfh = .HaunchLeft.tf / Cos(PI * .Theta_left / 180)
            Avb = .BeamLeft.h * .BeamLeft.tw + .HaunchLeft.h * .HaunchLeft.tw
            A1 = .BeamLeft.b * .BeamLeft.tf
            A2 = (.BeamLeft.h - .BeamLeft.tf) * .BeamLeft.tw
            A3 = (.HaunchLeft.h - tfh) * .HaunchLeft.tw
            A4 = .HaunchLeft.b * tfh
            S1 = 0.5 * A1 * .BeamLeft.tf
            S2 = A2 * (.BeamLeft.tf + 0.5 * (.BeamLeft.h - .BeamLeft.tf))
            S3 = A3 * (.BeamLeft.h + 0.5 * (.HaunchLeft.h - tfh))
            S4 = A4 * (.BeamLeft.h + .HaunchLeft.h - 0.5 * tfh)
            Atot = A1 + A2 + A3 + A4
            zc = (S1 + S2 + S3 + S4) / Atot
            I1s = A1 * (zc - 0.5 * .BeamLeft.tf) ^ 2
            I1o = .BeamLeft.b * .BeamLeft.tf ^ 3 / 12
            I1 = I1s + I1o
            I4s = A4 * (.BeamLeft.h + .HaunchLeft.h - 0.5 * tfh - zc) ^ 2
            I4o = .HaunchLeft.b * tfh ^ 3 / 12
            I4 = I4s + I4o
            I2s = A2 * (zc - .BeamLeft.tf - 0.5 * (.BeamLeft.h - .BeamLeft.tf)) ^ 2
            I2o = .BeamLeft.tw * (.BeamLeft.h - .BeamLeft.tf) ^ 3 / 12
            I2 = I2s + I2o
            I3s = A3 * (zc - .BeamLeft.h - 0.5 * (.HaunchLeft.h - tfh)) ^ 2
            I3o = .HaunchLeft.tw * (.HaunchLeft.h - tfh) ^ 3 / 12
            I3 = I3s + I3o
            Itot = I1 + I2 + I3 + I4
            I = Itot
            hHalf = 0.5 * (.BeamLeft.h + .HaunchLeft.h)
            If zc > hHalf Then
                Welb = Itot / zc
            Else
                Welb = Itot / (.BeamLeft.h + .HaunchLeft.h - zc)
            End If
            If A1 + A2 > A3 + A4 Then
                zpl = 1 / .BeamLeft.tw * (0.5 * Atot - A1 - A2 + .BeamLeft.h * .BeamLeft.tw)
                W1 = A1 * (zpl - 0.5 * .BeamLeft.tf)
                W2 = 0.5 * (zpl - .BeamLeft.tf) ^ 2 * .BeamLeft.tw
                W3 = 0.5 * (.BeamLeft.h - zpl) ^ 2 * .BeamLeft.tw
                W4 = A3 * (.BeamLeft.h + 0.5 * (.HaunchLeft.h - tfh) - zpl)
                W5 = A4 * (.BeamLeft.h + .HaunchLeft.h - 0.5 * tfh - zpl)
            Else
                zpl = 1 / .HaunchLeft.tw * (0.5 * Atot - A1 - A2 + .BeamLeft.h * .HaunchLeft.tw)
                W1 = A1 * (zpl - 0.5 * .BeamLeft.tf)
                W2 = A2 * (zpl - .BeamLeft.tf - 0.5 * (.BeamLeft.h - .BeamLeft.tf))
                W3 = 0.5 * (zpl - .BeamLeft.h) ^ 2 * .HaunchLeft.tw
                W4 = 0.5 * (.BeamLeft.h + .HaunchLeft.h - tfh - zpl) ^ 2 * .HaunchLeft.tw
                W5 = A4 * (.BeamLeft.h + .HaunchLeft.h - 0.5 * tfh - zpl)
            End If
            Wplb = W1 + W2 + W3 + W4 + W5
        End With
    End Sub

    ''' <summary>
    ''' Left counterpart of RowNearABeamFlange_right, using the left plate and beam height.
    ''' </summary>
    Private Function RowNearABeamFlange_left(ByVal row As Integer) As Boolean
        Dim distBelow, distOver As Double
        Dim counter, rowAboveTop, rowBelowTop, rowAboveBottom, rowBelowBottom As Integer
        With Data
            distOver = .EndPlateLeft.h_over
            distBelow = .EndPlateLeft.h_over + .BeamLeft.h
            For counter = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                If .BoltsDistances_left(counter - 1) > distOver Then
                    rowAboveTop = counter - 1
                    rowBelowTop = counter
                    Exit For
                End If
            Next
            For counter = 1 To .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside + .EndPlateLeft.RowsBelow
                If .BoltsDistances_left(counter - 1) > distBelow Then
                    rowAboveBottom = counter - 1
                    rowBelowBottom = counter
                    Exit For
                End If
            Next
            If row = rowAboveTop Or row = rowBelowTop Or row = rowAboveBottom Or row = rowBelowBottom Then
                Return True
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' Left beam-to-end-plate weld check, stored as Weld_Capacity_left.
    ''' </summary>
    Private Sub CheckleftWelds()
        Dim betaW, fuw, fyw, Aw_flange, Aw_web, Aw_inner, Aw_hflange, Aw_hweb, rw, fvwd, zc, Iw, Iw_flanges, Iw_web, sigmaRes, sigmaW, tauW, Ww As Double
        Dim Iw_h, Iw1, Iw2, Iw3, Iw4, Iw5, Iw6, Iw7, Mw, Nw, resH, sigH, tauH, Vw, WwMin, WwTop, WwBottom, hTop, hBottom, zt As Double
        With Data
            Aw_flange = .BeamLeft.b * .abp2_left
            If .BeamLeft.Welded Then
                rw = 2 * Sqrt(2) * .BeamLeft.r_weld
            Else
                rw = .BeamLeft.r
            End If
            Aw_web = (.BeamLeft.h - 2 * .BeamLeft.tf - 2 * rw) * .abp1_left
            Aw_inner = (.BeamLeft.b - .BeamLeft.tw - 2 * rw) * .abp2_left
            Aw_hweb = .HaunchLeft.h * .ah_fcol_left
            Aw_hflange = (.HaunchLeft.b - .HaunchLeft.tw) * .ah_fcol_left
            fuw = Min(.EndPlateLeft.fu, .BeamLeft.fu)
            fyw = Min(.EndPlateLeft.fy, .BeamLeft.fy)
            If Abs(fyw - 0.235) < 0.0001 Then
                betaW = 0.8
            ElseIf Abs(fyw - 0.275) < 0.0001 Then
                betaW = 0.85
            Else
                betaW = 0.9
            End If
            fvwd = fuw / Sqrt(3) / (betaW * .gamaM2)
            If Not .Haunch_left Then
                zc = .BeamLeft.h / 2
                Iw_flanges = 2 * (zc ^ 2 * Aw_flange + (zc - .BeamLeft.tf) ^ 2 * Aw_inner)
                Iw_web = Aw_web * (.BeamLeft.h - 2 * .BeamLeft.tf - 2 * rw) ^ 2 / 6
                Iw = Iw_flanges + Iw_web
                Ww = Iw / zc
                sigmaW = 1000 * Mb_left / Ww + Nb_left / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web)
                tauW = Vb_left / (2 * Aw_web)
                sigmaRes = Sqrt(sigmaW ^ 2 + tauW ^ 2)
                Out.Weld_Capacity_left = Abs(sigmaRes / fvwd)
            Else
                zc = (.BeamLeft.tf * Aw_inner + .BeamLeft.h / 2 * 2 * Aw_web + Aw_inner * (.BeamLeft.h - .BeamLeft.tf) + Aw_flange * .BeamLeft.h + Aw_hflange * (.BeamLeft.h + .HaunchLeft.h - .HaunchLeft.tf / Cos(PI * .Theta_left / 180)) + Aw_hweb * (.BeamLeft.h + .HaunchLeft.h)) / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web + Aw_hflange + Aw_hweb)
                zt = .BeamLeft.h + .HaunchLeft.h - zc
                Mw = 1000 * Mb_left - Nb_left * (zc - .BeamLeft.h / 2)
                Nw = Nb_left
                Vw = Vb_left
                Iw1 = Aw_flange * zc ^ 2
                Iw2 = Aw_inner * (zc - .BeamLeft.tf) ^ 2
                hTop = zc - .BeamLeft.tf - rw
                hBottom = .BeamLeft.h - .BeamLeft.tf - rw - zc
                Iw3 = 2 / 3 * .abp1_left * (hTop ^ 3 + hBottom ^ 3)
                Iw4 = Aw_inner * (.BeamLeft.h - zc - .BeamLeft.tf) ^ 2
                Iw5 = Aw_flange * (.BeamLeft.h - zc) ^ 2
                Iw6 = Aw_hflange * (.HaunchLeft.h - .HaunchLeft.tf / Cos(PI * .Theta_left / 180) + .BeamLeft.h - zc) ^ 2
                Iw7 = Aw_hweb * (.HaunchLeft.h + .BeamLeft.h - zc) ^ 2
                Iw_h = Iw1 + Iw2 + Iw3 + Iw4 + Iw5 + Iw6 + Iw7
                WwTop = Iw_h / zc
                WwBottom = Iw_h / zt
                WwMin = Min(WwTop, WwBottom)
                sigH = Mw / WwMin + Nw / (2 * Aw_flange + 2 * Aw_inner + 2 * Aw_web + Aw_hflange + Aw_hweb)
                tauH = Vw / (2 * Aw_web)
                resH = Sqrt(sigH ^ 2 + tauH ^ 2)
                Out.Weld_Capacity_left = Abs(resH / fvwd)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the row lies just above or just below a column stiffener line that exists
    ''' (Stiffener_over or Stiffener_below). It also returns the two line positions through
    ''' DistStiffUp and DistStiffDown.
    ''' </summary>
    Private Function RowNearAStiffener(ByVal connection As String, ByVal row As Integer, Optional ByRef DistStiffUp As Double = 0, Optional ByRef DistStiffDown As Double = 0) As Boolean
        Dim distances() As Double
        Dim plate As EndplateBoltsvalues
        Dim counter, rowAboveTop, rowBelowTop, rowAboveBottom, rowBelowBottom As Integer
        Dim distDown, distUp As Double
        With Data
            plate = New EndplateBoltsvalues
            distances = Nothing
            If connection = "left" Then
                ' Left lines are moved by half the difference in beam heights plus half the right
                ' flange thickness. Calculate has already set dist_st_fbeam for the left beam
                ' during the left solve.
                distUp = .EndPlateLeft.h_over + (.BeamLeft.h - .BeamRight.h) / 2 + .BeamRight.tf / 2 - .dist_st_fbeam
                distDown = distUp + .dist_stiffeners
                ' The plate is copied only to read its row counts for the loops below.
                .EndPlateLeft.CopyTo(plate)
                distances = .BoltsDistances_left
                DistStiffUp = distUp
                DistStiffDown = distDown
            ElseIf connection = "right" Then
                distUp = .EndPlateRight.h_over + .BeamRight.tf / 2 - .dist_st_fbeam
                distDown = distUp + .dist_stiffeners
                .EndPlateRight.CopyTo(plate)
                distances = .BoltsDistances_right
                DistStiffUp = distUp
                DistStiffDown = distDown
            End If
            For counter = 1 To plate.RowsUp + plate.RowsBeside + plate.RowsBelow
                If distances(counter - 1) > distUp Then
                    rowAboveTop = counter - 1
                    rowBelowTop = counter
                    Exit For
                End If
            Next
            For counter = 1 To plate.RowsUp + plate.RowsBeside + plate.RowsBelow
                If distances(counter - 1) > distDown Then
                    rowAboveBottom = counter - 1
                    rowBelowBottom = counter
                    Exit For
                End If
            Next
            ' And binds tighter than Or, so each stiffener flag applies only to its own pair of
            ' rows.
            If .Stiffener_over And (row = rowAboveTop Or row = rowBelowTop) Or .Stiffener_below And (row = rowAboveBottom Or row = rowBelowBottom) Then
                Return True
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' Pitch share of a row: the first row takes the full gap to row 2, the last row half the gap
    ''' above, and inner rows half of each neighbouring gap. Distances 40, 120, 200, 300 give 80,
    ''' 80, 90 and 50.
    ''' </summary>
    Private Function Get_p_Distance(ByVal connection As String, ByVal row As Integer) As Double
        Dim distances() As Double
        Dim totalRows As Integer
        If connection = "right" Then
            distances = Data.BoltsDistances_right
            totalRows = Data.EndPlateRight.RowsUp + Data.EndPlateRight.RowsBeside + Data.EndPlateRight.RowsBelow
        Else
            distances = Data.BoltsDistances_left
            totalRows = Data.EndPlateLeft.RowsUp + Data.EndPlateLeft.RowsBeside + Data.EndPlateLeft.RowsBelow
        End If
        If row = 1 Then
            Return distances(1) - distances(0)
        End If
        If row = totalRows Then
            Return (distances(row - 1) - distances(row - 2)) / 2
        End If
        Dim pBelow As Double = (distances(row) - distances(row - 1)) / 2
        Dim pAbove As Double = (distances(row - 1) - distances(row - 2)) / 2
        Return pBelow + pAbove
    End Function

    ''' <summary>
    ''' Counts bolts from rows starting_row to ending_row, using the column count of the zone each
    ''' row falls in (up, beside, below). For example, with 1 row of 2 up, 2 rows of 2 beside and 1
    ''' row of 4 below, rows 1–4 hold 10 bolts.
    ''' </summary>
    Private Function GetBoltsNr(ByVal connection As String, ByVal starting_row As Integer, ByVal ending_row As Integer) As Integer
        Dim rowNr, nb As Integer
        With Data
            nb = 0
            If connection = "right" Then
                For rowNr = starting_row To ending_row
                    If rowNr <= .EndPlateRight.RowsUp Then
                        nb += .EndPlateRight.ColumnsUp
                    ElseIf rowNr <= .EndPlateRight.RowsUp + .EndPlateRight.RowsBeside Then
                        nb += .EndPlateRight.ColumnsBeside
                    Else
                        nb += .EndPlateRight.ColumnsBelow
                    End If
                Next
            ElseIf connection = "left" Then
                For rowNr = starting_row To ending_row
                    If rowNr <= .EndPlateLeft.RowsUp Then
                        nb += .EndPlateLeft.ColumnsUp
                    ElseIf rowNr <= .EndPlateLeft.RowsUp + .EndPlateLeft.RowsBeside Then
                        nb += .EndPlateLeft.ColumnsBeside
                    Else
                        nb += .EndPlateLeft.ColumnsBelow
                    End If
                Next
            End If
        End With
        Return nb
    End Function
End Class
