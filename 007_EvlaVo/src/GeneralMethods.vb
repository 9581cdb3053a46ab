' Shared helpers for steel connection design, all Shared and without fields, so nothing is carried
' between calls. The spacing checks compare bolt edge distances, pitches and weld throat against
' limits derived from hole diameter and plate thickness, and return warning text in Greek or
' English. Other helpers compute bolt row positions and pitches, bolt shear and group bearing
' resistance, block-tearing resistance, the minimum net area over straight and staggered paths,
' and the plastic neutral axis of an I-section under moment plus axial force, followed by weld and
' 3D geometry helpers. FindBoltsDistances_Endplate builds the row-position array that the endplate
' BearingStrengthBoltGroup overload reads its row pitches from, so both must be given the same
' plate.
Imports UILibrary

Public Class GeneralMethods

#Region "General Methods"


#Region "Check bolt distances with ÅΠ 1993-1-8"

    ''' <summary>
    ''' Returns Nothing when e1 lies within [1.2·d0, max(12·t, 150)], otherwise one message rounded
    ''' to one decimal. Example d0 = 22, t = 10: minimum 26.4, maximum max(120, 150) = 150. The
    ''' upper-bound test runs second, so it overwrites the lower-bound message if both limits are
    ''' broken.
    ''' </summary>
    Public Shared Function Check_e1(ByVal e1 As Double, ByVal t As Double, ByVal d0 As Double, ByVal greek As Boolean) As String

        Dim str As String = Nothing
        ' Math.Max makes 150 a floor for the upper limit, so thin plates still allow 150.
        Dim maxe As Double = Math.Max(12 * t, 150)
        Dim mine As Double = 1.2 * d0
        If greek Then
            If e1 < mine Then
                str = "Ακραία απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(mine, 1)
            End If
            If e1 > maxe Then
                str = "Ακραία απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxe, 1)
            End If
        Else
            If e1 < mine Then
                str = "Distance parallel to force direction between bolts exceeds lower bound, minimum = " & Math.Round(mine, 1)
            End If
            If e1 > maxe Then
                str = "Distance parallel to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxe, 1)
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' Same limits and evaluation order as Check_e1; only the message wording differs, describing
    ''' the edge distance normal to the force.
    ''' </summary>
    Public Shared Function Check_e2(ByVal e2 As Double, ByVal t As Double, ByVal d0 As Double, ByVal greek As Boolean) As String

        Dim str As String = Nothing
        Dim maxe As Double = Math.Max(12 * t, 150)
        Dim mine As Double = 1.2 * d0
        If greek Then
            If e2 < mine Then
                str = "Ακραία απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(mine, 1)
            End If
            If e2 > maxe Then
                str = "Ακραία απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxe, 1)
            End If
        Else
            If e2 < mine Then
                str = "Distance normal to force direction between bolts exceeds lower bound, minimum = " & Math.Round(mine, 1)
            End If
            If e2 > maxe Then
                str = "Distance normal to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxe, 1)
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' Limits are 2.2·d0 below and min(14·t, 200) above. Example d0 = 22, t = 10 gives [48.4, 140];
    ''' with t = 20 the cap of 200 governs. Returns Nothing when p1 is within range.
    ''' </summary>
    Public Shared Function Check_p1(ByVal p1 As Double, ByVal t As Double, ByVal d0 As Double, ByVal greek As Boolean) As String

        Dim str As String = Nothing
        ' Math.Min caps the pitch limit at 200 however thick the plate is, the reverse of the
        ' edge-distance rule.
        Dim maxp As Double = Math.Min(14 * t, 200)
        Dim minp As Double = 2.2 * d0
        If greek Then
            If p1 < minp Then
                str = "Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(minp, 1)
            End If
            If p1 > maxp Then
                str = "Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxp, 1)
            End If
        Else
            If p1 < minp Then
                str = "Distance parallel to force direction between bolts exceeds lower bound, minimum = " & Math.Round(minp, 1)
            End If
            If p1 > maxp Then
                str = "Distance parallel to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxp, 1)
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' Same as Check_p1 except that the lower limit is 2.4·d0; for d0 = 22 that gives 52.8.
    ''' </summary>
    Public Shared Function Check_p2(ByVal p2 As Double, ByVal t As Double, ByVal d0 As Double, ByVal greek As Boolean) As String

        Dim str As String = Nothing
        Dim maxp As Double = Math.Min(14 * t, 200)
        Dim minp As Double = 2.4 * d0
        If greek Then
            If p2 < minp Then
                str = "Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(minp, 1)
            End If
            If p2 > maxp Then
                str = "Ενδιάμεση κατακόρυφη απόσταση κάθετα στη φορά της δύναμης κοχλιών πολύ μεγάλη, μέγιστη = " & Math.Round(maxp, 1)
            End If
        Else
            If p2 < minp Then
                str = "Distance normal to force direction between bolts exceeds lower bound, minimum = " & Math.Round(minp, 1)
            End If
            If p2 > maxp Then
                str = "Distance normal to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxp, 1)
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' The throat thickness a must lie between 3 and 0.7·t. Example t = 4 gives an upper limit of
    ''' 2.8. With a = 2.5 only the minimum message is produced. With a = 2.9 the guard `Not a &gt;
    ''' 0.7 * t` suppresses the minimum message and only the maximum message is returned. The result
    ''' is Nothing when 3 ≤ a ≤ 0.7·t.
    ''' </summary>
    Public Shared Function Check_weld(ByVal a As Double, ByVal t As Double, ByVal greek As Boolean) As String

        Dim str As String = Nothing
        If greek Then
            If a < 3 And Not a > 0.7 * t Then
                str = "Πάχος συγκόλλησης πολύ μικρό, ελάχιστο = 3"
            End If
            If a > 0.7 * t Then
                str = "Πάχος συγκόλλησης πολύ μεγάλο, μέγιστο = " & Math.Round(0.7 * t, 1)
            End If
        Else
            If a < 3 And Not a > 0.7 * t Then
                str = "Weld thickness exceeds lower bound, minimum = 3"
            End If
            If a > 0.7 * t Then
                str = "Weld thickness exceeds upper bound, maximum = " & Math.Round(0.7 * t, 1)
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' Unlike the single-string Check_* functions, this collects every violation into an ArrayList,
    ''' which is empty when all spacings pass. Messages are added in this order: edge distance
    ''' parallel min then max, edge distance normal min then max, pitch parallel, pitch normal. Each
    ''' axis tests its smaller edge distance against the minimum and its larger one against the
    ''' maximum. The limits are the same as in Check_e1, Check_p1 and Check_p2.
    ''' </summary>
    Public Shared Function GetErrors_BoltsOnPlate(ByVal e1a As Double, ByVal e1b As Double, ByVal e2a As Double, ByVal e2b As Double, ByVal p1 As Double, ByVal p2 As Double, ByVal d As Double, ByVal d0 As Double, ByVal t As Double, ByVal greek As Boolean, ByVal checkp1 As Boolean, ByVal checkp2 As Boolean, ByVal IndecesCompatibleWithForceDirection As Boolean) As ArrayList

        Dim array As New ArrayList

        Dim maxe1 As Double = Math.Max(12 * t, 150)
        Dim maxe2 As Double = Math.Max(12 * t, 150)
        Dim maxp1 As Double = Math.Min(14 * t, 200)
        Dim maxp2 As Double = Math.Min(14 * t, 200)

        Dim mine1 As Double = 1.2 * d0
        Dim mine2 As Double = 1.2 * d0
        Dim minp1 As Double = 2.2 * d0
        Dim minp2 As Double = 2.4 * d0

        Dim mine1_real, mine2_real, maxe1_real, maxe2_real As Double

        If IndecesCompatibleWithForceDirection Then
            'the first termination-bolt line is considered parallel to force. e1 should, therefore, correspond to that termination-bolt line
            mine1_real = Math.Min(e1a, e1b)
            maxe1_real = Math.Max(e1a, e1b)

            mine2_real = Math.Min(e2a, e2b)
            maxe2_real = Math.Max(e2a, e2b)
        Else
            ' When the plate's index directions do not match the force, the e2 pair is treated as
            ' the force-parallel edge distances and the e1 pair as the normal ones.
            mine1_real = Math.Min(e2a, e2b)
            maxe1_real = Math.Max(e2a, e2b)

            mine2_real = Math.Min(e1a, e1b)
            maxe2_real = Math.Max(e1a, e1b)

            ' p1 and p2 are swapped, together with their check flags, so the pitch along the force
            ' still meets the 2.2·d0 limit and the pitch across it the 2.4·d0 limit. The
            ' parameters are ByVal, so the caller's values are unchanged.
            Dim p1_temp As Double = p1
            p1 = p2
            p2 = p1_temp

            Dim checkp1_temp As Boolean = checkp1
            checkp1 = checkp2
            checkp2 = checkp1_temp

        End If

        If greek Then
            If mine1_real < mine1 Then
                array.Add("Ακραία απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(mine1, 1))
            End If
            If maxe1_real > maxe1 Then
                array.Add("Ακραία απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxe1, 1))
            End If
            If mine2_real < mine2 Then
                array.Add("Ακραία απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(mine2, 1))
            End If
            If maxe2_real > maxe2 Then
                array.Add("Ακραία απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxe2, 1))
            End If

            ' The pitch checks run only when the caller sets the matching flag; the edge-distance
            ' checks always run.
            If checkp1 Then
                If p1 < minp1 Then
                    array.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(minp1, 1))
                End If
                If p1 > maxp1 Then
                    array.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxp1, 1))
                End If
            End If
            If checkp2 Then
                If p2 < minp2 Then
                    array.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή, ελάχιστη = " & Math.Round(minp2, 1))
                End If
                If p2 > maxp2 Then
                    array.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη, μέγιστη = " & Math.Round(maxp2, 1))
                End If
            End If

        Else
            If mine1_real < mine1 Then
                array.Add("Edge bolt distance parallel to force direction exceeds lower bound, minimum = " & Math.Round(mine1, 1))
            End If
            If maxe1_real > maxe1 Then
                array.Add("Edge bolt distance parallel to force direction exceeds upper bound, maximum = " & Math.Round(maxe1, 1))
            End If
            If mine2_real < mine2 Then
                array.Add("Edge bolt distance normal to force direction exceeds lower bound, minimum = " & Math.Round(mine2, 1))
            End If
            If maxe2_real > maxe2 Then
                array.Add("Edge bolt distance normal to force direction exceeds upper bound, maximum = " & Math.Round(maxe2, 1))
            End If

            If checkp1 Then
                If p1 < minp1 Then
                    array.Add("Distance parallel to force direction between bolts exceeds lower bound, minimum = " & Math.Round(minp1, 1))
                End If
                If p1 > maxp1 Then
                    array.Add("Distance parallel to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxp1, 1))
                End If
            End If
            If checkp2 Then
                If p2 < minp2 Then
                    array.Add("Distance normal to force direction between bolts exceeds lower bound, minimum = " & Math.Round(minp2, 1))
                End If
                If p2 > maxp2 Then
                    array.Add("Distance normal to force direction between bolts exceeds upper bound, maximum = " & Math.Round(maxp2, 1))
                End If
            End If
        End If

        Return array

    End Function
    ''' <summary>
    ''' Builds a coordinate for every bolt row, listing the below zone first, then the beside zone,
    ''' then the up zone, and returns the smallest (minimum = True) or largest absolute gap between
    ''' consecutive entries. Rows in each zone are evenly spaced. Example: RowsBelow = 2, height =
    ''' 600, beam.h = 300, h_over = 100, e2below = 40, e2tonosbelow = 50 gives last = 110. With tf =
    ''' 10 the two rows sit at 445 and 335, a gap of 110.
    ''' </summary>
    Public Shared Function GetBoltDistanceOnEndplate_p(ByVal RowsUp As Integer, ByVal RowsBeside As Integer, ByVal RowsBelow As Integer, ByVal height As Double, ByVal beam As Membervalues, ByVal endplate As EndplateBoltsvalues, ByVal minimum As Boolean) As Double

        Dim position As Integer
        ' A total of zero rows gives an empty array and a single row gives one entry. In both
        ' cases the loops below find no pair, so the result is the sentinel 1e10 (minimum) or 0
        ' (maximum).
        Dim distances(RowsUp + RowsBeside + RowsBelow - 1) As Double

        position = 0
        Dim index As Integer
        Dim last As Double
        ' With fewer than two rows in a zone, last keeps its previous value, but it is multiplied
        ' by index − 1 = 0 for the only row, so it has no effect.
        If RowsBelow >= 2 Then
            last = (height - beam.h - endplate.h_over - endplate.e2below - endplate.e2tonosbelow) / (RowsBelow - 1)
        End If
        For index = 1 To RowsBelow
            ' CSng rounds each coordinate to single precision before it is stored in the Double
            ' array.
            distances(position) = CSng(height - endplate.h_over - endplate.e2tonosbelow - (index - 1) * last - beam.tf / 2)
            position += 1
        Next
        If RowsBeside >= 2 Then
            last = (beam.h - 2 * beam.tf - endplate.e2beside - endplate.e2tonosbeside) / (RowsBeside - 1)
        End If
        For index = 1 To RowsBeside
            distances(position) = CSng(beam.h - beam.tf - endplate.e2tonosbeside - (index - 1) * last - beam.tf / 2)
            position += 1
        Next
        If RowsUp >= 2 Then
            last = (endplate.h_over - endplate.e2up - endplate.e2tonosup) / (RowsUp - 1)
        End If
        For index = 1 To RowsUp
            distances(position) = CSng(-endplate.e2tonosup - (index - 1) * last)
            position += 1
        Next

        If minimum Then
            ' The large starting value is what the method returns when fewer than two coordinates
            ' exist.
            Dim min As Double = 10000000000.0
            For index = 0 To distances.GetLength(0) - 1
                ' Stops at the last entry so that distances(index + 1) is never read past the end.
                If index = distances.GetLength(0) - 1 Then Exit For
                If Math.Abs(distances(index + 1) - distances(index)) < min Then min = Math.Abs(distances(index + 1) - distances(index))
            Next
            Return min
        Else
            Dim max As Double = 0
            For index = 0 To distances.GetLength(0) - 1
                If index = distances.GetLength(0) - 1 Then Exit For
                If Math.Abs(distances(index + 1) - distances(index)) > max Then max = Math.Abs(distances(index + 1) - distances(index))
            Next
            Return max
        End If

    End Function
    ''' <summary>
    ''' Same algorithm as the endplate overload, reading the same-named fields from
    ''' BaseplateBoltsvalues instead.
    ''' </summary>
    Public Shared Function GetBoltDistanceOnEndplate_p(ByVal RowsUp As Integer, ByVal RowsBeside As Integer, ByVal RowsBelow As Integer, ByVal height As Double, ByVal beam As Membervalues, ByVal baseplate As BaseplateBoltsvalues, ByVal minimum As Boolean) As Double

        Dim position As Integer
        Dim distances(RowsUp + RowsBeside + RowsBelow - 1) As Double

        position = 0
        Dim index As Integer
        Dim last As Double
        If RowsBelow >= 2 Then
            last = (height - beam.h - baseplate.h_over - baseplate.e2below - baseplate.e2tonosbelow) / (RowsBelow - 1)
        End If
        For index = 1 To RowsBelow
            distances(position) = CSng(height - baseplate.h_over - baseplate.e2tonosbelow - (index - 1) * last - beam.tf / 2)
            position += 1
        Next
        If RowsBeside >= 2 Then
            last = (beam.h - 2 * beam.tf - baseplate.e2beside - baseplate.e2tonosbeside) / (RowsBeside - 1)
        End If
        For index = 1 To RowsBeside
            distances(position) = CSng(beam.h - beam.tf - baseplate.e2tonosbeside - (index - 1) * last - beam.tf / 2)
            position += 1
        Next
        If RowsUp >= 2 Then
            last = (baseplate.h_over - baseplate.e2up - baseplate.e2tonosup) / (RowsUp - 1)
        End If
        For index = 1 To RowsUp
            distances(position) = CSng(-baseplate.e2tonosup - (index - 1) * last)
            position += 1
        Next

        If minimum Then
            Dim min As Double = 10000000000.0
            For index = 0 To distances.GetLength(0) - 1
                If index = distances.GetLength(0) - 1 Then Exit For
                If Math.Abs(distances(index + 1) - distances(index)) < min Then min = Math.Abs(distances(index + 1) - distances(index))
            Next
            Return min
        Else
            Dim max As Double = 0
            For index = 0 To distances.GetLength(0) - 1
                If index = distances.GetLength(0) - 1 Then Exit For
                If Math.Abs(distances(index + 1) - distances(index)) > max Then max = Math.Abs(distances(index + 1) - distances(index))
            Next
            Return max
        End If

    End Function

