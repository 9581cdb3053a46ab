' Validates the input of a beam-to-column end-plate connection stored in Connection.Data and
' collects a readable message for every rule it breaks into InputErrors1.Lines, in Greek or
' English as LanguageIsGreek selects. The checks run in a fixed order: incomplete bolt groups are
' zeroed, then the column web stiffener weld, the optional column web plates and the backing
' plates are checked, then the right beam, and the left beam when Left_Connection is set.
' Check_weld, Check_e1 and Check_e2 return Nothing when a value passes and otherwise a message, to
' which a bracketed side label is appended. While a side is checked, its beam flange thickness in
' Connection.Data is divided by the cosine of the beam angle, and it is multiplied back
' afterwards. The method ends by showing or hiding the error panel according to whether any
' message was collected.
Imports System.Drawing.Drawing2D
Imports EvlaVo
Imports UILibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Συναρτήσεις "

    ''' <summary>
    ''' Rebuilds the error list from the current Connection.Data. The method writes to that data as
    ''' well as reading it: a bolt group with zero rows or zero columns is left fully zeroed after
    ''' it returns, and the beam flange thicknesses are scaled and unscaled in place.
    ''' GetBoltDistanceOnEndplate_p and Check_weld read those scaled values while scaling is in
    ''' effect.
    ''' </summary>
    Private Sub GetInputErrors()
        'έλεγχος δεδομένων...
        Dim e2tonosDist, hBeamInclined, tfBeamInclined, e2Dist, MaxDist, pMax, MaxDistp1, pMin, MinDistp1, MirosKoxliou_e2, MirosKoxliou_e2tonos As Double
        Dim errorSuffix1 As String
        Dim errorSuffix2 As String
        Dim errorSuffix3 As String
        Dim errorSuffix4 As String
        Dim errorSuffix5 As String
        Dim errorSuffix6 As String
        Dim MinWidth, MinHeight, MaxWidth As Double
        ' The backing-plate checks below treat this array as ascending distances from the top of
        ' the end plate. Index 0 gives the top edge distance and the last index gives the bottom
        ' edge distance.
        Dim rowDistances() As Double

        ' Dtemp is reused: first as the fillet size of the column, then as the lower edge of the
        ' upper right backing plate.
        Dim Dtemp, DMaxUp, DMaxDown As Double
        Dim delta_over, delta_over_bp As Double
        ' flag_bp and flag_bp2 record whether the downward search for a lower backing plate found
        ' a row, so that DMaxDown or delta_below is checked only when it was set during this call.
        Dim flag_bp As Boolean
        Dim delta_below, delta_below_bp As Double
        Dim flag_bp2 As Boolean

        With Connection.Data

            'έλεγχος ότι αν οι γραμμές ή οι στήλες είναι μηδέν, μηδενίζεται και το άλλο
            If .EndPlateRight.RowsUp = 0 Or .EndPlateRight.ColumnsUp = 0 Then
                .EndPlateRight.RowsUp = 0 : .EndPlateRight.ColumnsUp = 0
            End If
            If .EndPlateRight.RowsBeside = 0 Or .EndPlateRight.ColumnsBeside = 0 Then
                .EndPlateRight.RowsBeside = 0 : .EndPlateRight.ColumnsBeside = 0
            End If
            If .EndPlateRight.RowsBelow = 0 Or .EndPlateRight.ColumnsBelow = 0 Then
                .EndPlateRight.RowsBelow = 0 : .EndPlateRight.ColumnsBelow = 0
            End If
            If .EndPlateLeft.RowsUp = 0 Or .EndPlateLeft.ColumnsUp = 0 Then
                .EndPlateLeft.RowsUp = 0 : .EndPlateLeft.ColumnsUp = 0
            End If
            If .EndPlateLeft.RowsBeside = 0 Or .EndPlateLeft.ColumnsBeside = 0 Then
                .EndPlateLeft.RowsBeside = 0 : .EndPlateLeft.ColumnsBeside = 0
            End If
            If .EndPlateLeft.RowsBelow = 0 Or .EndPlateLeft.ColumnsBelow = 0 Then
                .EndPlateLeft.RowsBelow = 0 : .EndPlateLeft.ColumnsBelow = 0
            End If

            ' A new list is created on each call, so the panel shows only the messages from this
            ' run.
            InputErrors1.Lines = New ArrayList
            InputErrors1.Lines.Clear()

            'ανάμεσα στο έλασμα του κορμού του υποστυλώματος και στον κορμό
            If LanguageIsGreek Then
                errorSuffix1 = "[μεταξύ κορμού υποστυλώματος και ενισχ. ελάσματος]"
            Else
                errorSuffix1 = "[column web-stiffener weld]"
            End If
            ' The weld size is limited by the thinner of the two parts it joins. The side label in
            ' errorSuffix1 is appended to the text that Check_weld returns.
            Dim errortext As String = Check_weld(.ast_web_col, Math.Min(.tst, .Column.tw), LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix1)
            End If

            ' The column web plate checks run only when the plates are in use. Their messages
            ' carry no side label because the plates belong to the column.
            If .UseOfColumnWebPlates Then

                'ανάμεσα στις ενισχύσεις του κορμού του υποστυλώματος
                errortext = Check_weld(.aColumnWebPlates, Math.Min(.ts, .Column.tw), LanguageIsGreek)
                If LanguageIsGreek Then
                    errorSuffix1 = "[μεταξύ ενισχ. ελάσματος και κορμού υποστυλώματος]"
                Else
                    errorSuffix1 = "[column web-web stiffener weld]"
                End If
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix1)
                End If

                'πλάτος πλάκας
                If .Column.Welded Then
                    Dtemp = Math.Sqrt(2) * .Column.r_weld
                Else
                    Dtemp = .Column.r
                End If
                ' This is the clear web depth between the flanges, less the root and the plate
                ' thickness on both sides. For example, h = 300, tf = 15, r = 27 and ts = 10 give
                ' 300 − 30 − 2·(27 + 10) = 196 mm.
                MinWidth = Math.Round(.Column.h - 2 * .Column.tf - 2 * (Dtemp + .ts), 0)
                If .bs < MinWidth Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πλάτος ελάσματος κορμού υποστυλώματος πολύ μικρό, ελάχιστο = " & MinWidth & " mm")
                    Else
                        InputErrors1.Lines.Add("Column web plate width exceeds lower bound, minimum allowed = " & MinWidth & " mm")
                    End If
                End If

                ' The plate must be at least as thick as the column web. The message shows tw
                ' rounded to whole millimetres, but the comparison uses the unrounded value.
                If .ts < .Column.tw Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πάχος ελάσματος κορμού υποστυλώματος πολύ μικρό, ελάχιστο = " & Math.Round(.Column.tw, 0) & " mm")
                    Else
                        InputErrors1.Lines.Add("Column web plate thickness exceeds lower bound, minimum allowed = " & Math.Round(.Column.tw, 0) & " mm")
                    End If
                End If

                ' This is 40·ε·ts with ε = √(235/fy), the same factor the d/tw check writes as ε.
                ' For fy = 355 and ts = 10, it gives 40 · 0.8136 · 10 = 325.4, which rounds to 325
                ' mm. For fy = 235 it gives 400 mm.
                MaxWidth = Math.Round(40 * Math.Sqrt(235 / .Column.fy) * .ts, 0)
                If .bs > MaxWidth Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πλάτος ελάσματος κορμού υποστυλώματος πολύ μεγάλο, μέγιστο = " & MaxWidth & " mm")
                    Else
                        InputErrors1.Lines.Add("Column web plate width exceeds upper bound, maximum allowed = " & MaxWidth & " mm")
                    End If
                End If
                'ύψος
                If .Left_Connection Then
                    MinHeight = Math.Round((Math.Max(.EndPlateRight.height, .EndPlateLeft.height) + .dist_webplate_over_endplate), 0)
                Else
                    MinHeight = Math.Round((.EndPlateRight.height + .dist_webplate_over_endplate), 0)
                End If
                If .ls < MinHeight Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ύψος ελάσματος κορμού υποστυλώματος πολύ μικρό ή δεν καλύπτεται όλο το ύψος της μετωπικής πλάκας, ελάχιστο = " & MinHeight & " mm")
                    Else
                        InputErrors1.Lines.Add("Column web plate height exceeds lower bound or does not cover the whole height of the endplate, minimum allowed = " & MinHeight & " mm")
                    End If
                End If
            End If

            'πλάτος ενισχυτικού πέλματος
            If .BackingPlateDown_right Or .BackingPlateDown_left Or .BackingPlateUp_left Or .BackingPlateUp_right Then

                'πλάτος 
                If .Column.Welded Then
                    ' The formula is half of the flange width left over after removing the web and
                    ' the weld allowance on each side. Here the weld allowance is 1.6·√2·r_weld
                    ' instead of the rolled root radius.
                    MinWidth = ((.Column.b - .Column.tw - 1.6 * Math.Sqrt(2) * .Column.r_weld) / 2)
                Else
                    ' For example, b = 300, tw = 11 and r = 27 give (300 − 11 − 54)/2 = 117.5 mm.
                    ' Only the message rounds this value. The comparison does not.
                    MinWidth = ((.Column.b - .Column.tw - 2 * .Column.r) / 2)
                End If
                If .bbp < MinWidth Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πλάτος ενισχυτικών ελασμάτων πέλματος υποστυλώματος πολύ μικρό, ελάχιστο = " & Math.Round(MinWidth, 0) & " mm")
                    Else
                        InputErrors1.Lines.Add("Backing plates width exceeds lower bound, minimum allowed = " & Math.Round(MinWidth, 0) & " mm")
                    End If
                End If

                'απόσταση τελευταίας σειράς κοχλιών από άκρο μετωπική
                'δεξί

                rowDistances = FindBoltsDistances_Endplate(.EndPlateRight, .BeamRight)

                If .BackingPlateUp_right Then
                    ' ebp is added to rowDistances(0), so the top edge distance of the upper backing plate
                    ' counts the part of the plate that extends beyond the end plate top.
                    If .ebp + rowDistances(0) < 2 * .BoltsRight.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Άνω ακραία απόσταση τελευταίας σειράς κοχλιών στο άνω δεξιά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Over edge bolt row distance on uppper right backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        End If
                    End If

                    ' hbp − ebp puts the lower edge of the upper backing plate into the same
                    ' top-of-end-plate frame as rowDistances.
                    Dtemp = Connection.Data.hbp - .ebp

                    ' The first row lying below the backing plate marks the row before it as the
                    ' lowest row on the plate. For example, hbp = 200 and ebp = 20 give 180. With
                    ' rows at 50, 120 and 210, DMaxUp = 180 − 120 = 60, which is checked against
                    ' 2d. With no row below the plate the last row is the lowest; with the first row
                    ' already below it no row is on the plate.
                    DMaxUp = Dtemp - rowDistances(rowDistances.GetLength(0) - 1)
                    For i1 As Integer = 0 To rowDistances.GetLength(0) - 1
                        If rowDistances(i1) > Dtemp Then
                            If i1 > 0 Then DMaxUp = Dtemp - rowDistances(i1 - 1) Else DMaxUp = Double.MaxValue
                            Exit For
                        End If
                    Next

                    ' Double.MaxValue, set when the first row already lies below the plate, can
                    ' never be under 2d, so no message follows in that case.
                    If DMaxUp < 2 * .BoltsRight.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Κάτω ακραία απόσταση τελευταίας σειράς κοχλιών στο άνω δεξιά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Below edge bolt row distance on upper right backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        End If
                    End If

                End If

                ' The lower backing plate is checked from the end plate bottom, which mirrors the
                ' upper plate check.
                If .BackingPlateDown_right Then
                    'κάτω δεξί
                    If .ebp + (.EndPlateRight.height - rowDistances(rowDistances.GetLength(0) - 1)) < 2 * .BoltsRight.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Κάτω ακραία απόσταση τελευταίας σειράς κοχλιών στο κάτω δεξιά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Below edge bolt row distance on lower right backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        End If
                    End If

                    ' This is the upper edge of the lower backing plate, measured up from the end
                    ' plate bottom.
                    delta_below = Connection.Data.hbp - .ebp

                    flag_bp = False
                    ' The loop walks from the bottom row upward, but it never takes the bottom row
                    ' itself as the hit. The first row whose distance from the bottom reaches
                    ' delta_below lies at or above the plate edge. The row just below it, i0 + 1,
                    ' is the highest row on the plate, and DMaxDown is that row's distance to the
                    ' plate edge. For example, height = 500, rows at 50, 120, 380 and 460, and
                    ' delta_below = 180: i0 = 2 gives 120, which is under 180, and i0 = 1 gives
                    ' 380, which is at least 180. So DMaxDown = 180 − 500 + 380 = 60.
                    For i0 As Integer = rowDistances.GetLength(0) - 1 To 0 Step -1
                        If i0 + 1 <= rowDistances.GetLength(0) - 1 Then
                            If .EndPlateRight.height - rowDistances(i0) >= delta_below Then
                                DMaxDown = delta_below - .EndPlateRight.height + rowDistances(i0 + 1)
                                flag_bp = True
                                Exit For
                            End If
                        End If
                    Next

                    ' A DMaxDown of zero or less means the row below the hit is itself at or above
                    ' the plate edge, so no row lies on the plate and the check is skipped.
                    If flag_bp And DMaxDown < 2 * .BoltsRight.d And DMaxDown > 0 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Άνω ακραία απόσταση τελευταίας σειράς κοχλιών στο κάτω δεξιά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Over edge bolt row distance on lower right backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsRight.d, 0) & " mm")
                        End If
                    End If
                End If

                'LEFT

                rowDistances = FindBoltsDistances_Endplate(.EndPlateLeft, .BeamLeft)

                If .BackingPlateUp_left Then
                    If .ebp + rowDistances(0) < 2 * .BoltsLeft.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Άνω ακραία απόσταση τελευταίας σειράς κοχλιών στο άνω αριστερά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Over edge bolt row distance on uppper left backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        End If
                    End If

                    ' delta_over_bp is the lower edge of the upper left backing plate in the
                    ' top-of-end-plate frame, and it works the same way as Dtemp on the right.
                    delta_over_bp = Connection.Data.hbp - .ebp

                    delta_over = delta_over_bp - rowDistances(rowDistances.GetLength(0) - 1)
                    For i01 As Integer = 0 To rowDistances.GetLength(0) - 1
                        If rowDistances(i01) > delta_over_bp Then
                            ' If the first row already lies below the plate, no row is on the
                            ' plate, and Double.MaxValue keeps the test below from reporting.
                            If i01 > 0 Then delta_over = delta_over_bp - rowDistances(i01 - 1) Else delta_over = Double.MaxValue
                            Exit For
                        End If
                    Next

                    If delta_over < 2 * .BoltsLeft.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Κάτω ακραία απόσταση τελευταίας σειράς κοχλιών στο άνω αριστερά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Below edge bolt row distance on upper left backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        End If
                    End If

                End If

                If .BackingPlateDown_left Then
                    'κάτω αριστερό
                    If .ebp + (.EndPlateLeft.height - rowDistances(rowDistances.GetLength(0) - 1)) < 2 * .BoltsLeft.d Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Κάτω ακραία απόσταση τελευταίας σειράς κοχλιών στο κάτω αριστερά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Below edge bolt row distance on lower left backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        End If
                    End If

                    ' This is the upper edge of the lower left backing plate, measured from the
                    ' end plate bottom.
                    delta_below_bp = Connection.Data.hbp - .ebp

                    flag_bp2 = False
                    ' The search is the same as the lower right one. delta_below is reused to hold
                    ' the gap, and flag_bp2 marks a hit.
                    For i02 As Integer = rowDistances.GetLength(0) - 1 To 0 Step -1
                        If i02 + 1 <= rowDistances.GetLength(0) - 1 Then
                            If .EndPlateLeft.height - rowDistances(i02) >= delta_below_bp Then
                                delta_below = delta_below_bp - .EndPlateLeft.height + rowDistances(i02 + 1)
                                flag_bp2 = True
                                Exit For
                            End If
                        End If
                    Next

                    ' As on the right, a gap of zero or less means no row is on the lower left
                    ' plate, so nothing is reported.
                    If flag_bp2 And delta_below < 2 * .BoltsLeft.d And delta_below > 0 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Άνω ακραία απόσταση τελευταίας σειράς κοχλιών στο κάτω αριστερά έλασμα όπισθεν του πέλματος πολύ μικρή, ελάχιστη = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        Else
                            InputErrors1.Lines.Add("Over edge bolt row distance on lower left backing plate exceeds lower bound, minimum allowed = " & Math.Round(2 * .BoltsLeft.d, 0) & " mm")
                        End If
                    End If
                End If
            End If

            'έλεγχος υποστηρίγματος
            If .Haunch_right Then
                If .BeamRight.SteelQuality <> .HaunchRight.SteelQuality Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Το υλικό του υποστηρίγματος είναι διαφορετικό της δοκού [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Beam steel quality differs from haunch steel quality [right]")
                    End If
                End If
                ' Both values are rounded to 0.1 mm before they are compared, so differences that
                ' vanish at that precision are not reported. For example, 9.96 and 10.0 both
                ' become 10.0 and pass.
                If Math.Round(.HaunchRight.tw, 1) < Math.Round(.BeamRight.tw, 1) Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πάχος κορμού υποστηρίγματος μικρότερο πάχους κορμού δοκού [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Haunch web thickness smaller than beam web thickness [right]")
                    End If
                End If
                If Math.Round(.HaunchRight.tf, 1) < Math.Round(.BeamRight.tf, 1) Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πάχος πέλματος υποστηρίγματος μικρότερο πάχους πέλματος δοκού [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Haunch flange thickness smaller than beam flange thickness [right]")
                    End If
                End If
                If Math.Round(.HaunchRight.b, 1) < Math.Round(.BeamRight.b, 1) Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πλάτος υποστηρίγματος μικρότερο πλάτους δοκού [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Haunch width smaller than beam width [right]")
                    End If
                End If
                ' Theta_right is compared in degrees, and exactly 45 still passes.
                If .Theta_right > 45 Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού > 45 μοίρες [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Angle between haunch and beam flanges > 45 degrees [right]")
                    End If
                End If
            End If

            ' The right-side suffixes are set here. The left block reassigns the same variables
            ' later.
            If LanguageIsGreek Then : errorSuffix1 = "[e2 δεξιά]" : Else : errorSuffix1 = "[e2 right]" : End If
            If LanguageIsGreek Then : errorSuffix2 = "[e2' δεξιά]" : Else : errorSuffix2 = "[e2' right]" : End If
            If LanguageIsGreek Then : errorSuffix3 = "[μεταξύ κορμού δοκού-μετωπικής πλάκας δεξιά]" : Else : errorSuffix3 = "[beam web-endplate weld right]" : End If
            If LanguageIsGreek Then : errorSuffix4 = "[μεταξύ πέλματος δοκού-μετωπικής πλάκας δεξιά]" : Else : errorSuffix4 = "[beam flange-endplate weld right]" : End If
            If LanguageIsGreek Then : errorSuffix5 = "[μεταξύ δοκού-υποστηρίγματος δεξιά]" : Else : errorSuffix5 = "[beam haunch weld right]" : End If

            If LanguageIsGreek Then : errorSuffix6 = "[δεξιά]" : Else : errorSuffix6 = "[right]" : End If

            ' An inclined beam cuts the end plate along a longer line, so the depth is divided by
            ' cos(angle). For example, 10° gives cos 0.9848, and h = 400 becomes 406.2 mm.
            hBeamInclined = .BeamRight.h / Math.Cos(Math.PI * .degrees_right / 180)
            tfBeamInclined = .BeamRight.tf / Math.Cos(Math.PI * .degrees_right / 180)
            ' The stored flange thickness is scaled in place so that the flange weld check and
            ' GetBoltDistanceOnEndplate_p, which receives .BeamRight, work with the inclined
            ' value. It is multiplied back after the right-side checks. Code placed in between
            ' must not leave the method early, or the scaled value would remain in
            ' Connection.Data.
            .BeamRight.tf = .BeamRight.tf / Math.Cos(Math.PI * .degrees_right / 180)

            ' The top edge distance depends on the topmost bolt group that exists. With rows above
            ' the beam it is e2up. With rows beside the web it is the plate overhang plus the
            ' inclined flange plus e2beside. For example, 80 + 15.23 + 40 = 135.23 mm. Otherwise
            ' the bolts are below the beam, and the full inclined depth is added.
            If .EndPlateRight.RowsUp >= 1 Then
                e2Dist = .EndPlateRight.e2up
            ElseIf .EndPlateRight.RowsBeside >= 1 Then
                e2Dist = .EndPlateRight.h_over + tfBeamInclined + .EndPlateRight.e2beside
            Else
                e2Dist = .EndPlateRight.h_over + hBeamInclined + .EndPlateRight.e2below
            End If
            errortext = Check_e1(e2Dist, _
             .EndPlateRight.thickness, .BoltsRight.d0, LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix1)
            End If
            ' The bottom edge distance is chosen from the lowest existing group. When the bolts
            ' are only above the beam, the two hBeamInclined terms cancel, and the value is height
            ' − h_over + e2tonosup.
            If .EndPlateRight.RowsBelow >= 1 Then
                e2tonosDist = .EndPlateRight.e2tonosbelow
            ElseIf .EndPlateRight.RowsBeside >= 1 Then
                e2tonosDist = .EndPlateRight.height - .EndPlateRight.h_over - hBeamInclined + tfBeamInclined + .EndPlateRight.e2tonosbeside
            Else
                e2tonosDist = .EndPlateRight.height - .EndPlateRight.h_over - hBeamInclined + hBeamInclined + .EndPlateRight.e2tonosup
            End If
            errortext = Check_e1(e2tonosDist, _
           .EndPlateRight.thickness, .BoltsRight.d0, LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix2)
            End If

            ' A weld is checked against the thinner of the two parts it joins. For the web weld
            ' these are the beam web and the end plate.
            errortext = Check_weld(.abp1_right, Math.Min(.BeamRight.tw, _
             .EndPlateRight.thickness), LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix3)
            End If
            ' BeamRight.tf is still the inclined thickness at this point, so the flange weld limit
            ' uses the longer cut.
            errortext = Check_weld(.abp2_right, Math.Min(.BeamRight.tf, _
             .EndPlateRight.thickness), LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix4)
            End If
            If .Haunch_right Then
                ' The haunch weld is limited by the thinner of the beam flange and the haunch web.
                errortext = Check_weld(.ah_fcol_right, Math.Min(.BeamRight.tf, _
               .HaunchRight.tw), LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix5)
                End If
            End If

            ' The plate's e1 value is passed to Check_e2 with the plate thickness and hole
            ' diameter. Its message gets only the side label.
            errortext = Check_e2(.EndPlateRight.e1, _
             .EndPlateRight.thickness, .BoltsRight.d0, LanguageIsGreek)
            If Not errortext Is Nothing Then
                InputErrors1.Lines.Add(errortext & errorSuffix6)
            End If


            ' The last argument selects which spacing is returned. The True result is compared
            ' with the minimum here, and the False result is compared with the maximum below.
            pMin = GetBoltDistanceOnEndplate_p(.EndPlateRight.RowsUp, _
            .EndPlateRight.RowsBeside, .EndPlateRight.RowsBelow, _
             .EndPlateRight.height, .BeamRight, .EndPlateRight, True)
            ' The minimum pitch is 2.2·d0. For example, d0 = 22 gives 48.4 mm.
            Dim MinDist As Double = 2.2 * .BoltsRight.d0
            If pMin < MinDist Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή [δεξιά], ελάχιστη = " & Math.Round(MinDist, 1))
                Else
                    InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds lower bound [right], minimum = " & Math.Round(MinDist, 1))
                End If
            End If

            pMax = GetBoltDistanceOnEndplate_p(.EndPlateRight.RowsUp, _
           .EndPlateRight.RowsBeside, .EndPlateRight.RowsBelow, _
            .EndPlateRight.height, .BeamRight, .EndPlateRight, False)
            ' The maximum pitch is 14 times the plate thickness, capped at 200 mm. For example, t
            ' = 12 gives 168 mm, and t = 20 is capped at 200 mm.
            MaxDist = Math.Min(14 * .EndPlateRight.thickness, 200)
            If pMax > MaxDist Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη [δεξιά], μέγιστη = " & Math.Round(MaxDist, 1))
                Else
                    InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds upper bound [right], maximum = " & Math.Round(MaxDist, 1))
                End If
            End If

            ' The spacing across the force direction has its own minimum of 2.4·d0, for example
            ' 52.8 mm for d0 = 22, and the same maximum as the pitch.
            MinDistp1 = 2.4 * .BoltsRight.d0
            MaxDistp1 = Math.Min(14 * .EndPlateRight.thickness, 200)
            ' The columns are assumed evenly spread between the two e1 edge strips. For example,
            ' width = 200, e1 = 40 and 2 columns give 120 mm. The > 1 test also keeps the divisor
            ' from being zero.
            If .EndPlateRight.ColumnsUp > 1 Then
                MirosKoxliou_e2tonos = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / _
                 (.EndPlateRight.ColumnsUp - 1)
            End If
            If .EndPlateRight.ColumnsBelow > 1 Then
                MirosKoxliou_e2 = (.EndPlateRight.width - 2 * .EndPlateRight.e1) / _
                  (.EndPlateRight.ColumnsBelow - 1)
            End If
            ' Checked only for a group with rows and more than one column; one column has no
            ' spacing across the force.
            If .EndPlateRight.ColumnsUp > 1 And .EndPlateRight.RowsUp > 0 Then
                If MirosKoxliou_e2tonos > MaxDistp1 Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [άνω δοκού, δεξιά], μέγιστη = " & Math.Round(MaxDistp1, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [above beam, right], maximum = " & Math.Round(MaxDistp1, 1))
                    End If
                End If
                If MirosKoxliou_e2tonos < MinDistp1 Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [άνω δοκού, δεξιά], ελάχιστη = " & Math.Round(MinDistp1, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [above beam, right], minimum = " & Math.Round(MinDistp1, 1))
                    End If
                End If
            End If
            If .EndPlateRight.ColumnsBelow > 1 And .EndPlateRight.RowsBelow > 0 Then
                If MirosKoxliou_e2 > MaxDistp1 Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [κάτω δοκού, δεξιά], μέγιστη = " & Math.Round(MaxDistp1, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [below beam, right], maximum = " & Math.Round(MaxDistp1, 1))
                    End If
                End If
                If MirosKoxliou_e2 < MinDistp1 Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [κάτω δοκού, δεξιά], ελάχιστη = " & Math.Round(MinDistp1, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [below beam, right], minimum = " & Math.Round(MinDistp1, 1))
                    End If
                End If
            End If

            ' The bolt diameter is compared with the column web thickness against 69ε, with ε =
            ' √(235/fy). For fy = 235 the limit is 69.
            If .BoltsRight.d / .Column.tw > 69 * Math.Sqrt(235 / .Column.fy) Then
                If LanguageIsGreek Then
                    InputErrors1.Lines.Add("d κοχλία / tw υποστυλώματος > 69ε [δεξιά]")
                Else
                    InputErrors1.Lines.Add("d of bolt / tw of column > 69ε [right]")
                End If
            End If

            'έλεγχος νεύρωσης
            If .Stiffener_beam_right Then
                If .tst_beam_right < .BeamRight.tw Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Πάχος νεύρωσης δοκού μικρότερο πάχους κορμού δοκού [δεξιά]")
                    Else
                        InputErrors1.Lines.Add("Beam stiffener thickness less than beam web thickness [right]")
                    End If
                End If
            End If

            ' Multiplying by the same cosine returns BeamRight.tf to its input value. For example,
            ' 15.23 · 0.9848 ≈ 15.
            .BeamRight.tf = .BeamRight.tf * Math.Cos(Math.PI * .degrees_right / 180)

            ' Every left-side check sits inside this block, so a connection without a left beam
            ' gets no left messages. The column is shared with the right side.
            If .Left_Connection Then

                If .Haunch_left Then
                    If .BeamLeft.SteelQuality <> .HaunchLeft.SteelQuality Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Το υλικό του υποστηρίγματος είναι διαφορετικό της δοκού [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Beam steel quality differs from haunch steel quality [left]")
                        End If
                    End If
                    If Math.Round(.HaunchLeft.tw, 1) < Math.Round(.BeamLeft.tw, 1) Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Πάχος κορμού υποστηρίγματος μικρότερο πάχους κορμού δοκού [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Haunch web thickness smaller than beam web thickness [left]")
                        End If
                    End If
                    If Math.Round(.HaunchLeft.tf, 1) < Math.Round(.BeamLeft.tf, 1) Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Πάχος πέλματος υποστηρίγματος μικρότερο πάχους πέλματος δοκού [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Haunch flange thickness smaller than beam flange thickness [left]")
                        End If
                    End If
                    If Math.Round(.HaunchLeft.b, 1) < Math.Round(.BeamLeft.b, 1) Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Πλάτος υποστηρίγματος μικρότερο πλάτους δοκού [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Haunch width smaller than beam width [left]")
                        End If
                    End If
                    If .Theta_left > 45 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Γωνία μεταξύ πελμάτων υποστηρίγματος και δοκού > 45 μοίρες [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Angle between haunch and beam flanges > 45 degrees [left]")
                        End If
                    End If
                End If

                ' The left-side labels replace the right-side ones in the same suffix variables.
                If LanguageIsGreek Then : errorSuffix1 = "[e2 αριστερά]" : Else : errorSuffix1 = "[e2 left]" : End If
                If LanguageIsGreek Then : errorSuffix2 = "[e2' αριστερά]" : Else : errorSuffix2 = "[e2' left]" : End If
                If LanguageIsGreek Then : errorSuffix3 = "[μεταξύ κορμού δοκού-μετωπικής πλάκας αριστερά]" : Else : errorSuffix3 = "[beam web-endplate weld left]" : End If
                If LanguageIsGreek Then : errorSuffix4 = "[μεταξύ πέλματος δοκού-μετωπικής πλάκας αριστερά]" : Else : errorSuffix4 = "[beam flange-endplate weld left]" : End If
                If LanguageIsGreek Then : errorSuffix5 = "[μεταξύ δοκού-υποστηρίγματος αριστερά]" : Else : errorSuffix5 = "[beam haunch weld left]" : End If

                If LanguageIsGreek Then : errorSuffix6 = "[αριστερά]" : Else : errorSuffix6 = "[left]" : End If

                ' The inclined depth and flange thickness of the left beam use degrees_left, in
                ' the same way as the right.
                hBeamInclined = .BeamLeft.h / Math.Cos(Math.PI * .degrees_left / 180)
                tfBeamInclined = .BeamLeft.tf / Math.Cos(Math.PI * .degrees_left / 180)

                ' The left beam's tf is scaled by 1/cos(degrees_left) in the same way as the right
                ' one. It is multiplied back, also only with a left connection, at the end of the With block.
                .BeamLeft.tf = .BeamLeft.tf / Math.Cos(Math.PI * .degrees_left / 180)

                ' The left top edge distance uses the same choice of topmost group as the right
                ' side.
                If .EndPlateLeft.RowsUp >= 1 Then
                    e2Dist = .EndPlateLeft.e2up
                ElseIf .EndPlateLeft.RowsBeside >= 1 Then
                    e2Dist = .EndPlateLeft.h_over + tfBeamInclined + .EndPlateLeft.e2beside
                Else
                    e2Dist = .EndPlateLeft.h_over + hBeamInclined + .EndPlateLeft.e2below
                End If
                errortext = Check_e1(e2Dist, _
                 .EndPlateLeft.thickness, .BoltsLeft.d0, LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix1)
                End If
                ' The left bottom edge distance is chosen from the lowest group, as on the right.
                If .EndPlateLeft.RowsBelow >= 1 Then
                    e2tonosDist = .EndPlateLeft.e2tonosbelow
                ElseIf .EndPlateLeft.RowsBeside >= 1 Then
                    e2tonosDist = .EndPlateLeft.height - .EndPlateLeft.h_over - hBeamInclined + tfBeamInclined + .EndPlateLeft.e2tonosbeside
                Else
                    e2tonosDist = .EndPlateLeft.height - .EndPlateLeft.h_over - hBeamInclined + hBeamInclined + .EndPlateLeft.e2tonosup
                End If
                errortext = Check_e1(e2tonosDist, _
               .EndPlateLeft.thickness, .BoltsLeft.d0, LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix2)
                End If
                errortext = Check_weld(.abp1_left, Math.Min(.BeamLeft.tw, _
                 .EndPlateLeft.thickness), LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix3)
                End If
                ' BeamLeft.tf is the scaled, inclined value here, because the scaling above
                ' happens first.
                errortext = Check_weld(.abp2_left, Math.Min(.BeamLeft.tf, _
                 .EndPlateLeft.thickness), LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix4)
                End If
                If .Haunch_left Then
                    errortext = Check_weld(.ah_fcol_left, _
                     Math.Min(.BeamLeft.tf, .HaunchLeft.tw), LanguageIsGreek)
                    If Not errortext Is Nothing Then
                        InputErrors1.Lines.Add(errortext & errorSuffix5)
                    End If
                End If



                errortext = Check_e2(.EndPlateLeft.e1, _
                 .EndPlateLeft.thickness, .BoltsLeft.d0, LanguageIsGreek)
                If Not errortext Is Nothing Then
                    InputErrors1.Lines.Add(errortext & errorSuffix6)
                End If


                pMin = GetBoltDistanceOnEndplate_p(.EndPlateLeft.RowsUp, _
                 .EndPlateLeft.RowsBeside, .EndPlateLeft.RowsBelow, _
                 .EndPlateLeft.height, .BeamLeft, .EndPlateLeft, True)
                ' MinDist, declared for the right side, is reassigned from the left bolt hole
                ' diameter.
                MinDist = 2.2 * .BoltsLeft.d0
                If pMin < MinDist Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μικρή [αριστερά], ελάχιστη = " & Math.Round(MinDist, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds lower bound [left], minimum = " & Math.Round(MinDist, 1))
                    End If
                End If

                pMax = GetBoltDistanceOnEndplate_p(.EndPlateLeft.RowsUp, _
            .EndPlateLeft.RowsBeside, .EndPlateLeft.RowsBelow, _
             .EndPlateLeft.height, .BeamLeft, .EndPlateLeft, False)
                MaxDist = Math.Min(14 * .EndPlateLeft.thickness, 200)
                If pMax > MaxDist Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κατά τη φορά της δύναμης πολύ μεγάλη [αριστερά], μέγιστη = " & Math.Round(MaxDist, 1))
                    Else
                        InputErrors1.Lines.Add("Distance between bolts parallel to force direction exceeds upper bound [left], maximum = " & Math.Round(MaxDist, 1))
                    End If
                End If

                ' The left spacings are recomputed only when the left column counts exceed one.
                ' Values left over from the right side are not read, because the checks below use
                ' the same tests.
                MinDistp1 = 2.4 * .BoltsLeft.d0
                MaxDistp1 = Math.Min(14 * .EndPlateLeft.thickness, 200)
                If .EndPlateLeft.ColumnsUp > 1 Then
                    MirosKoxliou_e2tonos = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / _
                    (.EndPlateLeft.ColumnsUp - 1)
                End If
                If .EndPlateLeft.ColumnsBelow > 1 Then
                    MirosKoxliou_e2 = (.EndPlateLeft.width - 2 * .EndPlateLeft.e1) / _
                      (.EndPlateLeft.ColumnsBelow - 1)
                End If
                If .EndPlateLeft.ColumnsUp > 1 And .EndPlateLeft.RowsUp > 0 Then
                    If MirosKoxliou_e2tonos > MaxDistp1 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [άνω δοκού, αριστερά], μέγιστη = " & Math.Round(MaxDistp1, 1))
                        Else
                            InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [above beam, left], maximum = " & Math.Round(MaxDistp1, 1))
                        End If
                    End If
                    If MirosKoxliou_e2tonos < MinDistp1 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [άνω δοκού, αριστερά], ελάχιστη = " & Math.Round(MinDistp1, 1))
                        Else
                            InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [above beam, left], minimum = " & Math.Round(MinDistp1, 1))
                        End If
                    End If
                End If
                If .EndPlateLeft.ColumnsBelow > 1 And .EndPlateLeft.RowsBelow > 0 Then
                    If MirosKoxliou_e2 > MaxDistp1 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μεγάλη [κάτω δοκού, αριστερά], μέγιστη = " & Math.Round(MaxDistp1, 1))
                        Else
                            InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds upper bound [below beam, left], maximum = " & Math.Round(MaxDistp1, 1))
                        End If
                    End If
                    If MirosKoxliou_e2 < MinDistp1 Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Ενδιάμεση απόσταση κοχλιών κάθετα στη φορά της δύναμης πολύ μικρή [κάτω δοκού, αριστερά], ελάχιστη = " & Math.Round(MinDistp1, 1))
                        Else
                            InputErrors1.Lines.Add("Distance between bolts normal to force direction exceeds lower bound [below beam, left], minimum = " & Math.Round(MinDistp1, 1))
                        End If
                    End If
                End If

                ' The left bolt diameter is checked against the shared column web, with the same
                ' 69ε limit as the right side.
                If .BoltsLeft.d / .Column.tw > 69 * Math.Sqrt(235 / .Column.fy) Then
                    If LanguageIsGreek Then
                        InputErrors1.Lines.Add("d κοχλία / tw υποστυλώματος > 69ε [αριστερά]")
                    Else
                        InputErrors1.Lines.Add("d of bolt / tw of column > 69ε [left]")
                    End If
                End If

                'έλεγχος νεύρωσης

                If .Stiffener_beam_left Then
                    If .tst_beam_left < .BeamLeft.tw Then
                        If LanguageIsGreek Then
                            InputErrors1.Lines.Add("Πάχος νεύρωσης δοκού μικρότερο πάχους κορμού δοκού [αριστερά]")
                        Else
                            InputErrors1.Lines.Add("Beam stiffener thickness less than beam web thickness [left]")
                        End If
                    End If
                End If
            End If

            ' This uses the same Left_Connection test as the scaling, so the left flange thickness
            ' is multiplied back only when it was divided.
            If .Left_Connection Then .BeamLeft.tf = .BeamLeft.tf * Math.Cos(Math.PI * .degrees_left / 180)

        End With

        ' ShowErrors tracks whether the panel is visible, so the panel is shown or hidden only on
        ' a change of state.
        If InputErrors1.Lines.Count > 0 Then
            If Not ShowErrors Then ShowInputErrors()
        Else
            If ShowErrors Then HideInputErrors()
        End If
        ' LoadValues runs in both cases, so the control is refreshed from the new list, including
        ' when that list is empty.
        InputErrors1.LoadValues()

    End Sub

#End Region

End Class
