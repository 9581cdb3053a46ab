Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports EvlaVo
Imports UILibrary
Imports HaspHandlers.Aladdin
Imports FileLoaders.Libs.Sections

' Hand values (EN 1993-1-8, strengths in kN and mm as the library works):
'  bolt M20 grade 4.6, shear plane through the thread: Fv,Rd = 0.6 * 400 * 245 / 1.25 = 47.04 kN (Table 3.4)
Public Class LibrariesTests
    ''' <summary>
    ''' Every bolt-group check below expects the group's strength as the bolt count times this
    ''' one-bolt value, for example 4 × 47.04 = 188.16 kN for a 2 × 2 group.
    ''' </summary>
    Const Fv As Double = 47.04

    ''' <summary>
    ''' Builds a new object on each call, so a connection that changes its beam leaves the others'
    ''' beams as they were; areas are in mm², second moments in mm⁴, moduli in mm³ and strengths in
    ''' MPa.
    ''' </summary>
    Shared Function IPE300() As Membervalues
        Dim m As New Membervalues
        m.isI = True : m.h = 300 : m.b = 150 : m.tw = 7.1 : m.tf = 10.7 : m.r = 15 : m.Area = 5381
        m.Iy = 83560000 : m.Iz = 6038000 : m.Wply = 628400 : m.Wplz = 125200 : m.Wely = 557100 : m.Welz = 80500
        m.Iradiusy = 124.6 : m.Iradiusz = 33.5 : m.fy = 235 : m.fu = 360
        Return m
    End Function
    ''' <summary>
    ''' The H section serves as column, main beam and base column; it sets isH rather than isI, and
    ''' its 19 mm flanges and 11 mm web give 2 × 300 × 19 + 262 × 11 = 14282 mm² in
    ''' BearingAreaUnderBasePlate.
    ''' </summary>
    Shared Function HEB300() As Membervalues
        Dim m As New Membervalues
        m.isH = True : m.h = 300 : m.b = 300 : m.tw = 11 : m.tf = 19 : m.r = 27 : m.Area = 14910
        m.Iy = 251700000 : m.Iz = 85630000 : m.Wply = 1869000 : m.Wplz = 870100 : m.Wely = 1678000 : m.Welz = 570900
        m.Iradiusy = 129.9 : m.Iradiusz = 75.8 : m.fy = 235 : m.fu = 360
        Return m
    End Function
    ''' <summary>
    ''' Sets the values on the object it is handed, so it works on the instance that each
    ''' connection's Data already holds rather than returning a new one.
    ''' </summary>
    Shared Sub Cleat(l As LegChannelvalues) ' L100x10, 250 long
        l.b = 100 : l.d = 100 : l.t = 10 : l.L = 250 : l.fy = 235 : l.fu = 360
    End Sub
    ''' <summary>
    ''' Only the plate's steel strengths are set; rows, columns and edge distances keep whatever the
    ''' PlateBoltsValues already holds.
    ''' </summary>
    Shared Sub S235(p As PlateBoltsValues)
        p.fy = 235 : p.fu = 360
    End Sub

    ''' <summary>
    ''' Each builder fills Data, adds two load cases and runs Calculate before returning, so callers
    ''' read Outputs directly. The loads are picked so that the first case passes and the second
    ''' fails, as PassThenFail expects: 100 kN on four 47.04 kN bolts gives 0.531, and 400 kN gives
    ''' 2.126.
    ''' </summary>
    Shared Function BeamColumnPlate() As BeamColumnPlateConnection
        Dim c As New BeamColumnPlateConnection
        With c.Data
            .Beam = IPE300() : .Column = HEB300() : .Bolts.Quality = "4.6" : S235(.Plate) : .a = 8
        End With
        c.LoadCases.Add(New LoadCaseV("LC1", 100)) : c.LoadCases.Add(New LoadCaseV("LC2", 400))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' The two cleats of four bolts each give ShearStrengthMain = 8 × 47.04 = 376.32 kN, which the
    ''' 600 kN second case exceeds.
    ''' </summary>
    Shared Function BeamOnBeam() As BeamOnBeamConnection
        Dim c As New BeamOnBeamConnection
        With c.Data
            .SecBeam = IPE300() : .MainBeam = HEB300() : .Bolts.Quality = "4.6" : Cleat(.Legchannel)
            S235(.BoltsOnSec) : S235(.BoltsOnMain)
        End With
        c.LoadCases.Add(New LoadCaseV("LC1", 100)) : c.LoadCases.Add(New LoadCaseV("LC2", 600))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' The brace is an equal angle (L set, U cleared) and DuctilityDesign is off. LoadCaseN takes
    ''' two axial values here, 100 with −80 and 600 with 0, set against the 446.5 kN angle.
    ''' </summary>
    Shared Function Bracing() As BracingConnection
        Dim c As New BracingConnection
        With c.Data
            .Beam = IPE300() : .Column = HEB300() : .Bolts.Quality = "4.6" : S235(.Plate) : .DuctilityDesign = False
            .Brace.U = False : .Brace.L = True : .Brace.b = 100 : .Brace.d = 100 : .Brace.t = 10 : .Brace.fy = 235 : .Brace.fu = 360
        End With
        c.LoadCases.Add(New LoadCaseN("LC1", 100, -80)) : c.LoadCases.Add(New LoadCaseN("LC2", 600, 0))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' A 500 × 500 plate under the HEB300 with 8.8 anchors and both stiffener options off. The
    ''' first biaxial case has N = 200, shears 10 and 10, and moments 60 and 40; the second has N =
    ''' 200 and 300 about one axis only.
    ''' </summary>
    Shared Function ColumnBasePlate() As ColumnBasePlateConnection
        Dim c As New ColumnBasePlateConnection
        With c.Data
            .Column = HEB300() : .Bolts.Quality = "8.8" : .BasePlate.fy = 235 : .BasePlate.fu = 360
            .BasePlate.width = 500 : .BasePlate.height = 500 : .BasePlate.h_over = 100 : .BasePlate.b_over = 100
            .UseOfStiffeners_yy = False : .UseOfStiffeners_zz = False : .hf = 1500
        End With
        c.LoadCases.Add(New LoadCase_biaxial("LC1", 200, 10, 10, 60, 40))
        c.LoadCases.Add(New LoadCase_biaxial("LC2", 200, 0, 0, 300, 0))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' Uses the same cleat and loads as BeamOnBeam but against a column, so LC2's 600 kN meets the
    ''' same 8 × 47.04 = 376.32 kN of bolts, giving 1.594.
    ''' </summary>
    Shared Function DoubleCleat() As BeamColumnDoubleCleatConnection
        Dim c As New BeamColumnDoubleCleatConnection
        With c.Data
            .Beam = IPE300() : .Column = HEB300() : .Bolts.Quality = "4.6" : Cleat(.LegChannel)
        End With
        c.LoadCases.Add(New LoadCaseV("LC1", 100)) : c.LoadCases.Add(New LoadCaseV("LC2", 600))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' Only the right-hand beam is present (Left_Connection off, no right haunch). LoadCase_10
    ''' takes nine values and only the last two are non-zero; the test divides the last one, 20 or
    ''' 600, by MRd_right, which makes it the moment.
    ''' </summary>
    Shared Function EndPlateBeamColumn() As EndPlateBeamColumnConnection
        Dim c As New EndPlateBeamColumnConnection
        With c.Data
            .Column = HEB300() : .BeamRight = IPE300() : .Left_Connection = False : .Haunch_right = False
            .BoltsRight.Quality = "8.8" : .EndPlateRight.fy = 235 : .EndPlateRight.fu = 360
            .fy_stiff = 235 : .fy_stiff_beam_right = 235
        End With
        c.LoadCases.Add(New LoadCase_10("LC1", 0, 0, 0, 0, 0, 0, 0, 50, 20))
        c.LoadCases.Add(New LoadCase_10("LC2", 0, 0, 0, 0, 0, 0, 0, 300, 600))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' The test divides 50 by Vrd and 20 by Mrd, so in this constructor's order the second value
    ''' after the name is the shear and the third is the moment.
    ''' </summary>
    Shared Function EndPlateBeamSplices() As EndPlateBeamSplicesConnection
        Dim c As New EndPlateBeamSplicesConnection
        With c.Data
            .Beam = IPE300() : .Bolts.Quality = "8.8" : .EndPlate.fy = 235 : .EndPlate.fu = 360 : .degrees = 0
        End With
        c.LoadCases.Add(New LoadCaseMNV("LC1", 0, 50, 20)) : c.LoadCases.Add(New LoadCaseMNV("LC2", 0, 300, 600))
        c.Calculate()
        Return c
    End Function
    ''' <summary>
    ''' Both bolt groups are grade 4.6, so the flange bolts give the 4 × 47.04 kN asserted later;
    ''' 300 kN of shear with 300 kNm of moment is the failing second case.
    ''' </summary>
    Shared Function FlangeWebPlates() As FlangeWebPlatesBeamsConnection
        Dim c As New FlangeWebPlatesBeamsConnection
        With c.Data
            .Beam = IPE300() : .FlangeBolts.Quality = "4.6" : .WebBolts.Quality = "4.6"
            S235(.FlangePlate) : S235(.WebPlate)
        End With
        c.LoadCases.Add(New LoadCaseMNV("LC1", 0, 20, 10)) : c.LoadCases.Add(New LoadCaseMNV("LC2", 0, 300, 300))
        c.Calculate()
        Return c
    End Function

    ' Outputs hold one entry per load case, the first passing and the second failing.
    Shared Sub PassThenFail(outputs As ArrayList)
        ' ComboFails is read by name through CallByName, so one helper serves every outputs class;
        ' a property that does not exist would only fail when the test runs.
        Assert.Equal(2, outputs.Count)
        Assert.False(CBool(CallByName(outputs(0), "ComboFails", CallType.Get)))
        Assert.True(CBool(CallByName(outputs(1), "ComboFails", CallType.Get)))
    End Sub

    <Fact>
    Public Sub BeamColumnPlateChecksEachLoadCase()
        Dim c = BeamColumnPlate()
        PassThenFail(c.Outputs)
        Dim o1 As BeamColumnPlateOutputs = c.Outputs(0), o2 As BeamColumnPlateOutputs = c.Outputs(1)
        Assert.Equal(4 * Fv, o1.BoltsShearStrength, 6)          ' 2 x 2 bolts
        Assert.Equal(100 / 4 / Fv, o1.BoltsShearCapacity, 6)    ' 0.531
        Assert.Equal(400 / 4 / Fv, o2.BoltsShearCapacity, 6)    ' 2.126
        Assert.Equal(235, c.Data.Beam.fy)                       ' strengths restored after the run
        ' Reading 400 rather than 0.4 shows that the value left behind after Calculate is the MPa
        ' one, not the kN/mm² value the bolt formulas use, as in BoltShearTakesStressAreaOrShank.
        Assert.Equal(400, c.Data.Bolts.fub)
    End Sub

    <Fact>
    Public Sub BeamOnBeamChecksEachLoadCase()
        Dim c = BeamOnBeam()
        PassThenFail(c.Outputs)
        Dim o As BeamOnBeamOutputs = c.Outputs(0)
        Assert.Equal(2 * 4 * Fv, o.ShearStrengthMain, 6)        ' two cleats, 2 x 2 bolts each
        ' each cleat 10 x 250 with 2 rows of 22 mm holes: 0.9 * (2500 - 440) / 2500 = 0.742 is below
        ' 235 * 1.25 / 360 = 0.816, so the net section counts (EN 1993-1-1 6.2.5(5), 6.2.6(7)):
        ' Vpl = 2060 * 235 / sqrt(3) = 279.50 kN; the tension-half hole at e2' = 20 lies 125 - 20 = 105
        ' from mid-length, Wpl = 10 * 250^2 / 4 - 22 * 10 * 105 = 133150 -> Mpl = 31290.25 kNmm
        Assert.Equal(2060 * 0.235 / Math.Sqrt(3), o.ShearStrengthAngle, 6)
        ' The first case's 100 kN is split over two cleats, which puts 50 kN on each angle; 50 /
        ' 279.50 = 0.179.
        Assert.Equal(50 / (2060 * 0.235 / Math.Sqrt(3)), o.ShearAngleCapacity, 6)
        Assert.Equal(31290.25, o.MomentStrengthAngle, 6)
    End Sub

    <Fact>
    Public Sub BracingChecksEachLoadCase()
        Dim c = Bracing()
        PassThenFail(c.Outputs)
        Dim o1 As BracingOutputs = c.Outputs(0), o2 As BracingOutputs = c.Outputs(1)
        ' L100x10: A = 100*10 + 90*10 = 1900, Npl = 1900 * 0.235 = 446.5 kN (governs net rupture)
        Assert.Equal(446.5, o1.BraceTensionStrength, 6)
        Assert.Equal(100 / 446.5, o1.BraceTensionCapacity, 6)   ' larger end force |N1| = 100
        Assert.Equal(600 / 446.5, o2.BraceTensionCapacity, 6)
        Assert.Equal(4 * Fv, o1.BoltsShearStrength, 6)
    End Sub

    <Fact>
    Public Sub BracingChsGrossAreaIsTheRing()
        ' Built directly rather than through Bracing so that the angle flags can be cleared and
        ' CHS set; one load case is enough because only the strength is checked.
        Dim c As New BracingConnection
        With c.Data
            .Beam = IPE300() : .Column = HEB300() : .Bolts.Quality = "4.6" : S235(.Plate) : .DuctilityDesign = False
            .Brace.L = False : .Brace.U = False : .Brace.CHS = True : .Brace.d = 100 : .Brace.t = 5 : .Brace.fy = 235 : .Brace.fu = 500
        End With
        c.LoadCases.Add(New LoadCaseN("LC1", 100, 0))
        c.Calculate()
        ' CHS 100 x 5: A = pi/4 (100^2 - 90^2) = 1492.3 mm2, Npl = 1492.3 x 0.235 = 350.7 kN (governs
        ' net rupture 0.9 x (1492.3 - 2 x 2 x 5 x d0) x 0.5 / 1.25).
        Assert.Equal(Math.PI / 4 * (100 ^ 2 - 90 ^ 2) * 0.235, CType(c.Outputs(0), BracingOutputs).BraceTensionStrength, 6)
    End Sub

    <Fact>
    Public Sub ColumnBasePlateBiaxialGivesInteractionPoints()
        Dim c = ColumnBasePlate()
        PassThenFail(c.Outputs)
        ' There is one interaction diagram per load case, each with its own list of points.
        Assert.Equal(2, c.PointsToPlot.Count)
        ' Full compression, no bolt in tension: N = Aeff * fjd (6.2.5, 6.2.8.2).
        ' Footing 1000 x 1000 under a 500 x 500 plate: alpha = 2, fjd = 2/3 * 2 * 20 / 1.5 = 17.78 MPa,
        ' c = 20 * sqrt(235 / (3 * 17.78)) = 41.98 mm; HEB300 T-stubs: 2 * (300 + 2c)(19 + 2c) + (262 - 2c)(11 + 2c)
        Dim fjd As Double = 2 / 3 * 2 * 20 / 1.5, cw As Double = 20 * Math.Sqrt(235 / (3 * fjd))
        ' With c = 41.98, the flange T-stubs are (383.96 × 102.96) each and the web strip is
        ' (178.04 × 94.96), about 95 980 mm² in all, so maxN = 95 980 × 17.78 / 1000 ≈ 1706 kN;
        ' the division turns N into kN, and precision 0 compares whole kN.
        Dim aeff As Double = 2 * (300 + 2 * cw) * (19 + 2 * cw) + (262 - 2 * cw) * (11 + 2 * cw)
        For Each p As InteractionDiagramValues In c.PointsToPlot
            Assert.Equal(aeff * fjd / 1000, p.maxN, 0)
            Assert.True(p.points1.Count > 10)
        Next
        Dim o1 As ColumnBasePlateOutputs = c.Outputs(0), o2 As ColumnBasePlateOutputs = c.Outputs(1)
        Assert.True(o1.MomentyStrength > 0 And o1.MomentzStrength > 0)   ' strengths keep the sign of the loads
        ' 300 about one axis with N = 200 falls outside the diagram, which is the failing second
        ' case seen from the moment side.
        Assert.True(o2.MomentyCapacity > 1)
        ' Anchors in tension at the resistance state carry their whole FtRd = 0.9 fub As / 1.25, so the
        ' shear-tension ratio is Fv/FvRd + 1/1.4: 8 M20 8.8, FvRd = 0.85 * 0.6 * 0.8 * 245 / 1.25.
        Assert.Equal(Math.Sqrt(10 ^ 2 + 10 ^ 2) / 8 / (0.51 * 0.8 * 245 / 1.25) + 1 / 1.4, o1.BoltInteractionCapacity, 6)
    End Sub

    <Fact>
    Public Sub DoubleCleatChecksEachLoadCase()
        Dim c = DoubleCleat()
        PassThenFail(c.Outputs)
        Dim o1 As BeamColumnDoubleCleatOutputs = c.Outputs(0), o2 As BeamColumnDoubleCleatOutputs = c.Outputs(1)
        ' Two cleats of four bolts give 8 × 47.04 = 376.32 kN, and LC2's 600 kN gives 600 / 376.32
        ' = 1.594.
        Assert.Equal(2 * 4 * Fv, o1.ShearStrengthColumn, 6)
        Assert.Equal(600 / (8 * Fv), o2.ShearColumnCapacity, 6)
    End Sub

    <Fact>
    Public Sub EndPlateBeamColumnChecksEachLoadCase()
        Dim c = EndPlateBeamColumn()
        PassThenFail(c.Outputs)
        Dim o1 As EndPlateBeamColumnOutputs = c.Outputs(0), o2 As EndPlateBeamColumnOutputs = c.Outputs(1)
        ' MRd_right is taken from the output and not computed again, so these lines only check
        ' that each ratio is the case moment, 20 or 600 kNm, divided by it.
        Assert.Equal(20 / o1.MRd_right, o1.Moment_Capacity_right, 6)
        Assert.Equal(600 / o2.MRd_right, o2.Moment_Capacity_right, 6)
        ' 5.2.3: full strength when MjRd >= Mpl,Rd of the beam (628.4e3 * 235 = 147.7 kNm) and of 2 columns
        Dim full = o1.MRd_right >= 628400 * 0.235 / 1000
        ' The expected class is worked out from the result itself, so the check holds on either
        ' side of 147.67 kNm (628400 mm³ × 0.235 kN/mm² = 147 674 kNmm).
        Assert.Equal(If(full, StrengthClass.FullStrength, StrengthClass.PartialStrength), o1.StrengthClass_right)
    End Sub

    <Fact>
    Public Sub EndPlateBeamSplicesChecksEachLoadCase()
        Dim c = EndPlateBeamSplices()
        PassThenFail(c.Outputs)
        Dim o1 As EndPlateBeamSplicesOutputs = c.Outputs(0), o2 As EndPlateBeamSplicesOutputs = c.Outputs(1)
        ' Mrd and Vrd come from the output; the checks confirm that each capacity is the load over
        ' the resistance for 20 kNm and 50 kN, while LC2's 600 kNm only has to exceed its
        ' resistance.
        Assert.Equal(20 / o1.Mrd, o1.MomentCapacity, 6)
        Assert.True(o2.MomentCapacity > 1)
        Assert.Equal(50 / o1.Vrd, o1.ShearCapacity, 6)
    End Sub

    <Fact>
    Public Sub FlangeWebPlatesChecksEachLoadCase()
        Dim c = FlangeWebPlates()
        PassThenFail(c.Outputs)
        Dim o As FlangeWebPlatesBeamsOutputs = c.Outputs(0)
        Assert.Equal(4 * Fv, o.FlangeBoltsShearStrength, 6)     ' flange plate 2 x 2 bolts
    End Sub

    ''' <summary>
    ''' Serialising both sides turns a deep comparison of two object graphs into a comparison of
    ''' byte arrays: equal bytes mean every serialised field matched, in the same order.
    ''' </summary>
    Shared Function Bytes(o As Object) As Byte()
        Using m As New MemoryStream
            Call New BinaryFormatter().Serialize(m, o)
            Return m.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub EachConnectionSavesAndOpensEqual()
        ' One temporary file serves all eight connection types; each Save overwrites it before the
        ' matching loader opens it.
        Dim f As String = Path.GetTempFileName()
        Dim a1 = BeamColumnPlate(), b1 As BeamColumnPlateConnection = Nothing
        ' Open fills its ByRef argument, so b1 starts as Nothing and holds the loaded connection
        ' afterwards. Equal bytes show the file keeps the calculated results as well as the
        ' inputs.
        Call New BeamColumnPlateFileExporter().Save(f, a1) : Call New BeamColumnPlateFileLoader().Open(f, b1)
        Assert.Equal(Bytes(a1), Bytes(b1))
        Dim a2 = BeamOnBeam(), b2 As BeamOnBeamConnection = Nothing
        Call New BeamOnBeamFileExporter().Save(f, a2) : Call New BeamOnBeamFileLoader().Open(f, b2)
        Assert.Equal(Bytes(a2), Bytes(b2))
        Dim a3 = Bracing(), b3 As BracingConnection = Nothing
        Call New BracingFileExporter().Save(f, a3) : Call New BracingFileLoader().Open(f, b3)
        Assert.Equal(Bytes(a3), Bytes(b3))
        Dim a4 = ColumnBasePlate(), b4 As ColumnBasePlateConnection = Nothing
        Call New ColumnBasePlateFileExporter().Save(f, a4) : Call New ColumnBasePlateFileLoader().Open(f, b4)
        Assert.Equal(Bytes(a4), Bytes(b4))
        Dim a5 = DoubleCleat(), b5 As BeamColumnDoubleCleatConnection = Nothing
        Call New BeamColumnDoubleCleatFileExporter().Save(f, a5) : Call New BeamColumnDoubleCleatFileLoader().Open(f, b5)
        Assert.Equal(Bytes(a5), Bytes(b5))
        Dim a6 = EndPlateBeamColumn(), b6 As EndPlateBeamColumnConnection = Nothing
        Call New EndPlateBeamColumnFileExporter().Save(f, a6) : Call New EndPlateBeamColumnFileLoader().Open(f, b6)
        Assert.Equal(Bytes(a6), Bytes(b6))
        Dim a7 = EndPlateBeamSplices(), b7 As EndPlateBeamSplicesConnection = Nothing
        Call New EndPlateBeamSplicesFileExporter().Save(f, a7) : Call New EndPlateBeamSplicesFileLoader().Open(f, b7)
        Assert.Equal(Bytes(a7), Bytes(b7))
        Dim a8 = FlangeWebPlates(), b8 As FlangeWebPlatesBeamsConnection = Nothing
        Call New FlangeWebPlatesBeamsFileExporter().Save(f, a8) : Call New FlangeWebPlatesBeamsFileLoader().Open(f, b8)
        Assert.Equal(Bytes(a8), Bytes(b8))
        ' The outputs survive the round trip too: both calculated load cases come back.
        Assert.Equal(2, b8.Outputs.Count)
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub AFailedSaveOrOpenLeavesTheFileFreeToSaveAgain()
        ' b is passed ByRef to every Open below, so after each call its being Nothing or not shows
        ' whether that open produced a connection.
        Dim f As String = Path.GetTempFileName(), b As BracingConnection = Nothing
        ' Both calls have to fail; the later saves to the same path then show that neither failure
        ' left the file held.
        Assert.ThrowsAny(Of Exception)(Sub() Call New BracingFileExporter().Save(f, New Diagnostics.Stopwatch()))
        Assert.ThrowsAny(Of Exception)(Sub() Call New BracingFileLoader().Open(f, b))
        ' A saved connection holds only project types, ArrayLists and PointFs: a file that also names
        ' another framework type (here a System.Version among the load cases) is refused unread.
        Dim c = Bracing() : c.LoadCases.Add(New Version(1, 2))
        Call New BracingFileExporter().Save(f, c)
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() Call New BracingFileLoader().Open(f, b))
        ' The refused file leaves b as Nothing rather than half filled.
        Assert.Null(b)
        ' An ordinary save over the refused file then opens, so the failed open did not keep the
        ' file.
        Call New BracingFileExporter().Save(f, Bracing()) : Call New BracingFileLoader().Open(f, b)
        Assert.NotNull(b)
        ' Opening only reads, so a read-only file, or one held open for reading elsewhere, opens too.
        b = Nothing
        Using File.OpenRead(f)
            Call New BracingFileLoader().Open(f, b)
        End Using
        Assert.NotNull(b)
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub EuroProLoaderReadsBinaryTable()
        Dim name As String = "test_sections.pro"
        ' EuroProLoader is handed only the file name, so the file is written under
        ' Application.StartupPath, as in FileLoadersTests.
        Using w As New BinaryWriter(File.Create(Path.Combine(Application.StartupPath, name)))
            w.Write(New String(" "c, 40).ToCharArray()) : w.Write(7.0F) : w.Write(3.0F) : w.Write(2.0F) ' version 7, mm -> m, 2 shapes
            ' The header is 40 + 3 × 4 + 68 = 120 bytes before the first record.
            w.Write(New String(" "c, 68).ToCharArray())
            For Each s In {New Object() {"IPE300", "I ", New Single() {300, 150, 10.7, 7.1, 25.7, 5381}},
                           New Object() {"L100X10", "L ", New Single() {100, 100, 0, 10, 22, 1920}}}
                ' Each record starts with 40 one-byte characters: a 36-character name, the
                ' two-character type code and two spaces.
                w.Write((CStr(s(0)).PadRight(36) & CStr(s(1)) & "  ").ToCharArray())
                ' v holds 20 values; the six given ones fill the first slots and the rest stay
                ' zero, so each record is 40 + 80 = 120 bytes.
                Dim v(19) As Single
                CType(s(2), Single()).CopyTo(v, 0)
                For Each x In v : w.Write(x) : Next
            Next
        End Using
        Dim loader As New EuroProLoader(name)
        loader.Load()
        Assert.Equal(2, loader.Sections.Count)
        Dim i As SectionType = loader.Sections("IPE300"), l As SectionType = loader.Sections("L100X10")
        ' The type code sets SH: "I " gives 1 and, further down, "L " gives 4.
        Assert.Equal(1, i.SH)
        Assert.Equal(0.3F, i.D, 5) : Assert.Equal(0.0107F, i.TF, 5) : Assert.Equal(0.0071F, i.TW, 5)
        Assert.Equal(5381.0F, i.A, 1)                                    ' areas are not scaled
        Assert.Equal(4, l.SH)
        Assert.Equal(0.1F, l.B, 5) : Assert.Equal(0.01F, l.T, 5)
    End Sub

    <Fact>
    Public Sub HaspHandlerReportsNoKey()
        Dim t, p, v As Integer, msg As String = Nothing
        ' With no key attached, both GetStatus and ReadBlock raise HaspHandlerException rather
        ' than returning a status.
        Dim ex = Assert.Throws(Of HaspHandlerException)(Sub() Call New HaspHandler(1, 2).GetStatus(t, p, v, msg))
        Assert.Equal("No HASP found", ex.Message)
        Assert.Throws(Of HaspHandlerException)(Function() New HaspHandler(1, 2).ReadBlock())
    End Sub

    <Fact>
    Public Sub InteractionDialogDrawsGivenPoints()
        Dim item As New InteractionDiagramValues
        item.points1 = New ArrayList From {New PointF(0, 1000), New PointF(100, 500), New PointF(0, 0)}
        ' Both lists are one and the same, so each curve traces the triangle (0, 1000), (100,
        ' 500), (0, 0), with M along x and N along y.
        item.points2 = item.points1
        item.maxN = 1000 : item.maxMy = 100 : item.N = 100 : item.My = 50
        Dim f As New FunctionPlotting.Form1
        f.LoadCases = New ArrayList From {New LoadCase_biaxial("LC1", 100, 0, 0, 50, 0)}
        f.PointsToPlot = New ArrayList From {item}
        Try
            ' The form is shown and DoEvents is run so that PictureBox1's image is painted before
            ' any pixel is read; Finally closes it even when an assertion fails.
            f.Show()
            Application.DoEvents()
            Dim bmp = CType(CType(f.Controls.Find("PictureBox1", True)(0), PictureBox).Image, Bitmap)
            Dim blue = Function(x As Single, y As Single) As Boolean
                           ' ToDevice maps a diagram point to pixel coordinates, and the 3 × 3
                           ' neighbourhood allows for the line being drawn one pixel away from the
                           ' computed point.
                           Dim p = f.ToDevice(x, y)
                           For dx = -1 To 1
                               For dy = -1 To 1
                                   If bmp.GetPixel(CInt(p.X) + dx, CInt(p.Y) + dy).ToArgb() = Color.Blue.ToArgb() Then Return True
                               Next
                           Next
                           Return False
                       End Function
            Assert.True(blue(50, 750))      ' on the segment (0,1000)-(100,500)
            Assert.True(blue(50, 250))      ' on the segment (100,500)-(0,0)
            Assert.False(blue(25, 600))     ' between them
        Finally
            f.Close()
        End Try
    End Sub
