''' <summary>
''' Checks a bolted beam connection with flange and web cover plates against every load case in
''' LoadCases, storing one FlangeWebPlatesBeamsOutputs per case in Outputs. Calculate first rescales
''' the strengths in Data by 1/1000 and shortens both plate weld lengths by gap. For each case it
''' then splits the moment and axial force between the flange and web plates. It computes a strength
''' and a utilisation ratio for the beam section, bolts, bearing, plates and, if LeftWelds is set,
''' welds, and flags the case when any ratio exceeds 1. After the loop it restores Data, so Data
''' holds its original values only once Calculate has returned.
''' </summary>
<Serializable()> Public Class FlangeWebPlatesBeamsConnection

    Public Data As New FlangeWebPlatesBeamsData
    ''' <summary>
    ''' Each item is read as UILibrary.LoadCaseMNV in Calculate, so an item of any other type fails
    ''' at the cast.
    ''' </summary>
    Public LoadCases As New ArrayList

    ''' <summary>
    ''' Stays Nothing until Calculate runs, then holds one result per load case, in the same order
    ''' as LoadCases.
    ''' </summary>
    Public Outputs As ArrayList

    Dim _ProjectName As String = "Project 1"
    Public Property ProjectName() As String
        Get
            Return _ProjectName
        End Get
        Set(ByVal Value As String)
            _ProjectName = Value
        End Set
    End Property

    Dim _ConnectionName As String = "Connection 1"
    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set(ByVal Value As String)
            _ConnectionName = Value
        End Set
    End Property

    Public Sub Calculate()
        With Data 'to use this function and data object
            ' A new list on every call, so results never build up across repeated calls.
            Outputs = New ArrayList 'reinitializes output array
            'converting to initial unit system
            .Beam.fu = .Beam.fu / 1000
            .Beam.fy = .Beam.fy / 1000
            .FlangeBolts.fub = .FlangeBolts.fub / 1000
            .FlangeBolts.fyb = .FlangeBolts.fyb / 1000
            .FlangePlate.fy = .FlangePlate.fy / 1000
            .FlangePlate.fu = .FlangePlate.fu / 1000
            .WebBolts.fyb = .WebBolts.fyb / 1000
            .WebBolts.fub = .WebBolts.fub / 1000
            .WebPlate.fy = .WebPlate.fy / 1000
            .WebPlate.fu = .WebPlate.fu / 1000
            ' Weld length is taken net of the gap for the weld checks and restored after the loop.
            .aplate_flange = .aplate_flange - .gap
            .aplate_web = .aplate_web - .gap


            ' Must run before the loop, because the web bolt forces below divide by .WebPlate.Ip,
            ' which this call fills in.
            .WebPlate.Calc_CM_and_Ip()
            .FlangePlate.Calc_CM_and_Ip()

            Dim LC As UILibrary.LoadCaseMNV
            For Each LC In LoadCases 'calculation
                Dim Outs As New FlangeWebPlatesBeamsOutputs

                ' Only the moment is scaled by 1000; shear and axial force are used as given.
                Dim Med As Double = 1000 * LC.Med
                Dim Ved As Double = LC.Ved
                Dim Ned As Double = LC.Ned

                Dim Afl As Double 'flanges area
                Dim Anetfl As Double 'net area for flange
                Dim Aply As Double 'plastic modulus of beam
                Dim Av As Double 'cross sectional area of web
                Dim Avnet As Double 'net area for web area
                Dim Ip As Double 'moment of inertia of web plate
                Dim Anetflangeplate As Double 'net area of flange plate
                Dim Anetwebplate As Double 'net area of web plate
                Dim Npl_flange As Double 'plastic axial strength of flange
                Dim Npl_web As Double 'plastic axial strength of web
                Dim Nu_flange As Double 'ultimate axial strength of flange
                Dim Nu_web As Double 'ultimate axial strength of web

                Dim webMoment As Double
                Dim flangeMoment As Double
                Dim webBoltMoment As Double

                Dim aflc As Double
                Dim topside As Boolean


                Dim dx As Double 'bolt group parameters
                Dim dy As Double 'bolt group parameters
                Dim resultantweb As Double 'bolt group parameters

                Dim flangeCoupleForce As Double 'bolt group parameters
                Dim flangeAxialForce As Double 'bolt group parameters
                Dim resultantflange As Double 'bolt group parameters

                Dim PBValues As UILibrary.PlateBoltsValues 'plate bolts values obj

                'support for multiple rows
                Dim xspacingw As Double
                Dim yspacingw As Double

                Dim xspacingf As Double
                Dim yspacingf As Double

                'calculate loop spacing in x and y direction
                If .WebPlate.Columns > 1 Then
                    xspacingw = (.WebPlate.width - .WebPlate.e1 - .WebPlate.e1tonos) / (.WebPlate.Columns - 1)
                Else
                    ' With a single column the spacing is made huge so any loop stepping by it
                    ' runs at most once; e.g. width 200, e1 40, e1tonos 40 and 3 columns give (200
                    ' - 40 - 40) / 2 = 60.
                    xspacingw = 10000000000
                End If
                If .WebPlate.Rows > 1 Then
                    yspacingw = (.WebPlate.height - .WebPlate.e2 - .WebPlate.e2tonos) / (.WebPlate.Rows - 1)
                Else
                    yspacingw = 10000000000
                End If
                If .FlangePlate.Columns > 1 Then
                    xspacingf = (.FlangePlate.width - .FlangePlate.e1 - .FlangePlate.e1tonos) / (.FlangePlate.Columns - 1)
                Else
                    xspacingf = 10000000000
                End If
                If .FlangePlate.Rows > 1 Then
                    yspacingf = (.FlangePlate.height - .FlangePlate.e2 - .FlangePlate.e2tonos) / (.FlangePlate.Rows - 1)
                Else
                    yspacingf = 10000000000
                End If

                Aply = .Beam.Wply 'plastic modulus of beam

                ' Fills aflc and topside by reference; topside chooses which side of the section
                ' the web holes are counted from below.
                Dim acplastic As Double = GeneralMethods.GetPlasticNeutralAxis(.Beam, Med, Ned, .gamaM0, aflc, topside, False, False) 'calculation of beam plastic neutral axis
                Afl = .Beam.tf * .Beam.b 'flange area calculation
                Anetfl = Afl - .FlangePlate.Rows * .Beam.tf * .FlangeBolts.d0 'flange net area

                ' Example: h 300 and bplate_web 200 give dew 50, the depth from the beam edge to
                ' the plate edge.
                Dim dew As Double = (.Beam.h - .bplate_web) / 2 'width from where the bolts are calculated starting from the edge of the plate
                Dim webboltrows As Integer = 0 'number of rows of web bolt
                Dim zpieflange As Double

                ' Counts web bolt rows between the plate edge and the plastic neutral axis; e.g.
                ' dew 50, e2tonos 30, spacing 40 and acplastic 150 give i = 80 and 120, so 2 rows.
                ' The 0.001 keeps a row lying exactly on the axis out.
                If topside Then
                    zpieflange = acplastic - .Beam.tf / 2

                    For i As Double = dew + .WebPlate.e2tonos To acplastic - 0.001 Step yspacingw
                        webboltrows += 1
                    Next
                Else
                    zpieflange = .Beam.h - acplastic - .Beam.tf / 2

                    For i As Double = dew + .WebPlate.e2 To .Beam.h - acplastic - 0.001 Step yspacingw
                        webboltrows += 1
                    Next
                End If

                ' Holes are deducted only when aflc is positive and 0.9 times the net-to-gross
                ' flange ratio falls below fy/fu times gamaM2/gamaM0; otherwise the gross plastic
                ' modulus is used.
                If aflc > 0 AndAlso 0.9 * Anetfl / Afl < .Beam.fy / .Beam.fu * (.gamaM2 / .gamaM0) Then
                    'DESIGN PLASTIC STRENGTH OF BEAM 1
                    Aply -= .FlangePlate.Rows * .FlangeBolts.d0 * .Beam.tf * zpieflange

                    Dim ax As Double

                    'DESIGN PLASTIC STRENGTH OF BEAM 2
                    ax = aflc - .FlangePlate.Rows * .Beam.tf * .FlangeBolts.d0 - (webboltrows * .Beam.tw * .WebBolts.d0)
                    ' The web holes are deducted only if the net area, less the flange and web
                    ' holes, also fails the same ratio test.
                    If 0.9 * ax / aflc < .Beam.fy / .Beam.fu * (.gamaM2 / .gamaM0) Then
                        If topside Then
                            For i As Double = dew + .WebPlate.e2tonos To acplastic - 0.001 Step yspacingw
                                ' Each web hole removes its area times its distance from the
                                ' neutral axis, walking the same positions that were counted
                                ' above.
                                Aply -= .WebBolts.d0 * .Beam.tw * (acplastic - i)
                            Next
                        Else
                            For i As Double = dew + .WebPlate.e2 To .Beam.h - acplastic - 0.001 Step yspacingw
                                Aply -= .WebBolts.d0 * .Beam.tw * (.Beam.h - acplastic - i)
                            Next
                        End If
                    End If
                End If

                Outs.MomentDesignStrength = Aply * .Beam.fy / .gamaM0
                ' A ratio above 1 means the load case exceeds this strength; the sign of Med is
                ' dropped.
                Outs.MomentDesignCapacity = System.Math.Abs(Med / Outs.MomentDesignStrength)

                'web area calculation
                Av = 1.04 * .Beam.h * .Beam.tw
                ' One hole per web plate row is deducted across the web thickness.
                Avnet = Av - .WebPlate.Rows * .WebBolts.d0 * .Beam.tw

                ' Same net-to-gross rule as for bending: the net area governs only when the ratio
                ' falls below the limit.
                If 0.9 * Avnet / Av < .Beam.fy / .Beam.fu * (.gamaM2 / .gamaM0) Then 'design shear resistance of web
                    Outs.ShearDesignStrength = Avnet * .Beam.fy / (.gamaM0 * Math.Sqrt(3))
                    Outs.ShearDesignCapacity = System.Math.Abs(Ved / Outs.ShearDesignStrength)
                Else
                    Outs.ShearDesignStrength = Av * .Beam.fy / (.gamaM0 * Math.Sqrt(3))
                    Outs.ShearDesignCapacity = System.Math.Abs(Ved / Outs.ShearDesignStrength)
                End If

                ' Covers two web plates, since 2 times t b³/12 equals t b³/6. This local Ip is
                ' separate from .WebPlate.Ip, which is used for the bolt group.
                Ip = 1 / 6 * .tplate_web * .bplate_web ^ 3 'moment of inertia plate
                ' Two flange plates, each at half the beam depth plus half its own thickness from
                ' the centre.
                Dim Iflp As Double = 2 * .bplate_flange * .tplate_flange * (.Beam.h / 2 + .tplate_flange / 2) ^ 2 'moment of inertia of flange plate
                ' The moment is shared in proportion to stiffness, so the web plates take Ip / (Ip
                ' + Iflp) of it and the flange plates take the remainder.
                webMoment = Med * Ip / (Ip + Iflp) 'moment resistance to web plate
                flangeMoment = Med - webMoment 'moment resistance to flange plate
                ' The flange moment becomes a tension-compression couple over the distance between
                ' the flange plate centres.
                flangeCoupleForce = flangeMoment / (.Beam.h + .tplate_flange)
                ' Each flange plate takes its area share of Ned; the division by 2 gives the force
                ' for one flange.
                flangeAxialForce = 2 * .tplate_flange * .bplate_flange / (2 * .tplate_flange * .bplate_flange + 2 * .tplate_web * .bplate_web) * Ned / 2

                ' Axial force left over for the web plates, halved in the same way.
                Dim rest As Double = (Ned - 2 * flangeAxialForce) / 2

                dx = flangeAxialForce - flangeCoupleForce
                dy = flangeAxialForce + flangeCoupleForce
                ' One flange sees the axial force minus the couple and the other the sum, so the
                ' larger magnitude governs.
                resultantflange = Math.Max(Math.Abs(dx), Math.Abs(dy)) 'design force

                ' The whole flange bolt group carries resultantflange, so the single-bolt strength
                ' is multiplied by the bolt count.
                Outs.FlangeBoltsShearStrength = .FlangePlate.Columns * .FlangePlate.Rows * GeneralMethods.BoltShearStrength(.FlangeBolts, .gamaM2)
                Outs.FlangeBoltsShearCapacity = System.Math.Abs(resultantflange / Outs.FlangeBoltsShearStrength)

                'bearing of flange bolts
                PBValues = New UILibrary.PlateBoltsValues
                .FlangePlate.CopyTo(PBValues)

                ' The bearing check receives the flange plate with its axes exchanged: rows and
                ' columns, height and width, and e1 and e2 swap. e1tonos is passed as e2 and e1 as
                ' e2tonos.
                PBValues.Rows = .FlangePlate.Columns
                PBValues.Columns = .FlangePlate.Rows

                PBValues.e1 = .FlangePlate.e2
                PBValues.e1tonos = .FlangePlate.e2tonos
                PBValues.e2 = .FlangePlate.e1tonos
                PBValues.e2tonos = .FlangePlate.e1
                PBValues.height = .FlangePlate.width
                PBValues.width = .FlangePlate.height

                Outs.FlangeBearingStrength = GeneralMethods.BearingStrengthBoltGroup(PBValues, .FlangeBolts, resultantflange, 1.25, .FlangePlate.thickness, .Beam.tf, .FlangePlate.fu, .Beam.fu)
                Outs.FlangeBearingCapacity = System.Math.Abs(resultantflange / Outs.FlangeBearingStrength)

                Npl_flange = .tplate_flange * .bplate_flange * .FlangePlate.fy / .gamaM0
                Anetflangeplate = GeneralMethods.GetAnet(.FlangePlate.Rows, .FlangePlate.Columns, xspacingf, yspacingf, .FlangePlate.e1tonos, .FlangePlate.e2tonos, .bplate_flange, .tplate_flange, .FlangeBolts.d0)
                Nu_flange = 0.9 * Anetflangeplate * .FlangePlate.fu / .gamaM2
                ' The plate axial strength is the smaller of gross yield and 0.9 times net-section
                ' ultimate; it is checked against the same flange force as the bolts.
                Outs.FlangePlateAxialStrength = Math.Min(Npl_flange, Nu_flange)
                Outs.FlangePlateAxialCapacity = System.Math.Abs(resultantflange / Outs.FlangePlateAxialStrength)

                Npl_web = .tplate_web * .bplate_web * .WebPlate.fy / .gamaM0
                Anetwebplate = GeneralMethods.GetAnet(.WebPlate.Rows, .WebPlate.Columns, xspacingw, yspacingw, .WebPlate.e1tonos, .WebPlate.e2tonos, .bplate_web, .tplate_web, .WebBolts.d0)
                Nu_web = 0.9 * Anetwebplate * .WebPlate.fu / .gamaM2
                Outs.WebPlateAxialStrength = Math.Min(Npl_web, Nu_web)
                ' Uses rest, the web plate share of Ned, rather than a bolt force.
                Outs.WebPlateAxialCapacity = System.Math.Abs(rest / Outs.WebPlateAxialStrength)

                ' The web moment is reduced by the shear acting at its lever arm (width - xKB)
                ' from the bolt group.
                webBoltMoment = System.Math.Abs(webMoment - Ved * (.WebPlate.width - .WebPlate.xKB))
                Dim ab As Double = .WebPlate.width - .WebPlate.e1tonos 'distance from rotation center of plate
                Dim bc As Double = .WebPlate.height - .WebPlate.e2 'distance from rotation center of plate

                ' The bolt farthest from the group centre gets the torsional part M·r/Ip plus an
                ' equal share of the direct force; the horizontal part pairs with axial force and
                ' the vertical part with shear.
                dx = webBoltMoment * Math.Abs(bc) / .WebPlate.Ip + rest / (.WebPlate.Columns * .WebPlate.Rows)
                dy = webBoltMoment * Math.Abs(ab) / .WebPlate.Ip + (Ved) / (.WebPlate.Columns * .WebPlate.Rows)

                resultantweb = System.Math.Sqrt(dx ^ 2 + dy ^ 2)

                ' resultantweb is a force on one bolt, so this is a per-bolt strength, doubled for
                ' the two web plates.
                Outs.WebBoltsShearStrength = 2 * GeneralMethods.BoltShearStrength(.WebBolts, .gamaM2)

                Outs.WebBoltsShearCapacity = System.Math.Abs(resultantweb / Outs.WebBoltsShearStrength)

                'bearing of web bolts
                PBValues = New UILibrary.PlateBoltsValues
                .WebPlate.CopyTo(PBValues)

                ' Same axis exchange as for the flange plate; the bearing thickness passed is
                ' doubled for the two web plates.
                PBValues.Rows = .WebPlate.Columns
                PBValues.Columns = .WebPlate.Rows

                PBValues.e1 = .WebPlate.e2
                PBValues.e1tonos = .WebPlate.e2tonos
                PBValues.e2 = .WebPlate.e1tonos
                PBValues.e2tonos = .WebPlate.e1
                PBValues.height = .WebPlate.width
                PBValues.width = .WebPlate.height

                Outs.WebBearingStrength = GeneralMethods.BearingStrengthBoltGroup(PBValues, .WebBolts, resultantweb, 1.25, 2 * .WebPlate.thickness, .Beam.tw, .WebPlate.fu, .Beam.fu)
                Outs.WebBearingCapacity = System.Math.Abs(resultantweb / Outs.WebBearingStrength)

                ' When LeftWelds is False the weld strengths and ratios stay 0, so they never set
                ' ComboFails.
                If .LeftWelds = True Then 'welds capacity
                    'calculate capacity of welds for the flange 

                    Dim bw As Double

                    ' The factor is matched on fy after the 1/1000 scaling, with a small tolerance
                    ' for rounding; e.g. an input fy of 275 becomes 0.275 and picks 0.85. Any
                    ' unmatched grade falls back to 0.9.
                    If System.Math.Abs(.Beam.fy - 0.235) < 0.0001 Then
                        bw = 0.8
                    ElseIf System.Math.Abs(.Beam.fy - 0.275) < 0.0001 Then
                        bw = 0.85
                    ElseIf System.Math.Abs(.Beam.fy - 0.36) < 0.0001 Then
                        bw = 0.9
                    Else
                        bw = 0.9
                    End If


                    'STRENGTH OF WELDS
                    Dim weldStrength As Double = .Beam.fu / (Math.Sqrt(3) * bw * .gamaM2)
                    ' 2 * aplate_flange / 2 reduces to aplate_flange, so the stress is the flange
                    ' force over the gap-reduced weld length times throat afl.
                    Dim flangeWeldStress As Double = resultantflange / (2 * .aplate_flange / 2 * .afl)

                    Outs.FlangeWeldStrength = weldStrength
                    Outs.FlangeWeldCapacity = System.Math.Abs(flangeWeldStress / weldStrength)

                    ' Zpieweb locates the weld group centroid, from which the shear eccentricity
                    ' in webWeldMoment is measured.
                    Dim Zpieweb As Double = .aplate_web ^ 2 / 4 * .aw / (.aplate_web * .aw + .bplate_web * .aw)
                    Dim Iweb As Double = (.bplate_web / 2) ^ 2 * .aw * .aplate_web / 2 * 2 + .aw * .bplate_web ^ 3 / 12
                    Dim Imyaso As Double = .bplate_web * .aw * Zpieweb ^ 2 + 1 / 6 * .aw * (.aplate_web / 2) ^ 3 + 2 * .aplate_web / 2 * .aw * (.aplate_web / 4 - Zpieweb) ^ 2

                    Dim webWeldMoment As Double = webMoment + Ved * (.aplate_web / 2 - Zpieweb)
                    ' Same superposition as for the web bolts: moment stress plus direct stress in
                    ' each direction, combined as a vector.
                    Dim dxweld As Double = webWeldMoment * (.bplate_web / 2) / ((Iweb + Imyaso) * 2) + Ned / (2 * .aw * .WebPlate.width)
                    Dim dyweld As Double = (Ved) / (2 * (.aplate_web + .bplate_web) * .aw) + webWeldMoment * (.aplate_web / 2 - Zpieweb) / (2 * (Iweb + Imyaso))
                    Dim webWeldStress As Double = System.Math.Sqrt(dxweld ^ 2 + dyweld ^ 2)

                    Outs.WebWeldStrength = weldStrength
                    Outs.WebWeldCapacity = System.Math.Abs(webWeldStress / weldStrength)
                End If

                'ends of welds capacity calculation

                'Converting internal values to initial system
                Med = Med / 1000


                ' Any single ratio above 1 fails the whole load case; unused ratios stay 0 and
                ' cannot trigger it.
                If Outs.FlangeBearingCapacity > 1 _
                    Or Outs.FlangeBoltsShearCapacity > 1 _
                    Or Outs.FlangePlateAxialCapacity > 1 _
                    Or Outs.FlangeWeldCapacity > 1 _
                    Or Outs.MomentDesignCapacity > 1 _
                    Or Outs.ShearDesignCapacity > 1 _
                    Or Outs.WebBearingCapacity > 1 _
                    Or Outs.WebBoltsShearCapacity > 1 _
                    Or Outs.WebPlateAxialCapacity > 1 _
                    Or Outs.WebWeldCapacity > 1 Then 'flag for check for failure
                    Outs.ComboFails = True
                End If

                Outputs.Add(Outs)
            Next


            ' Undoes the gap deduction made before the loop.
            .aplate_flange = .aplate_flange + .gap
            .aplate_web = .aplate_web + .gap

            'converting from internal to unit system
            .Beam.fu = .Beam.fu * 1000
            .Beam.fy = .Beam.fy * 1000
            .FlangeBolts.fub = .FlangeBolts.fub * 1000
            .FlangeBolts.fyb = .FlangeBolts.fyb * 1000
            .FlangePlate.fy = .FlangePlate.fy * 1000
            .FlangePlate.fu = .FlangePlate.fu * 1000
            .WebBolts.fyb = .WebBolts.fyb * 1000
            .WebBolts.fub = .WebBolts.fub * 1000
            .WebPlate.fy = .WebPlate.fy * 1000
            .WebPlate.fu = .WebPlate.fu * 1000
        End With
    End Sub

End Class