#End Region

#Region "Bolt Distances"

    ''' <summary>
    ''' Returns the position of each bolt row measured from the plate's top edge: up rows first,
    ''' then beside, then below. In each zone the first row is offset by that zone's e2 distance and
    ''' the rows are spread evenly to its far limit. Example: h_over = 100, e2up = 40, e2tonosup =
    ''' 35, RowsUp = 2 gives a pitch of (100 − 35 − 40) / 1 = 25 and positions 40 and 65.
    ''' </summary>
    Public Shared Function FindBoltsDistances_Endplate(ByVal endplate As EndplateBoltsvalues, ByVal beam As Membervalues) As Double()

        Dim exit_index As Integer
        Dim distances(endplate.RowsUp + endplate.RowsBeside + endplate.RowsBelow - 1) As Double
        Dim distance1, distance2 As Double

        With endplate

            distance1 = .e2up
            Dim pos As Integer = 0

            ' A zone is skipped when it has no rows or no columns. pos is then not advanced, so
            ' later zones fill the lower slots and the unused tail of the array stays 0.
            If .RowsUp * .ColumnsUp > 0 Then
                If .RowsUp = 1 Then
                    distance2 = 0
                Else
                    distance2 = (.h_over - .e2tonosup - .e2up) / (.RowsUp - 1)
                End If

                For exit_index = 1 To .RowsUp
                    distances(exit_index - 1) = distance1 + (exit_index - 1) * distance2
                Next

                ' After a completed For loop the control variable equals its end value + 1, so
                ' this advances pos by exactly the zone's row count.
                pos = pos + exit_index - 1

            End If

            ' Beside rows start below the top flange, h_over + tf + e2beside from the top, and are
            ' spread over the web depth between the flanges.
            distance1 = .h_over + beam.tf + .e2beside

            If .RowsBeside * .ColumnsBeside > 0 Then

                If .RowsBeside = 1 Then
                    distance2 = 0
                Else
                    distance2 = (beam.h - 2 * beam.tf - .e2beside - .e2tonosbeside) / (.RowsBeside - 1)
                End If

                For exit_index = 1 To .RowsBeside
                    distances(pos + exit_index - 1) = distance1 + (exit_index - 1) * distance2
                Next

                pos = pos + exit_index - 1

            End If

            ' Below rows start at h_over + beam.h + e2below and end e2tonosbelow short of the
            ' plate height.
            distance1 = .h_over + beam.h + .e2below

            If .RowsBelow * .ColumnsBelow > 0 Then

                If .RowsBelow = 1 Then
                    distance2 = 0
                Else
                    distance2 = (.height - .h_over - beam.h - .e2below - .e2tonosbelow) / (.RowsBelow - 1)
                End If

                For exit_index = 1 To .RowsBelow
                    distances(pos + exit_index - 1) = distance1 + (exit_index - 1) * distance2
                Next

                pos = pos + exit_index - 1

            End If

        End With

        Return distances

    End Function