End Class

' Rules the calculations rest on.
Public Class LibraryRulesTests
    <Fact>
    Public Sub BoltSpacingAndWeldLimits()
        ' Table 3.3 with d0 = 22, t = 10: e >= 26.4, e <= max(12t, 150) = 150; p1 >= 48.4, p2 >= 52.8, p <= min(14t, 200) = 140
        Assert.Null(GeneralMethods.Check_e1(30, 10, 22, False))
        ' A passing value returns Nothing and a failing one returns a message ending in the limit,
        ' which the EndsWith checks read: 26 is below 1.2 × 22 = 26.4.
        Assert.EndsWith("26.4", GeneralMethods.Check_e1(26, 10, 22, False))
        Assert.EndsWith("150", GeneralMethods.Check_e2(151, 10, 22, False))
        Assert.EndsWith("48.4", GeneralMethods.Check_p1(48, 10, 22, False))
        ' With True as the last argument, 141 is reported against 14 × 10 = 140, the smaller of
        ' 14t and 200.
        Assert.EndsWith("140", GeneralMethods.Check_p1(141, 10, 22, True))
        Assert.EndsWith("52.8", GeneralMethods.Check_p2(52, 10, 22, False))
        ' fillet throat 3 <= a <= 0.7 t
        Assert.Null(GeneralMethods.Check_weld(5, 10, False))
        ' Check_weld takes the throat and the thickness: 2.5 is below the 3 mm floor, and 7.5 is
        ' above 0.7 × 10 = 7.
        Assert.EndsWith("3", GeneralMethods.Check_weld(2.5, 10, False))
        Assert.EndsWith("7", GeneralMethods.Check_weld(7.5, 10, False))
        ' e1 = 20 too small, p2 = 40 too small; turned 90 degrees, e2 = 20 and p1 = 40 are the faults
        Dim errs = GeneralMethods.GetErrors_BoltsOnPlate(30, 20, 40, 40, 60, 40, 20, 22, 10, False, True, True, True)
        Assert.Equal(2, errs.Count)
        Assert.Contains("parallel", CStr(errs(0))) : Assert.Contains("normal", CStr(errs(1)))
        ' Only the last argument differs between the two calls. With True the errors name the
        ' parallel and then the normal direction; with False they name the normal direction and
        ' then the p1 limit 2.2 × 22 = 48.4.
        errs = GeneralMethods.GetErrors_BoltsOnPlate(30, 20, 40, 40, 60, 40, 20, 22, 10, False, True, True, False)
        Assert.Equal(2, errs.Count)
        Assert.Contains("normal", CStr(errs(0))) : Assert.EndsWith("48.4", CStr(errs(1)))
    End Sub

    <Theory>
    <InlineData("4.6", 240.0, 400.0)>
    <InlineData("4.8", 320.0, 400.0)>
    <InlineData("5.6", 300.0, 500.0)>
    <InlineData("5.8", 400.0, 500.0)>
    <InlineData("6.8", 480.0, 600.0)>
    <InlineData("8.8", 640.0, 800.0)>
    <InlineData("10.9", 900.0, 1000.0)>
    Public Sub BoltGradeGivesTable31Strengths(grade As String, fyb As Double, fub As Double)
        Dim b As New Boltvalues
        b.Quality = grade
        ' Setting Quality alone fills both values, and the yield is the grade's second figure
        ' times a tenth of fub: 8.8 gives 800 × 0.8 = 640, and 10.9 gives 1000 × 0.9 = 900.
        Assert.Equal(fyb, b.fyb) : Assert.Equal(fub, b.fub)
    End Sub

    <Fact>
    Public Sub BoltSizeGivesDimensionsUnlessCustom()
        Dim b As New Boltvalues
        b.Type = "M20"
        ' M20 fills d = 20, d0 = 22 (a 2 mm clearance) and a stress area of 245; BoltArea is the
        ' shank, π × 10² = 314.16.
        Assert.Equal(20, b.d) : Assert.Equal(22, b.d0) : Assert.Equal(245, b.BoltEffectiveArea)
        Assert.Equal(Math.PI * 100, b.BoltArea, 6)
        b.OversizeHoles = True
        Assert.Equal(24, b.d0)                       ' EN 1090-2 oversize clearance 4 mm for M16-M22
        b.Type = "M30" : b.OversizeHoles = False
        Assert.Equal(33, b.d0) : Assert.Equal(561, b.BoltEffectiveArea)
        ' With CustomDims set, neither Type nor Quality overwrites the stored values: d stays at
        ' the 30 from M30, and fub reads 800 rather than the 1000 that 10.9 gives in the theory
        ' above.
        b.CustomDims = True : b.Type = "M12" : b.Quality = "10.9"
        Assert.Equal(30, b.d) : Assert.Equal(800, b.fub)
        Dim c As New Boltvalues
        ' CopyTo carries Type, d and the CustomDims flag across to the new bolt.
        b.CopyTo(c)
        Assert.Equal("M12", c.Type) : Assert.Equal(30, c.d) : Assert.True(c.CustomDims)
    End Sub

    <Fact>
    Public Sub BoltShearTakesStressAreaOrShank()
        Dim b As New Boltvalues
        ' fub is divided by 1000 by hand to give kN/mm². With UseAs the area is the 245 stress
        ' area, giving 47.04 kN; without it the shank π × 10² = 314.16 gives 60.32 kN.
        b.Type = "M20" : b.Quality = "4.6" : b.fub /= 1000
        b.UseAs = True
        Assert.Equal(0.6 * 0.4 * 245 / 1.25, GeneralMethods.BoltShearStrength(b, 1.25), 9)
        b.UseAs = False
        Assert.Equal(0.6 * 0.4 * Math.PI * 100 / 1.25, GeneralMethods.BoltShearStrength(b, 1.25), 9)
    End Sub

    <Fact>
    Public Sub FilletAndBlockTearing()
        ' 4.5.3.2 S235: beta_w = 0.8, fu/(beta_w gM2) = 0.36 kN/mm2; sqrt(0.1^2 + 3(0.1^2 + 0.05^2)) = 0.2179
        Dim s1, c1, s2, c2 As Double
        ' The four ByRef results are a strength and a ratio for each of the two weld checks: s1 =
        ' 0.36 / (0.8 × 1.25) = 0.36, and c1 = 0.2179 / 0.36 = 0.605.
        GeneralMethods.CheckFillet(0.235, 0.36, 0.1, 0.1, 0.05, 1.25, s1, c1, s2, c2)
        Assert.Equal(0.36, s1, 9) : Assert.Equal(Math.Sqrt(0.0475) / 0.36, c1, 9)
        ' sigma_perp 0.1 against 0.9 fu / gM2 = 0.9 * 0.36 / 1.25 = 0.2592 (not fu / gM2 = 0.288)
        Assert.Equal(0.2592, s2, 9) : Assert.Equal(0.1 / 0.2592, c2, 9)
        ' 3.10.2: fu Ant / gM2 + fy Anv / (sqrt3 gM0), eccentric half the tension term
        Assert.Equal(0.36 * 500 / 1.25 + 0.235 * 1000 / Math.Sqrt(3), GeneralMethods.DivulsionStrength(True, 500, 1000, 0.235, 0.36, 1, 1.25), 9)
        ' With True the strength is 144 + 135.68 = 279.68 kN; with False the tension term is
        ' halved, giving 72 + 135.68 = 207.68 kN.
        Assert.Equal(0.5 * 0.36 * 500 / 1.25 + 0.235 * 1000 / Math.Sqrt(3), GeneralMethods.DivulsionStrength(False, 500, 1000, 0.235, 0.36, 1, 1.25), 9)
    End Sub

    <Fact>
    Public Sub BaseplateBoltBearingTakesEachGroupsOwnOuterColumns()
        ' Table 3.4, one row of two M20 8.8 bolts (d0 = 22) beside or below, none above: both are
        ' outer ones, k1 = min(2.8 * 30 / 22 - 1.7, 2.5) = 2.118 (e1 = e1tonos = 30); the row is the
        ' end row, alfb = 40 / 66 = 0.606. 2 * 2.118 * 0.606 * 360 * 20 * 10 / 1.25 = 147 887.6 N
        ' (161 216.5 with the second bolt taken as an inner one, k1 = 2.5).
        Dim k1 As Double = 2.8 * 30 / 22 - 1.7, ab As Double = 40 / 66
        Assert.Equal(147887.603, 2 * k1 * ab * 360 * 20 * 10 / 1.25, 3)
        ' The same two-bolt row is placed first beside and then below, with the other groups
        ' empty, and both placements have to give the outer-bolt value.
        For Each below In {False, True}
            Dim p As New BaseplateBoltsvalues
            p.width = 200 : p.e1 = 30 : p.e1tonos = 30 : p.e2tonosbelow = 40
            p.RowsUp = 0 : p.ColumnsUp = 0
            p.RowsBeside = If(below, 0, 1) : p.ColumnsBeside = If(below, 0, 2)
            p.RowsBelow = If(below, 1, 0) : p.ColumnsBelow = If(below, 2, 0)
            Assert.Equal(2 * k1 * ab * 360 * 20 * 10 / 1.25, GeneralMethods.BearingStrengthBoltGroup(p, New Boltvalues, 50, 1.25, 10, 20, 360, 360, New Double() {0}), 6)
        Next
    End Sub

    <Fact>
    Public Sub BearingAreaUnderBasePlate()
        ' HEB300 walls, c = 0, plate 500 x 500 centred: whole I = 2*300*19 + 262*11 = 14282 mm2
        Dim all As New Biaxial.SectionCalculation(0, -1000, 0, 1, 300, 300, 19, 11, False, False, 20, 0, 1, 1000, 500, 500, 250, 250, 0.02, 100, 100)
        Assert.Equal(14282, all.CompressionArea, 6) : Assert.Equal(0, all.Iz, 6)
        ' neutral axis v = 0: Mz > 0 keeps v > 0, half the area, Iz = -(2*19*150*75 + 262*5.5*2.75)
        Dim up As New Biaxial.SectionCalculation(0, 0, 0, 1, 300, 300, 19, 11, False, False, 20, 0, 1, 1000, 500, 500, 250, 250, 0.02, 100, 100)
        Assert.Equal(7141, up.CompressionArea, 6) : Assert.Equal(-431462.75, up.Iz, 4)
        ' Flipping the sign argument from 1 to −1 compresses the other half and mirrors Iz to +431
        ' 462.75 (427 500 from the flanges plus 3 962.75 from the web).
        Dim down As New Biaxial.SectionCalculation(0, 0, 0, 1, 300, 300, 19, 11, False, False, 20, 0, -1, 1000, 500, 500, 250, 250, 0.02, 100, 100)
        Assert.Equal(431462.75, down.Iz, 4)
        ' a wide c is clipped to the plate: the whole 500 x 500 plate bears
        Dim wide As New Biaxial.SectionCalculation(0, -1000, 1000, 1, 300, 300, 19, 11, False, False, 20, 0, 1, 1000, 500, 500, 250, 250, 0.02, 100, 100)
        ' A c of 1000 reaches past every plate edge, so the area stops at the plate's 250 000 mm².
        Assert.Equal(250000, wide.CompressionArea, 6)
    End Sub

    <Fact>
    Public Sub ParabolicStressesOnARectangleGiveTheForceAndMoments()
        ' 2 x 3 rectangle under strain a1 + a2 y + a3 z: two Gauss points a side integrate these cubics exactly
        Dim a1 = -0.001, a2 = -0.0002, a3 = 0.0003, bR = 20.0, e = -0.002, want(2) As Double
        For Each y In {1 - 1 / Math.Sqrt(3), 1 + 1 / Math.Sqrt(3)}
            For Each z In {2.5 - 1.5 / Math.Sqrt(3), 2.5 + 1.5 / Math.Sqrt(3)}
                ' The factor 1.5 is each point's Gauss weight, the half-widths 1 × 1.5. The stress
                ' bR (2ε/e − ε²/e²) is a parabola that reaches bR at ε = e.
                Dim eps = a1 + a2 * y + a3 * z, s = 1.5 * (2 * bR / e * eps - bR / (e * e) * eps * eps)
                want(0) += s : want(1) += s * y : want(2) += s * z
            Next
        Next
        ' The corner lists trace y from 0 to 2 and z from 1 to 4, the region the Gauss points
        ' sample. CalculateSp is compared as the force, then ∫σy, then ∫σz.
        Dim got = New Biaxial.Beam(New Double() {0, 2, 2, 0}, New Double() {1, 1, 4, 4}, a1, a2, a3, 4, bR).CalculateSp()
        For k = 0 To 2 : Assert.Equal(want(k), got(k), 9) : Next
    End Sub
End Class
