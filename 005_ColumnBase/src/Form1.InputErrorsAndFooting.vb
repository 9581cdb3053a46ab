' Checks the base-plate connection data for input errors and lays out the form. It also centres
' the plate on its footing and sizes the footing from the load cases. All of it works on the
' shared Connection.Data object. GetInputErrors rebuilds the InputErrors1 list and calls
' ShowInputErrors or HideInputErrors when the list and ShowErrors disagree; both of those flip
' ShowErrors and start Timer1. PlaceFooting and the Button5 handler commit text-box values through
' their bindings, then set DataChanged and issue the Draw command in that order. Bolt4 adds bolt
' outlines to a DXF export, and the Transform pair turns a point a quarter turn about a centre.
#Region " Imports "

Imports Tao.OpenGL
Imports Tao.Platform.Windows
Imports DXF
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Imports System.Math
Imports UILibrary
Imports EvlaVo.GeneralMethods

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Fields "

    ''' <summary>
    ''' Set to True just before each Draw command in this file, after the data has been committed.
    ''' </summary>
    Private DataChanged As Boolean
    ''' <summary>
    ''' Starting width handed over when Timer1 is started: 340 when hiding the error tab, 0 when
    ''' showing it.
    ''' </summary>
    Private errorPanelWidth As Integer
    ''' <summary>
    ''' Whether the error tab is currently shown; GetInputErrors reads it so that it only shows or
    ''' hides the tab on a change of state.
    ''' </summary>
    Private ShowErrors As Boolean
    ''' <summary>
    ''' Sized and placed in screen coordinates by SetGroupBoxesPosition, under the load-case grid in
    ''' the right-hand panel.
    ''' </summary>
    Private DrawForm As TaoForm

#End Region '		Fields

#Region " Private Methods "

    ''' <summary>
    ''' Adds three rectangles in colour 74, all centred on y and stacked towards smaller x, starting
    ''' from the point (x, y). The first is t_rodela long and d_bolt + 17 high, the second t_nut
    ''' long and d_bolt + 8 high, and the last a fixed 25 long and d_bolt high. With d_bolt = 20, y
    ''' = 0 and t_rodela = 4, the first rectangle spans x-4..x and y -18.5..18.5. The second then
    ''' starts at x - 4.
    ''' </summary>
    Private Sub Bolt4(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)

        ' The same DXFData object is reused for each rectangle, so Clear runs before each one is
        ' filled in.
        Dim box As New DXFData

        'λαιμός			
        box.Clear()
        box.color = 74
        box.point.x = x
        box.point.y = y - (d_bolt + 17#) / 2.0#
        box.point1.x = x - t_rodela
        box.point1.y = y + (d_bolt + 17#) / 2.0#
        vDXF.AddRectangle(box)

        'παξιμάδι
        box.Clear()
        box.color = 74
        box.point.x = x - t_rodela
        box.point.y = y - (d_bolt + 8#) / 2.0#
        box.point1.x = x - t_rodela - t_nut
        box.point1.y = y + (d_bolt + 8#) / 2.0#
        vDXF.AddRectangle(box)

        'κεφάλι
        box.Clear()
        box.color = 74
        box.point.x = x - t_rodela - t_nut
        box.point.y = y - d_bolt / 2.0#
        box.point1.x = x - t_rodela - t_nut - 25.0#
        box.point1.y = y + d_bolt / 2.0#
        vDXF.AddRectangle(box)

    End Sub

    ''' <summary>
    ''' Transform_x and Transform_y together turn the point (xp, yp) a quarter turn
    ''' counter-clockwise about the centre (xc, yc). Both must get the same four arguments. With
    ''' centre (0, 0), the point (1, 0) goes to (0, 1), and (0, 1) goes to (-1, 0).
    ''' </summary>
    Private Function Transform_x(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double

        Return -(yp - yc) + xc

    End Function
    Private Function Transform_y(ByVal xp As Double, ByVal yp As Double, ByVal xc As Double, ByVal yc As Double) As Double

        Return xp - xc + yc

    End Function

    ''' <summary>
    ''' Rebuilds InputErrors1.Lines from Connection.Data. Each Check_e1, Check_e2 and Check_weld
    ''' call returns Nothing when its test passes, and otherwise returns text that gets a bracketed
    ''' tag naming the place. The empty or non-empty result then decides whether the error tab is
    ''' shown, and LoadValues refreshes the list every time.
    ''' </summary>
    Private Sub GetInputErrors()

        Dim Data As EvlaVo.ColumnBasePlateData = Connection.Data
        Dim e2, e2tonos, tstb, tsf, tsc As Double
        Dim ErrorText, e2Text, e2primeText, siderightWeld, sidecolumnflangeWeld, sideplateWeld As String
        Dim sig_over, f_concrete As Double

        InputErrors1.Lines = New ArrayList
        InputErrors1.Lines.Clear()
        'tstb is the length of the beam web stiffener from the center of the web
        tstb = Data.Column.h / Math.Sin(Math.PI * Data.degreesxz / 180)
        ' Dividing by the sine of the angle in degrees gives the slanted length: at 90 degrees the
        ' sine is 1 and the dimension is unchanged, while at 30 degrees it is doubled.
        tsf = Data.Column.tf / Math.Sin(Math.PI * Data.degreesxz / 180)
        'tsc is the length of the column web stiffener from the center of the flange
        tsc = Data.Column.b / Math.Sin(Math.PI * Data.degreesxy / 180)

        e2Text = "[e2]"
        e2primeText = "[e2']"

        If (LanguageIsGreek) Then
            siderightWeld = "[μεταξύ κορμού δοκού-ενισχ. ελάσματος δεξιά]"
        Else
            siderightWeld = "[beam web-stiffener weld right]"
        End If
        If (LanguageIsGreek) Then
            sidecolumnflangeWeld = "[μεταξύ πέλματος υποστυλώματος-ενισχ. ελάσματος]"
        Else
            sidecolumnflangeWeld = "[column flange-stiffener]"
        End If
        If (LanguageIsGreek) Then
            sideplateWeld = "[μεταξύ πλάκας ελάσματος]"
        Else
            sideplateWeld = "[between base plate and stiffener]"
        End If

        ' The distance checked depends on where bolts exist. An up group (rows × columns ≥ 1) uses
        ' e2up directly. Failing that, a beside group adds h_over and the slanted flange thickness
        ' to e2beside. Otherwise h_over and the slanted column depth are added to e2below.
        If (Data.BasePlate.RowsUp * Data.BasePlate.ColumnsUp >= 1) Then
            e2 = Data.BasePlate.e2up
        ElseIf (Data.BasePlate.RowsBeside * Data.BasePlate.ColumnsBeside >= 1) Then
            e2 = Data.BasePlate.h_over + tsf + Data.BasePlate.e2beside
        Else
            e2 = Data.BasePlate.h_over + tstb + Data.BasePlate.e2below
        End If

        ' The e2 distance goes to Check_e1, and e1 later goes to Check_e2. All of them use the
        ' plate thickness and the bolt hole diameter d0.
        ErrorText = Check_e1(e2, Data.BasePlate.thickness, Data.Bolts.d0, LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            InputErrors1.Lines.Add(ErrorText + e2Text)
        End If

        ' Mirrors the e2 selection for the opposite edge, checking the below group first. The
        ' beside and up cases measure from the plate height minus h_over and the slanted depth.
        If (Data.BasePlate.RowsBelow * Data.BasePlate.ColumnsBelow >= 1) Then
            e2tonos = Data.BasePlate.e2tonosbelow
        ElseIf (Data.BasePlate.RowsBeside * Data.BasePlate.ColumnsBeside >= 1) Then
            e2tonos = Data.BasePlate.height - Data.BasePlate.h_over - tstb + tsf + Data.BasePlate.e2tonosbeside
        Else
            e2tonos = Data.BasePlate.height - Data.BasePlate.h_over - tstb + tstb + Data.BasePlate.e2tonosup
        End If
        ErrorText = Check_e1(e2tonos, Data.BasePlate.thickness, Data.Bolts.d0, LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            InputErrors1.Lines.Add(ErrorText + e2primeText)
        End If

        ErrorText = Check_e2(Data.BasePlate.e1, Data.BasePlate.thickness, Data.Bolts.d0, LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            InputErrors1.Lines.Add(ErrorText)
        End If

        ErrorText = Check_e2(Data.BasePlate.e1tonos, Data.BasePlate.thickness, Data.Bolts.d0, LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            InputErrors1.Lines.Add(ErrorText)
        End If

        ' The stiffener welds are only checked when yy stiffeners are used. Each weld size is
        ' tested against the thinner of the two parts it joins.
        If Data.UseOfStiffeners_yy Then
            ErrorText = Check_weld(Data.ast_flange, Math.Min(Data.tst, Data.Column.tf), LanguageIsGreek)
            If (ErrorText IsNot Nothing) Then
                InputErrors1.Lines.Add(ErrorText + sidecolumnflangeWeld)
            End If
            ErrorText = Check_weld(Data.ast_plate, Math.Min(Data.BasePlate.thickness, Data.tst), LanguageIsGreek)
            If (ErrorText IsNot Nothing) Then
                InputErrors1.Lines.Add(ErrorText + sideplateWeld)
            End If
        End If

        ErrorText = Check_weld(Data.afl, Math.Min(Data.BasePlate.thickness, Data.Column.tf), LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add(ErrorText + "[πέλματος]")
            Else
                InputErrors1.Lines.Add(ErrorText + "[flange]")
            End If
        End If

        ErrorText = Check_weld(Data.aw, Math.Min(Data.BasePlate.thickness, Data.Column.tw), LanguageIsGreek)
        If (ErrorText IsNot Nothing) Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add(ErrorText + "[κορμού]")
            Else
                InputErrors1.Lines.Add(ErrorText + "[web]")
            End If
        End If


        ' A plate 400 × 300 allows grout up to 60, since 0.2 × 300 = 60.
        If Data.tg > 0.2 * Math.Min(Data.BasePlate.height, Data.BasePlate.width) Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add("Πάχος τσιμεντοκονίας > 0.2 ελάχιστου πλάτους πλάκας έδρασης")
            Else
                InputErrors1.Lines.Add("Grout thickness > 0.2 of the smallest width of base plate")
            End If
        End If

        ' Each quality string is cut to two characters starting at index 1, and that text is
        ' converted to a number. A string too short for that makes Substring throw.
        sig_over = Data.GroutQuality.Substring(1, 2)
        f_concrete = Data.ConcreteQuality.Substring(1, 2)

        ' Over 50 of grout, a grade below the footing's is reported. Otherwise, a grout strength
        ' below a fifth of the concrete's is reported. The two messages never appear together.
        If Data.tg > 50 And sig_over < f_concrete Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add("Ποιότητα τσιμεντοκονίας μικρότερη ποιότητας πεδίλου")
            Else
                InputErrors1.Lines.Add("Grout's grade smaller than footing's grade")
            End If
        ElseIf sig_over < 0.2 * f_concrete Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add("Χαρακτηριστική αντοχή τσιμεντοκονίας < 0.2 αντοχής σκυροδέματος πεδίλου")
            Else
                InputErrors1.Lines.Add("Grout's strength < 0.2 footings concrete's strength")
            End If
        End If

        ' The anchorage length is only checked when the user entered it; when CalcLb is set, it is
        ' left alone.
        If Not Data.CalcLb And Data.Lb < 10 Then
            If (LanguageIsGreek) Then
                InputErrors1.Lines.Add("Μη έγκυρο μήκος αγκύρωσης")
            Else
                InputErrors1.Lines.Add("Invalid anchorage length")
            End If
        End If

        ' Only the local reference is cleared; Connection.Data itself is untouched.
        Data = Nothing

        ' The tab is toggled only when its state would change, so Timer1 is not restarted on every
        ' check.
        If (InputErrors1.Lines.Count > 0) Then
            If Not ShowErrors Then
                ShowInputErrors()
            End If
        Else
            If ShowErrors Then
                HideInputErrors()
            End If
        End If
        InputErrors1.LoadValues()

    End Sub

    ''' <summary>
    ''' Places the drawing window and the row of controls in the right-hand panel. The gap w is a
    ''' third of the width left over after the grid and GroupBox2, but never less than 5. A panel
    ''' 1000 wide with a grid 500 and a group box 200 wide gives w = 100. The grid then sits at 100
    ''' and GroupBox2 at 700.
    ''' </summary>
    Private Sub SetGroupBoxesPosition()

        DrawForm.Size = New System.Drawing.Size(SplitContainer1.Panel2.Width - 30, SplitContainer1.Panel2.Height - LoadCasesGrid1.Height - 20)
        ' The drawing window is positioned from the form's own screen location. The menu, toolbar
        ' and grid heights plus fixed margins are added, so it lands below the grid.
        DrawForm.Location = New System.Drawing.Point(Me.Location.X + SplitContainer1.Panel1.Width + 20, Me.Location.Y + LoadCasesGrid1.Location.Y + LoadCasesGrid1.Height + MainMenu1.Height + toolbar1.Height + 39)

        Dim w As Integer = (SplitContainer1.Panel2.Width - LoadCasesGrid1.Width - GroupBox2.Width) / 3
        If (w < 5) Then
            w = 5
        End If
        LoadCasesGrid1.Location = New Point(w, GroupBox1.Location.Y)
        GroupBox2.Location = New Point(LoadCasesGrid1.Location.X + LoadCasesGrid1.Width + w, LoadCasesGrid1.Location.Y)
        ' Keeps TabControl2 against the right edge of the form, level with GroupBox2.
        TabControl2.Location = New Point(Width - SplitContainer1.Panel1.Width - TabControl2.Width, GroupBox2.Location.Y)

        ' GroupBox4 fills the rest of TabPage1 under GroupBox3, less a 20 margin.
        GroupBox4.Height = TabPage1.ClientSize.Height - GroupBox3.Height - 20

    End Sub

    ''' <summary>
    ''' Hiding starts Timer1 from a width of 340 and restores the tab's caption in the chosen
    ''' language.
    ''' </summary>
    Private Sub HideInputErrors()

        ShowErrors = False
        errorPanelWidth = 340
        Timer1.Start()

        If (LanguageIsGreek) Then
            TabControl2.TabPages(0).Text = "Σφάλματα"
        Else
            TabControl2.TabPages(0).Text = "Input errors"
        End If

        ' Brought to the front so the tab stays above the controls it overlaps.
        TabControl2.BringToFront()

    End Sub
    ''' <summary>
    ''' Showing starts Timer1 from a width of 0 and sets the tab caption to "X".
    ''' </summary>
    Private Sub ShowInputErrors()

        ShowErrors = True
        errorPanelWidth = 0
        Timer1.Start()

        TabControl2.TabPages(0).Text = "X"
        TabControl2.BringToFront()

    End Sub
    ''' <summary>
    ''' Applies the centre-plate check box. When it is checked, the two plate offsets are computed
    ''' from the footing and plate sizes and locked. When it is cleared, they are unlocked for
    ''' typing. Either way the errors are re-checked, DataChanged is set and the view is redrawn.
    ''' </summary>
    Private Sub PlaceFooting()

        If CentralizePlateOnFootingCheckBox.Checked Then
            Connection.Data.CentralizePlateOnFooting = True
            ' Centres the plate: footing 1200 and plate width 500 give br = 350. EndCurrentEdit
            ' pushes the text into the bound data before the error check and redraw read it.
            brTextBox.Text = Math.Round((Connection.Data.bf - Connection.Data.BasePlate.width) / 2.0, 1)
            brTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            arTextBox.Text = Math.Round((Connection.Data.af - Connection.Data.BasePlate.height) / 2.0, 1)
            arTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            brTextBox.Enabled = False
            arTextBox.Enabled = False
        Else
            ' The offsets keep their last values; they only become editable again.
            Connection.Data.CentralizePlateOnFooting = False
            arTextBox.Enabled = True
            brTextBox.Enabled = True
        End If

        ' Repaints the check box so it matches the state just applied.
        CentralizePlateOnFootingCheckBox.Invalidate()

        GetInputErrors()
        DataChanged = True
        ExecuteCommand("Draw")

    End Sub

    ''' <summary>
    ''' Sizes the footing by passing the connection and load-case data to Foot.FDIMEN. It then
    ''' stores the zeta1, zeta2 and tfmax values read after that call as the footing length, width
    ''' and height, and redraws.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim Ncase, llstep, lstep As Integer
        Dim ila As Integer
        Dim NUMLS As Integer = Connection.LoadCases.Count
        Dim NCASES As Integer = NUMLS
        Dim LCASES() As Integer
        Dim EQLOD(0 To NUMLS - 1) As Integer
        ' STACOM is set to the identity below, so each load case is combined only with itself at
        ' factor 1, and NCASES equals the number of load cases.
        Dim STACOM(0 To NCASES - 1, 0 To NUMLS - 1) As Single

        Dim zeta1, zeta2, zeta3, zeta4, eminx, eminy, D0max, tfmin, tfmax As Single   'Geometric Data
        Dim HI1, HI2, EDYL, EDXL As Double
        Dim NSPSCO, NSPS As Integer
        Dim NSPRCOL As Single

        'Input Variables
        Dim Cover, fck, fyk, gammas, gammac, hcmax, hcmin As Single
        Dim IFALE, FF, rferom As Single
        Dim RHOCFTG, qall, tav, Angf, Coh, Angw As Single 'geotextile
        Dim FACTOR As String
        Dim NOC As Integer
        Dim Loads As UILibrary.LoadCase_biaxial

        'geotextile
        Dim IGSEN, IFAXC, INUR, NFASTC, IPREC, IDGM, IDRX, IDRY As Integer
        Dim NUMNF1, NUMNF2, NUMNFO, NUMNTF, NUMNW, NAK1, NAK2, NAKO, NDY, NDYXX, NDYX, NDYO, NROWSTEEL, NCOLSTEEL, NUMANCR As Integer
        Dim FSP, FSH, HELIN As Single
        Dim DIAA, AS1, EXAC1, AC1, WEAB, DIST, BEXCC, DBI, EXAC2, AC2, DMAB, DIST2, BEXCC2, DBI2, EWMAX As Single

        Dim NDXYCOL(), NAKTIO(), NUMNODAF(), NUMNODBF(), NUMNTW() As Integer
        Dim ACOL(), EXCL() As Single
        Dim AWEB(,), SA(,) As Single
        Dim de(,), ds(,), dv(,), dM(,), db(,) As Single
        Dim Q1(), Q2(), Q3(), Q4(), Q5() As Single
        Dim NUMNODAP(), MAXCCR(), MAXSCR(), MAXCCR1(), MAXSCR1(), MAXCCRF() As Single
        Dim CSCORCF(), SSCORCF(), CSCORCF1(), SSCORCF1(), CSSCORCF() As Single
        Dim SK(), TP(), SR(), SW(), AK1(), AK2(), TPNOM() As Single
        Dim SKF(), TPF(), SRF(), SWF(), AK1F(), AK2F(), TPNOMF() As Single

        For ila = 0 To NCASES - 1
            STACOM(ila, ila) = 1.0
        Next ila

        ReDim LCASES(0 To NCASES - 1)

        Ncase = 1

        llstep = 0

        lstep = 0

        With Connection.Data

            ' The Boolean options are passed on as 0 or 1 integers.
            If (.IGSEN) Then
                IGSEN = 1
            Else
                IGSEN = 0
            End If
            If (.IFAXC1) Then
                IFAXC = 1
            Else
                IFAXC = 0
            End If
            If (.IGNAT1) Then
                INUR = 1
            Else
                INUR = 0
            End If

            ' NFASTC is 0 when ICSP0 is set, 1 when only ICSP1 is set, and 2 otherwise.
            If (.ICSP0) Then
                NFASTC = 0
            ElseIf (.ICSP1) Then
                NFASTC = 1
            Else
                NFASTC = 2
            End If

            If (.IPREC) Then
                IPREC = 1
            Else
                IPREC = 0
            End If

            If (.IDGM) Then
                IDGM = 1
            Else
                IDGM = 0
            End If


            IDRX = CInt(.dbarx)
            IDRY = CInt(.dbary)


            ' A single column support is passed on, so every per-support array has one slot, index
            ' 0.
            NSPSCO = 1
            NSPS = 1
            ReDim NDXYCOL(0 To NSPSCO - 1)
            NDXYCOL(0) = 0
            NSPRCOL = 0.0
            ReDim ACOL(0 To NSPSCO - 1)
            ReDim AWEB(0 To 1, 0 To NSPSCO - 1)

            ' Sizes are entered in millimetres and divided by 1000 into metres as Singles.
            zeta1 = CSng(.BasePlate.height / 1000.0)   'FROM TOP
            zeta2 = CSng(.BasePlate.width / 1000.0)   'FROM TOP
            zeta3 = CSng(.Column.h / 1000.0)    'FROM TOP
            zeta4 = CSng(.Column.b / 1000.0)
            ReDim EXCL(0 To NSPSCO - 1)

            ' HI1 is the footing left beyond the plate, and HI2 is the plate left beyond the
            ' column, on the far side. With af 1200, ar 350, plate height 500, column h 300 and
            ' h_over 100, HI1 = 350, HI2 = 100 and EDYL = 600 - 350 - 100 - 150 = 0, so the column
            ' is centred. EDXL does the same across the width.
            HI1 = .af - .ar - .BasePlate.height
            HI2 = .BasePlate.height - .Column.h - .BasePlate.h_over
            'FROM TOP
            EDYL = .af / 2.0 - HI1 - HI2 - .Column.h / 2.0
            'FROM LEFT
            EDXL = .bf / 2.0 - .br - .BasePlate.b_over - .Column.b / 2.0

            ' eminx takes the value measured along the footing length (EDYL), and eminy takes the
            ' one across the width (EDXL).
            eminx = CSng(EDYL / 1000.0)
            eminy = CSng(EDXL / 1000.0)

            tfmax = CSng(.hf / 1000.0)
            tfmin = 0.0
            D0max = 20.0
            Cover = CSng(.barcover / 1000)
            ' The concrete grade takes two characters from index 1 and the steel grade takes
            ' three, each converted with CSng.
            fck = CSng(.ConcreteQuality.Substring(1, 2))
            fyk = CSng(.ReinSteelQuality.Substring(1, 3))
            gammac = 1.5
            gammas = 1.15
            hcmax = 0.0
            hcmin = 0.0

            '       Enter Normal Forces
            'geotextile
            ReDim de(0 To NCASES - 1, 0 To NSPSCO - 1)
            '       Enter Shear Forces
            'geotextile
            ReDim ds(0 To NCASES - 1, 0 To NSPSCO - 1)
            '
            'geotextile
            ReDim dv(0 To NCASES - 1, 0 To NSPSCO - 1)
            '       Enter Bending Moments
            'geotextile
            ReDim dM(0 To NCASES - 1, 0 To NSPSCO - 1)
            'geotextile
            ReDim db(0 To NCASES - 1, 0 To NSPSCO - 1)


            ila = 0


            ' One row per load case, in the order the collection enumerates them. Ned, Vedz and
            ' Medz have their signs flipped; Vedy and Medy are passed as they are.
            For Each Loads In Connection.LoadCases

                de(ila, 0) = CSng(-Loads.Ned)
                ds(ila, 0) = CSng(-Loads.Vedz)

                dv(ila, 0) = CSng(Loads.Vedy)
                dM(ila, 0) = CSng(-Loads.Medz)
                db(ila, 0) = CSng(Loads.Medy)
                ila += 1
            Next Loads


            ' At Least one footing shear key is provided 
            IFALE = 1
            ' Max. Footing Bearing Pressure, [KN/M^2]
            FF = 0.3

            ' Ratio of Footing Overall Wt to Volume, [KN/M^2]
            rferom = 0.0

            'RHOCFTG is the density of the soil
            'Angf is the friction angle of the surrounding soil
            'qall is the permissible soil pressure
            'Coh is the soil cohesion
            'Angw is the friction angle of the geotextile
            RHOCFTG = CSng(.SoilDensity)
            qall = CSng(.AllowableStress)
            tav = CSng(.SoilShearCapacity)
            Angf = CSng(.FrictionAngle)
            Coh = CSng(.SoilCohesion)
            Angw = CSng(.GeotextileSoilFrictionAngle)

            ' Column Load 
            FACTOR = "C16"

            ' NOC is the length of FACTOR, passed alongside it.
            NOC = FACTOR.Length

            ReDim SA(0 To 1, 0 To NUMLS - 1)
            ReDim NAKTIO(0 To 2)

            ReDim Q1(0 To NUMLS - 1)
            ReDim Q2(0 To NUMLS - 1)
            ReDim Q3(0 To NUMLS - 1)
            ReDim Q4(0 To NUMLS - 1)
            ReDim Q5(0 To NUMLS - 1)
            ReDim NUMNODAF(0 To NUMLS - 1)
            ReDim NUMNODBF(0 To NUMLS - 1)
            ReDim NUMNODAP(0 To NUMLS - 1)

            ReDim MAXCCR(0 To NUMLS - 1)
            ReDim MAXSCR(0 To NUMLS - 1)
            ReDim MAXCCR1(0 To NUMLS - 1)
            ReDim MAXSCR1(0 To NUMLS - 1)
            ReDim MAXCCRF(0 To NUMLS - 1)

            ReDim CSCORCF(0 To NUMLS - 1)
            ReDim SSCORCF(0 To NUMLS - 1)
            ReDim CSCORCF1(0 To NUMLS - 1)
            ReDim SSCORCF1(0 To NUMLS - 1)
            ReDim CSSCORCF(0 To NUMLS - 1)

            ReDim SK(0 To NUMLS - 1)
            ReDim TP(0 To NUMLS - 1)
            ReDim SR(0 To NUMLS - 1)
            ReDim SW(0 To NUMLS - 1)
            ReDim AK1(0 To NUMLS - 1)
            ReDim AK2(0 To NUMLS - 1)
            ReDim TPNOM(0 To NUMLS - 1)

            ReDim SKF(0 To NUMLS - 1)
            ReDim TPF(0 To NUMLS - 1)
            ReDim SRF(0 To NUMLS - 1)
            ReDim SWF(0 To NUMLS - 1)
            ReDim AK1F(0 To NUMLS - 1)
            ReDim AK2F(0 To NUMLS - 1)
            ReDim TPNOMF(0 To NUMLS - 1)

            ReDim NUMNTW(0 To 1)

            Foot.FDIMEN(Ncase, llstep, lstep, IGSEN, IFAXC, INUR, NFASTC, IPREC, IDGM, NDXYCOL, IDRX, IDRY, NUMLS, _
                        NCASES, EQLOD, STACOM, LCASES, NSPSCO, NSPS, NSPRCOL, ACOL, AWEB, zeta1, _
                        zeta2, zeta3, zeta4, EXCL, eminx, eminy, tfmax, tfmin, D0max, Cover, fck, fyk, gammac, gammas, hcmax, hcmin, _
                        de, ds, dv, dM, db, IFALE, FF, rferom, _
                        RHOCFTG, qall, tav, Angf, Coh, Angw, SA, FSP, FSH, NAKTIO, Q1, Q2, Q3, Q4, Q5, HELIN, _
                        NUMNODAF, NUMNODBF, NUMNODAP, MAXCCR, MAXSCR, MAXCCR1, MAXSCR1, NUMNF1, NUMNF2, NUMNFO, _
                        MAXCCRF, CSCORCF, NUMNTF, SSCORCF, CSCORCF1, NUMNW, SSCORCF1, CSSCORCF, SK, TP, SR, SW, AK1, AK2, TPNOM, _
                        SKF, TPF, SRF, SWF, AK1F, AK2F, TPNOMF, DIAA, AS1, EXAC1, AC1, NAK1, NAK2, NAKO, NDY, NDYXX, _
                        WEAB, DIST, NDYX, NDYO, NROWSTEEL, NCOLSTEEL, BEXCC, DBI, EXAC2, AC2, DMAB, DIST2, NUMANCR, _
                        BEXCC2, DBI2, EWMAX, NUMNTW, FACTOR, NOC)

            ' Rounds up to the next 100, so the stored size is never below the solver's: 1.349 m
            ' becomes 1400 and 1.25 m becomes 1300. The sizes are Singles, so 8.1 m arrives as
            ' 8.1000004 m; up to 0.01 mm over a hundred counts as that hundred, and it stays 8100.
            .af = Math.Ceiling(zeta1 * 1000 / 100 - 0.0001) * 100
            .bf = Math.Ceiling(zeta2 * 1000 / 100 - 0.0001) * 100
            .hf = Math.Ceiling(tfmax * 1000 / 100 - 0.0001) * 100

            afTextBox.Text = CStr(.af)
            bfTextBox.Text = CStr(.bf)
            hfTextBox.Text = CStr(.hf)

            If (CentralizePlateOnFootingCheckBox.Checked) Then

                ' Re-centres with the new footing size, rounded to whole millimetres, whereas
                ' PlaceFooting rounds to one decimal.
                arTextBox.Text = Math.Round((Connection.Data.af - Connection.Data.BasePlate.height) / 2.0, 0)
                brTextBox.Text = Math.Round((Connection.Data.bf - Connection.Data.BasePlate.width) / 2.0, 0)

            End If

            ' Commits the text boxes to the bound data before the Draw command reads it.
            arTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            brTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            hfTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

            DataChanged = True
            ExecuteCommand("Draw")

        End With


    End Sub

#End Region 'Methods

#Region " Designer generated "

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Holds the message list that GetInputErrors rebuilds and then loads with LoadValues.
    ''' </summary>
    Friend WithEvents InputErrors1 As UILibrary.InputErrors

#End Region 'Designer generated

End Class