#End Region

#Region "Bolt Shear and Tension Strength"

    ''' <summary>
    ''' Computes the shear resistance αv·fub·A/γM2. αv is 0.6 for qualities "4.6", "5.6" and "8.8"
    ''' and 0.5 otherwise, then multiplied by 0.85 for "4.8", "5.8", "6.8", "8.8" and "10.9". This
    ''' gives 0.51 for 8.8, 0.425 for 10.9 and 0.6 for 4.6. Example 8.8 with fub = 0.8, A = 245 and
    ''' γM2 = 1.25: 0.51 · 0.8 · 245 / 1.25 ≈ 79.97.
    ''' </summary>
    Public Shared Function BoltShearStrength(ByVal bolt As Boltvalues, ByVal gamaM2 As Double) As Double

        Dim alfb As Double
        Dim Area As Double

        ' Quality is matched as an exact string, so any other spelling falls into the 0.5 branch.
        If bolt.Quality = "4.6" Or bolt.Quality = "5.6" Or bolt.Quality = "8.8" Then
            alfb = 0.6
        Else
            alfb = 0.5
        End If

        If bolt.Quality = "4.8" Or bolt.Quality = "5.8" Or bolt.Quality = "6.8" Or bolt.Quality = "8.8" Or bolt.Quality = "10.9" Then
            alfb = 0.85 * alfb
        End If

        ' UseAs selects the effective area instead of the gross bolt area.
        If bolt.UseAs = True Then
            Area = bolt.BoltEffectiveArea
        Else
            Area = bolt.BoltArea
        End If

        Return alfb * bolt.fub * Area / gamaM2

    End Function

#End Region

#Region "Bearing Strength of Bolt Groups"

#Region "Plate"

    ''' <summary>
    ''' Sums the bearing resistance k1·αb·fu·d·t/γM2 over every bolt of a rectangular grid, using
    ''' the weaker connected ply. The sign of Ved decides which end row is governed by its end
    ''' distance. Example: d0 = 22 and e2 = 40 give an end-row αb of 40/66 ≈ 0.606, and e1 = 35
    ''' gives k1 = 2.8·35/22 − 1.7 ≈ 2.75, capped to 2.5.
    ''' </summary>
    Public Shared Function BearingStrengthBoltGroup(ByVal plate As PlateBoltsValues, ByVal bolt As Boltvalues, ByVal Ved As Double, ByVal gamaM2 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal fu1 As Double, ByVal fu2 As Double) As Double

        Dim alfb As Double
        Dim row, column As Integer
        Dim k1, alfb_capped As Double

        Dim Sum As Double = 0
        Dim fu, t As Double

        ' Takes the ply with the smaller t·fu product; on a tie the second ply is used.
        If t1 * fu1 < t2 * fu2 Then
            t = t1
            fu = fu1
        Else
            t = t2
            fu = fu2
        End If

        Dim row_index As Integer
        Dim endDistance As Double

        ' Positive Ved loads the last row towards e2tonos, so that row uses e2tonos. Otherwise the
        ' first row uses e2. All other rows are treated as inner rows.
        If Ved > 0 Then
            row_index = plate.Rows
            endDistance = plate.e2tonos
        Else
            row_index = 1
            endDistance = plate.e2
        End If

        For row = 1 To plate.Rows
            For column = 1 To plate.Columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    ' The inner-row pitch is the clear height divided evenly. With a single row,
                    ' row always equals row_index (1), so this division by Rows − 1 is not
                    ' reached.
                    Dim bet_bolts As Double = (plate.height - plate.e2 - plate.e2tonos) / (plate.Rows - 1)
                    alfb = bet_bolts / (3 * bolt.d0) - 0.25
                End If


                ' The first and last columns use their own edge distance (e1 and e1tonos) in
                ' 2.8·e/d0 − 1.7. Inner columns use 1.4·p/d0 − 1.7 with an evenly spaced pitch,
                ' and every k1 is capped at 2.5.
                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.Columns Then
                    k1 = Math.Min(2.8 * plate.e1tonos / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - plate.e1 - plate.e1tonos) / (plate.Columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                ' αb is limited by fub/fu and by 1 before it is multiplied in.
                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum = Sum + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next
        Next

        ' Oversize holes reduce the whole group resistance by 20 %.
        If bolt.OversizeHoles Then Sum = Sum * 0.8

        Return Sum

    End Function

#End Region

#Region "Endplate"

    ''' <summary>
    ''' Works like the plate overload but walks the up, beside and below zones separately, each with
    ''' its own row and column counts. Both edge columns use e1, and inner row pitches come from the
    ''' distances array (FindBoltsDistances_Endplate). The row counter restarts at 1 in every zone
    ''' and is also the index into distances. The row compared with row_index is likewise the
    ''' in-zone number.
    ''' </summary>
    Public Shared Function BearingStrengthBoltGroup(ByVal plate As EndplateBoltsvalues, ByVal bolt As Boltvalues, ByVal Ved As Double, ByVal gamaM2 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal fu1 As Double, ByVal fu2 As Double, ByVal distances As Double(), Optional ByVal bolt_row As Integer = 0) As Double

        Dim alfb As Double
        Dim row, column As Integer
        Dim rows, columns As Integer
        Dim k1, alfb_capped As Double

        Dim Sum As Double = 0
        Dim fu, t As Double

        ' Same rule as the plate overload: the ply with the smaller t·fu governs.
        If t1 * fu1 < t2 * fu2 Then
            t = t1
            fu = fu1
        Else
            t = t2
            fu = fu2
        End If

        Dim row_index As Integer
        Dim endDistance As Double

        ' row_index for positive Ved is the total row count across all three zones. endDistance is
        ' e2tonosbelow for that case and e2up otherwise.
        If Ved > 0 Then
            row_index = plate.RowsUp + plate.RowsBeside + plate.RowsBelow
            endDistance = plate.e2tonosbelow
        Else
            row_index = 1
            endDistance = plate.e2up
        End If

        rows = plate.RowsUp
        columns = plate.ColumnsUp
        For row = 1 To rows
            Dim Sum1 As Double = 0
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double

                    ' When the row counter equals the array length there is no following entry, so
                    ' the gap to the previous row is used instead.
                    If row = distances.GetLength(0) Then
                        bet_bolts = distances(row - 1) - distances(row - 2)
                    Else
                        bet_bolts = distances(row) - distances(row - 1)
                    End If

                    alfb = bet_bolts / (3 * bolt.d0) - 0.25

                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsUp Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    ' The inner-column pitch assumes equal edge distances e1 on both sides: (width
                    ' − 2·e1) / (columns − 1).
                    Dim kat_bolts As Double = (plate.width - 2 * plate.e1) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum1 = Sum1 + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next

            Sum = Sum + Sum1

            ' When bolt_row is given (> 0), the method returns as soon as the in-zone row counter
            ' matches it. The result is that single row's subtotal, returned before the later
            ' zones and the oversize-hole factor. With the default 0 the full sum is returned.
            If row = bolt_row Then Return Sum1

        Next

        rows = plate.RowsBeside
        columns = plate.ColumnsBeside
        For row = 1 To rows
            Dim Sum2 As Double = 0
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double

                    If row = distances.GetLength(0) Then
                        bet_bolts = distances(row - 1) - distances(row - 2)
                    Else
                        bet_bolts = distances(row) - distances(row - 1)
                    End If

                    alfb = bet_bolts / (3 * bolt.d0) - 0.25

                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsBeside Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - 2 * plate.e1) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum2 = Sum2 + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next

            Sum = Sum + Sum2

            If row = bolt_row Then Return Sum2

        Next

        rows = plate.RowsBelow
        columns = plate.ColumnsBelow
        For row = 1 To rows
            Dim Sum3 As Double = 0
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double

                    If row = distances.GetLength(0) Then
                        bet_bolts = distances(row - 1) - distances(row - 2)
                    Else
                        bet_bolts = distances(row) - distances(row - 1)
                    End If

                    alfb = bet_bolts / (3 * bolt.d0) - 0.25

                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsBelow Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - 2 * plate.e1) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum3 = Sum3 + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next

            Sum = Sum + Sum3

            If row = bolt_row Then Return Sum3

        Next

        If bolt.OversizeHoles Then Sum = Sum * 0.8

        Return Sum

    End Function

#End Region

#Region "Baseplate"

    ''' <summary>
    ''' Same zone-by-zone summation as the endplate overload, without the single-row option. The
    ''' first column uses e1tonos and the last uses e1, and the inner-column pitch is (width − e1 −
    ''' e1tonos) / (columns − 1). Row pitches are read as distances(row) − distances(row − 1), again
    ''' with the in-zone row counter.
    ''' </summary>
    Public Shared Function BearingStrengthBoltGroup(ByVal plate As BaseplateBoltsvalues, ByVal bolt As Boltvalues, ByVal Ved As Double, ByVal gamaM2 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal fu1 As Double, ByVal fu2 As Double, ByVal distances As Double()) As Double

        Dim alfb As Double
        Dim row, column As Integer
        Dim rows, columns As Integer
        Dim k1, alfb_capped As Double

        Dim Sum As Double = 0
        Dim fu, t As Double

        If t1 * fu1 < t2 * fu2 Then
            t = t1
            fu = fu1
        Else
            t = t2
            fu = fu2
        End If

        Dim row_index As Integer
        Dim endDistance As Double

        If Ved > 0 Then
            row_index = plate.RowsUp + plate.RowsBeside + plate.RowsBelow
            endDistance = plate.e2tonosbelow
        Else
            row_index = 1
            endDistance = plate.e2up
        End If

        rows = plate.RowsUp
        columns = plate.ColumnsUp
        For row = 1 To rows
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double = distances(row) - distances(row - 1)
                    alfb = bet_bolts / (3 * bolt.d0) - 0.25
                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1tonos / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsUp Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - plate.e1 - plate.e1tonos) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum = Sum + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next
        Next

        rows = plate.RowsBeside
        columns = plate.ColumnsBeside
        For row = 1 To rows
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double = distances(row) - distances(row - 1)
                    alfb = bet_bolts / (3 * bolt.d0) - 0.25
                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1tonos / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsBeside Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - plate.e1 - plate.e1tonos) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum = Sum + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next
        Next

        rows = plate.RowsBelow
        columns = plate.ColumnsBelow
        For row = 1 To rows
            For column = 1 To columns

                If row = row_index Then
                    alfb = endDistance / (3 * bolt.d0)
                Else
                    Dim bet_bolts As Double = distances(row) - distances(row - 1)
                    alfb = bet_bolts / (3 * bolt.d0) - 0.25
                End If

                If column = 1 Then
                    k1 = Math.Min(2.8 * plate.e1tonos / bolt.d0 - 1.7, 2.5)
                ElseIf column = plate.ColumnsBelow Then
                    k1 = Math.Min(2.8 * plate.e1 / bolt.d0 - 1.7, 2.5)
                Else
                    Dim kat_bolts As Double = (plate.width - plate.e1 - plate.e1tonos) / (columns - 1)
                    k1 = Math.Min(1.4 * kat_bolts / bolt.d0 - 1.7, 2.5)
                End If

                alfb_capped = Math.Min(Math.Min(alfb, bolt.fub / fu), 1)

                Sum = Sum + k1 * alfb_capped * fu * bolt.d * t / gamaM2

            Next
        Next

        ' The oversize-hole reduction applies to the total of all three zones.
        If bolt.OversizeHoles Then Sum = Sum * 0.8

        Return Sum

    End Function

#End Region

#End Region

#Region "Divulsion Strength"

    ''' <summary>
    ''' Block tearing resistance: the tension area at fu/γM2 plus the shear area at fy/(√3·γM0).
    ''' Eccentric loading halves the tension term. Example: fu = 0.36, Ant = 500, γM2 = 1.25, fy =
    ''' 0.235, Anv = 1000, γM0 = 1 gives 144 + 135.7 = 279.7 centrally, or 72 + 135.7 = 207.7
    ''' otherwise.
    ''' </summary>
    Public Shared Function DivulsionStrength(ByVal central_loading As Boolean, ByVal TensionArea As Double, ByVal ShearArea As Double, ByVal fy As Double, ByVal fu As Double, ByVal gamaM0 As Double, ByVal gamaM2 As Double) As Double
        If central_loading Then
            Return fu * TensionArea / gamaM2 + 1 / Math.Sqrt(3) * fy * ShearArea / gamaM0
        Else
            Return 0.5 * fu * TensionArea / gamaM2 + 1 / Math.Sqrt(3) * fy * ShearArea / gamaM0
        End If
    End Function

#End Region

#Region "Get Anet"

    ''' <summary>
    ''' Fills four candidate net areas and returns the smallest. Slot 0 is always the straight
    ''' section t·b − n·hole·t, with rows = n holes across. The other slots are zig-zag paths: 2·e2
    ''' edges plus diagonal segments √(p1² + p2²) and straight p2 segments, each multiplied by t,
    ''' minus the same holes. Example: rows = 2, columns = 2, t = 10, b = 200, hole = 22, e2 = 40,
    ''' p1 = 60, p2 = 80 gives 1560 straight and 800 + 1000 − 440 = 1360 staggered, so the result is
    ''' 1360.
    ''' </summary>
    Public Shared Function GetAnet(ByVal rows As Integer, ByVal columns As Integer, ByVal p1 As Double, ByVal p2 As Double, ByVal e1 As Double, ByVal e2 As Double, ByVal b As Double, ByVal t As Double, ByVal hole As Double) As Double

        Dim Anet_minimaza_pyrina(3) As Double

        ' The branch order matters: rows = 4 with columns ≥ 4 is tested before the columns = 2 and
        ' 3 cases, and for rows = 2 the columns ≥ 4 and ≥ 2 branches give the same values. A
        ' combination matched by no branch (e.g. rows = 0, rows = 4 with columns = 1, or rows > 4)
        ' leaves all four slots at 0, and the method returns 0.
        If rows = 4 AndAlso columns >= 4 Then

            Anet_minimaza_pyrina(0) = t * b - 4 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + 2 * Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + p2 * t - 4 * hole * t)
            Anet_minimaza_pyrina(2) = CSng(2 * e2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + 2 * p2 * t - 4 * hole * t)
            Anet_minimaza_pyrina(3) = CSng(2 * e2 * t + 3 * Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 4 * hole * t)

        ElseIf rows = 2 AndAlso columns >= 4 Then

            Anet_minimaza_pyrina(0) = t * b - 2 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 2 * hole * t)
            ' Cases with fewer distinct paths copy an existing candidate into the spare slots so
            ' that they cannot lower the minimum.
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(1)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(1)

        ElseIf rows = 2 AndAlso columns >= 2 Then

            Anet_minimaza_pyrina(0) = t * b - 2 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 2 * hole * t)
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(1)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(1)

        ElseIf rows = 2 AndAlso columns = 1 Then

            Anet_minimaza_pyrina(0) = t * b - 2 * hole * t
            Anet_minimaza_pyrina(1) = Anet_minimaza_pyrina(0)
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(1)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(1)

        ElseIf rows = 4 AndAlso columns = 2 Then

            Anet_minimaza_pyrina(0) = t * b - 4 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + 2 * Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + p2 * t - 4 * hole * t)
            Anet_minimaza_pyrina(2) = CSng(2 * e2 * t + 2 * p2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 4 * hole * t)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(2)

        ElseIf rows = 4 AndAlso columns = 3 Then

            Anet_minimaza_pyrina(0) = t * b - 4 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + 2 * Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + p2 * t - 4 * hole * t)
            Anet_minimaza_pyrina(2) = CSng(2 * e2 * t + 2 * p2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 4 * hole * t)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(2)

        ElseIf rows = 3 AndAlso columns >= 3 Then

            Anet_minimaza_pyrina(0) = t * b - 3 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + p2 * t - 3 * hole * t)
            Anet_minimaza_pyrina(2) = CSng(2 * e2 * t + 2 * Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t - 3 * hole * t)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(2)

        ElseIf rows = 3 AndAlso columns = 2 Then

            Anet_minimaza_pyrina(0) = t * b - 3 * hole * t
            Anet_minimaza_pyrina(1) = CSng(2 * e2 * t + Math.Sqrt(p1 ^ 2 + p2 ^ 2) * t + p2 * t - 3 * hole * t)
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(1)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(1)

        ElseIf rows = 3 AndAlso columns = 1 Then

            Anet_minimaza_pyrina(0) = t * b - 3 * hole * t
            Anet_minimaza_pyrina(1) = Anet_minimaza_pyrina(0)
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(0)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(0)

        ElseIf rows = 1 Then

            Anet_minimaza_pyrina(0) = t * b - hole * t
            Anet_minimaza_pyrina(1) = Anet_minimaza_pyrina(0)
            Anet_minimaza_pyrina(2) = Anet_minimaza_pyrina(0)
            Anet_minimaza_pyrina(3) = Anet_minimaza_pyrina(0)

        End If

        ' Linear scan for the smallest of the four candidates.
        Dim min As Double = Anet_minimaza_pyrina(0)
        Dim pos As Integer
        For pos = 1 To 3
            If Anet_minimaza_pyrina(pos) < min Then min = Anet_minimaza_pyrina(pos)
        Next

        Return min

    End Function

#End Region

#Region "Get Plas tic Neutral Axis"

    ''' <summary>
    ''' Finds the depth of the tensile zone of a doubly symmetric I-section under M and N, with N
    ''' positive in tension, and returns it measured from the tensioned face. The ByRef outputs
    ''' report the tensile area and which face or state applies. The extreme-fibre stresses use the
    ''' plastic modulus. When they share a sign the whole section is in one state and 0 is returned.
    ''' </summary>
    Public Shared Function GetPlasticNeutralAxis(ByVal section As Membervalues, ByVal M As Double, ByVal N As Double, ByVal gamaM0 As Double, Optional ByRef TensionArea As Double = 0, Optional ByRef TensionUnder As Boolean = False, Optional ByRef WholeSectionUnderTension As Boolean = False, Optional ByRef WholeSectionUnderCommpression As Boolean = False) As Double

        Dim sigma1 As Double = M / section.Wply + N / section.Area
        Dim sigma2 As Double = -M / section.Wply + N / section.Area
        TensionUnder = (sigma1 > 0)

        ' If both stresses are exactly zero, neither inner branch runs: the flags and TensionArea
        ' keep the caller's values and 0 is returned.
        If sigma1 * sigma2 >= 0 Then
            If sigma1 > 0 Or sigma2 > 0 Then
                WholeSectionUnderTension = True
                WholeSectionUnderCommpression = False
                TensionArea = section.Area
            ElseIf sigma1 < 0 Or sigma2 < 0 Then
                WholeSectionUnderTension = False
                WholeSectionUnderCommpression = True
                TensionArea = 0
            End If
            Return 0
        End If

        ' For negative M the sign of N is reversed before the depth is computed.
        If M < 0 Then N = -N

        '######### 1st case, plastic neutral axis in the flange #################
        Dim anPlas As Double = (N + section.Area * section.fy / gamaM0) / (2 * section.b * section.fy / gamaM0)

        ' From tension = compression + N with the axis in the flange: fy·b·a − fy·(A − b·a) = N,
        ' so a = (N + A·fy)/(2·b·fy). Example: b = 200, A = 10000, fy/γM0 = 0.235 and N = 100 give
        ' a ≈ 26.1. That exceeds tf = 15, so the web case is tried.
        If anPlas <= section.tf Then
            TensionArea = anPlas * section.b
            Return anPlas

        Else
            '######### 2nd case, plastic neutral axis in the web ####################
            anPlas = N / (2 * section.fy / gamaM0 * section.tw) + section.h / 2

            ' Web case: a = N/(2·fy·tw) + h/2. Continuing the example with tw = 10 and h = 400
            ' gives a ≈ 221.3 and a tensile area of 3000 + 206.3·10 ≈ 5063.
            If anPlas > section.tf And anPlas <= (section.h - section.tf) Then
                TensionArea = section.b * section.tf + (anPlas - section.tf) * section.tw
                Return anPlas

            Else
                '######### 3nd case, plastic neutral axis in the other flange ##########
                anPlas = (N * gamaM0 / section.fy - section.Area + 2 * section.h * section.b) / (2 * section.b)
                TensionArea = section.Area - (section.h - anPlas) * section.b
                Return anPlas

            End If
        End If

    End Function

#End Region

#Region "Calculate a Coefficient for Welds"

    ''' <summary>
    ''' Evaluates nine threshold curves in lamda2 of the form α + b·λ2 / (1 + (c·λ2)^d)^(1/d), each
    ''' paired with a tabulated output value. It then maps lamda1 onto those output values. Below
    ''' the first threshold it returns 8, above the ninth 89/20, on an exact threshold that
    ''' threshold's value, and between two adjacent thresholds it interpolates linearly.
    ''' </summary>
    Public Shared Function Calculate_aCoefficient(ByVal lamda1 As Double, ByVal lamda2 As Double) As Double


        Dim a As Double
        Dim y2 As Double

        Dim alfa() As Double = {0.9625419, 0.9636739, 0.9726341, 0.9496498, 0.9785034, 0.9637229, 0.9946669, 1.2055126, 1.2265766}
        Dim b() As Double = {-3.6454601, -2.6572564, -1.9932994, -1.480309, -1.1933579, -0.7743167, -0.7516043, -3.8888717, -3.2360189}
        Dim c() As Double = {5.0308278, 3.9919931, 3.2341635, 2.6267325, 2.3203117, 1.9115241, 1.9434759, 7.1149599, 6.2854489}
        Dim d() As Double = {3.0586037, 2.9602062, 2.7782066, 3.1078904, 2.9238812, 2.9607118, 1.9056765, 0.9088292, 1.0927973}
        Dim lamhdaT() As Double = {8, 7, 2 * Math.PI, 6, 11 / 2, 5, 19 / 4, 9 / 2, 89 / 20}

        ' Column 0 holds the tabulated output value and column 1 the threshold computed for the
        ' given lamda2.
        Dim b_lamda(8, 1) As Double

        Dim pos As Integer
        For pos = 1 To 9
            b_lamda(pos - 1, 0) = lamhdaT(pos - 1)
            b_lamda(pos - 1, 1) = alfa(pos - 1) + b(pos - 1) * lamda2 / (1 + (c(pos - 1) * lamda2) ^ d(pos - 1)) ^ (1 / d(pos - 1))
        Next

        For pos = 1 To 9

            y2 = b_lamda(pos - 1, 1)

            ' a holds the next threshold. At pos = 9 it keeps the previous value, but the
            ' interpolation below is guarded by pos < 9.
            If pos < 9 Then a = b_lamda(pos, 1)

            If lamda1 > b_lamda(8, 1) Then
                Return b_lamda(8, 0)
            End If

            If lamda1 < b_lamda(0, 1) Then
                Return b_lamda(0, 0)
            End If

            If lamda1 = b_lamda(pos - 1, 1) Then
                Return b_lamda(pos - 1, 0)
            End If

            If pos >= 1 And pos < 9 Then
                ' Interpolation needs lamda1 to fall strictly inside an ascending pair of
                ' thresholds. If no return is reached the loop ends, and the function yields the
                ' Double default of 0.
                If lamda1 > y2 And lamda1 < a Then
                    Return (b_lamda(pos - 1, 0) + (lamda1 - y2) * (b_lamda(pos, 0) - b_lamda(pos - 1, 0)) / (a - y2))
                End If
            End If

        Next

    End Function

#End Region

#Region "CheckFillet"

    ''' <summary>
    ''' Fills two strength/utilisation pairs for a fillet weld. The first compares the equivalent
    ''' stress √(σ² + 3(τ1² + τ2²)) with fu/(β·γM2); the second compares |σ| with 0.9·fu/γM2.
    ''' Example: fu = 0.36, γM2 = 1.25, β = 0.8, σ = 0.1, τ1 = 0.1, τ2 = 0 gives strength1 = 0.36
    ''' and capacity1 ≈ 0.556, and strength2 ≈ 0.2592 and capacity2 ≈ 0.386.
    ''' </summary>
    Public Shared Sub CheckFillet(ByVal fy As Double, ByVal fu As Double, ByVal sigma1 As Double, ByVal taf1 As Double, ByVal taf2 As Double, ByVal gamaM2 As Double, ByRef strength1 As Double, ByRef capacity1 As Double, ByRef strength2 As Double, ByRef capacity2 As Double)

        Dim bcf As Double

        ' β is chosen by comparing fy with a 1e-4 tolerance: 0.8 for 0.235, 0.85 for 0.275 and 0.9
        ' for anything else, so fy must be passed in the same units as these values.
        If Math.Abs(fy - 0.235) < 0.0001 Then
            bcf = 0.8
        ElseIf Math.Abs(fy - 0.275) < 0.0001 Then
            bcf = 0.85
        Else
            bcf = 0.9
        End If

        Dim sigmaIsoDyn As Double = Math.Sqrt(sigma1 ^ 2 + 3 * (taf1 ^ 2 + taf2 ^ 2))

        ' check wedge type stress, indicated by Beta factor
        strength1 = fu / (bcf * gamaM2)
        capacity1 = Math.Abs(sigmaIsoDyn / strength1)

        ' check member stress
        strength2 = 0.9 * fu / gamaM2
        capacity2 = Math.Abs(sigma1 / strength2)

    End Sub

#End Region

#Region "Is Point In Line"

    ''' <summary>
    ''' Tests whether point p lies on the line through points 1 and 2. Each component of the cross
    ''' product (p − 1) × (2 − 1) must be below an absolute 0.01. When InLine is True, p must also
    ''' lie strictly between the endpoints on at least one axis. When InLine is False, any point on
    ''' the infinite line passes.
    ''' </summary>
    Public Shared Function PointInLine(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByVal xp As Double, ByVal yp As Double, ByVal zp As Double, ByVal InLine As Boolean) As Boolean

        Dim passesBetween As Boolean
        Dim xl As Double
        Dim xm As Double
        Dim yl As Double
        Dim ym As Double
        Dim zl As Double
        Dim zm As Double

        ' The tolerance is absolute, so it tightens relative to the geometry as the segment or the
        ' offset of p grows.
        Dim InLineInX As Boolean = Math.Abs((yp - y1) * (z2 - z1) - (y2 - y1) * (zp - z1)) < 0.01
        Dim InLineInY As Boolean = Math.Abs((xp - x1) * (z2 - z1) - (x2 - x1) * (zp - z1)) < 0.01
        Dim InLineInZ As Boolean = Math.Abs((xp - x1) * (y2 - y1) - (x2 - x1) * (yp - y1)) < 0.01

        ' Rounding to three decimals happens after the collinearity test, so it only affects the
        ' between-endpoints comparison.
        xp = Math.Round(xp, 3)
        yp = Math.Round(yp, 3)
        zp = Math.Round(zp, 3)

        x1 = Math.Round(x1, 3)
        y1 = Math.Round(y1, 3)
        z1 = Math.Round(z1, 3)
        x2 = Math.Round(x2, 3)
        y2 = Math.Round(y2, 3)
        z2 = Math.Round(z2, 3)

        xl = Math.Min(x1, x2)
        yl = Math.Min(y1, y2)
        zl = Math.Min(z1, z2)

        xm = Math.Max(x1, x2)
        ym = Math.Max(y1, y2)
        zm = Math.Max(z1, z2)

        passesBetween = False

        If InLine Then
            ' The comparisons are strict, so a point exactly at an endpoint fails unless another
            ' axis places it strictly inside.
            If (xp > xl And xp < xm) Or (yp > yl And yp < ym) Or (zp > zl And zp < zm) Then
                passesBetween = True
            End If
        End If

        If InLine = False Then passesBetween = True

        Return InLineInX And InLineInY And InLineInZ And passesBetween

    End Function

#End Region

#Region "GetAngleBetweenVectors"

    ''' <summary>
    ''' Returns the angle between two vectors in degrees, in the range 0 to 180, from the arccosine
    ''' of the normalised dot product. Example: (1,0,0) and (0,1,0) give 90.
    ''' </summary>
    Public Shared Function GetAngleBetweenVectors(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double) As Double

        Dim cos_phi As Double
        Dim length1 As Double = Math.Sqrt(x1 ^ 2 + y1 ^ 2 + z1 ^ 2)
        Dim length2 As Double = Math.Sqrt(x2 ^ 2 + y2 ^ 2 + z2 ^ 2)
        Dim numerator As Double = x1 * x2 + y1 * y2 + z1 * z2

        ' A zero-length vector gives 0/0 = NaN here. Math.Acos also returns NaN if rounding pushes
        ' cos_phi just outside [−1, 1].
        cos_phi = numerator / (length1 * length2)
        Dim phi As Double = Math.Acos(cos_phi)

        Return phi / Math.PI * 180

    End Function

#End Region

#Region "dist_point_line2"

    ''' <summary>
    ''' Distance from (xp, yp) to the line y = lamda·x + c, rewritten as lamda·x − y + c = 0.
    ''' Example: lamda = 1, c = 0 and the point (0, 2) give |−2| / √2 ≈ 1.414. Vertical lines cannot
    ''' be expressed in this form.
    ''' </summary>
    Public Shared Function DistPointLine(ByVal lamda As Double, ByVal c As Double, ByVal xp As Double, ByVal yp As Double) As Double

        Dim a As Double = lamda
        Dim b As Double = -1

        Return Math.Abs(a * xp + b * yp + c) / Math.Sqrt(a ^ 2 + b ^ 2)

    End Function

#End Region

#End Region

End Class
