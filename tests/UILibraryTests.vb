Imports UILibrary

' Controls are driven without being shown: their inner controls are found by name and set as a
' user would set them. Section values are worked from the catalogue dimensions of EN 10365.
Public Class UILibraryTests
    Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub MemberControlFillsIPE300FromTheSectionTable()
        Dim m As New MemberControl
        Dim v As New Membervalues With {.SectionName = "IPE300"}
        m.LoadValues(v)
        Dim h = 300.0, b = 150.0, tw = 7.1, tf = 10.7, r = 15.0
        With m.values
            Assert.True(.isI)
            Assert.Equal(h, .h, 3) : Assert.Equal(b, .b, 3) : Assert.Equal(tw, .tw, 3) : Assert.Equal(tf, .tf, 3) : Assert.Equal(r, .r, 3)
            ' A = 2 b tf + (h - 2 tf) tw + (4 - π) r² = 5381 mm²
            Assert.Equal(2 * b * tf + (h - 2 * tf) * tw + (4 - Math.PI) * r ^ 2, .Area, 0)
            ' Iy = [b h³ - (b - tw)(h - 2tf)³]/12 + 0.03 r⁴ + 0.2146 r² (h - 2tf - 0.4468 r)² = 8356 cm⁴
            Dim Iy = (b * h ^ 3 - (b - tw) * (h - 2 * tf) ^ 3) / 12 + 0.03 * r ^ 4 + 0.2146 * r ^ 2 * (h - 2 * tf - 0.4468 * r) ^ 2
            Assert.InRange(.Iy, Iy * 0.999, Iy * 1.001)
            ' Wpl,y = tw h²/4 + (b - tw)(h - tf) tf + (4 - π)/2 r² (h - 2tf) + (3π - 10)/3 r³ = 628.4 cm³
            Dim Wply = tw * h ^ 2 / 4 + (b - tw) * (h - tf) * tf + (4 - Math.PI) / 2 * r ^ 2 * (h - 2 * tf) + (3 * Math.PI - 10) / 3 * r ^ 3
            Assert.InRange(.Wply, Wply * 0.999, Wply * 1.001)
            Assert.InRange(.Wely, Iy / 150 * 0.999, Iy / 150 * 1.001)
            Assert.Equal(h - 2 * (tf + r), .d, 3)
        End With
        ' The caller's object is copied, not taken over.
        Assert.Equal(0.0, v.h)
    End Sub

    <Fact>
    Public Sub BoltsControlGivesM20Grade88ItsDimensionsAndStrengths()
        Dim c As New BoltsControl
        c.LoadValues(New Boltvalues With {.Type = "M12", .Quality = "4.6"})
        Dim n As Integer
        AddHandler c.Changes, Sub() n += 1
        Find(Of ComboBox)(c, "TypeComboBox").SelectedItem = "M20"
        Find(Of ComboBox)(c, "QualityComboBox").SelectedItem = "8.8"
        Assert.Equal(2, n)
        With c.values
            ' EN 1993-1-8 Table 3.1: fyb = 640, fub = 800; As = 245 mm², normal hole d0 = d + 2.
            Assert.Equal(20.0, .d) : Assert.Equal(22.0, .d0) : Assert.Equal(245.0, .BoltEffectiveArea)
            Assert.Equal(Math.PI * 20 ^ 2 / 4, .BoltArea, 6)
            Assert.Equal(640.0, .fyb) : Assert.Equal(800.0, .fub)
        End With
        Assert.Equal("20", Find(Of TextBox)(c, "dTextBox").Text)
    End Sub

    ' One edit in each value control: the typed number reaches values and Changes is raised.
    <Fact>
    Public Sub EditingAFieldRaisesChangesWithTheNewValue()
        Dim n As Integer
        Dim edit = Sub(ctl As Control, box As String, text As String)
                       n = 0
                       Find(Of TextBox)(ctl, box).Text = text
                       Assert.Equal(1, n)
                   End Sub

        Dim p As New PlateBolts : p.LoadValues(New PlateBoltsValues) : AddHandler p.Changes, Sub() n += 1
        edit(p, "e1TextBox", "35") : Assert.Equal(35.0, p.values.e1)
        edit(p, "RowsTextBox", "3") : Assert.Equal(3, p.values.Rows)

        Dim e As New EndplateBolts : e.LoadValues(New EndplateBoltsvalues) : AddHandler e.Changes, Sub() n += 1
        edit(e, "e2upTextBox", "45") : Assert.Equal(45.0, e.values.e2up)

        Dim bp As New BaseplateBolts : bp.LoadValues(New BaseplateBoltsvalues) : AddHandler bp.Changes, Sub() n += 1
        edit(bp, "b_overTextBox", "60") : Assert.Equal(60.0, bp.values.b_over)

        Dim l As New LegChannels : l.LoadValues(New LegChannelvalues With {.SectionName = "L90X10"}) : AddHandler l.Changes, Sub() n += 1
        Assert.Equal(90.0, l.values.d) : Assert.Equal(10.0, l.values.t)
        edit(l, "LTextBox", "180") : Assert.Equal(180.0, l.values.L)

        Dim s As New SectionsControl : s.LoadValues(New Sectionsvalues With {.L = True, .U = False}) : AddHandler s.Changes, Sub() n += 1
        Assert.Equal("L100X10", s.values.SectionName) : Assert.Equal(100.0, s.values.d)
        edit(s, "fyTextBox", "275") : Assert.Equal(275.0, s.values.fy)

        Dim b As New BoltsControl : b.LoadValues(New Boltvalues With {.CustomDims = True}) : AddHandler b.Changes, Sub() n += 1
        edit(b, "d0TextBox", "21") : Assert.Equal(21.0, b.values.d0)

        ' A welded member takes its plates as typed and its properties from them:
        ' 400 x 200 x 10 / 20: A = 2·200·20 + 360·10 = 11600 mm², Iy = (200·400³ − 190·360³)/12.
        Dim m As New MemberControl
        m.LoadValues(New Membervalues With {.Welded = True, .isI = True, .h = 300, .b = 200, .tw = 10, .tf = 20})
        AddHandler m.Changes, Sub() n += 1
        edit(m, "hTextBox", "400")
        Assert.Equal(400.0, m.values.h)
        Assert.Equal(11600.0, m.values.Area, 6)
        Assert.Equal((200 * 400.0 ^ 3 - 190 * 360.0 ^ 3) / 12, m.values.Iy, 3)
    End Sub

    <Fact>
    Public Sub ValidateDistancesBringsTheBoltsOntoThePlate()
        Dim p As New PlateBolts
        p.LoadValues(New PlateBoltsValues With {.Columns = 1, .width = 100, .e1 = 30, .height = 100, .e2 = 40, .e2tonos = 80})
        p.ValidateDistances()
        ' One column sits at e1, so e1' is the rest of the width; two rows 40 + 80 > 100 shrink to 100 in proportion.
        Assert.Equal(70.0, p.values.e1tonos)
        Assert.Equal(100 * 40 / 120.0, p.values.e2, 6) : Assert.Equal(100 * 80 / 120.0, p.values.e2tonos, 6)

        Dim bp As New BaseplateBolts
        bp.LoadValues(New BaseplateBoltsvalues With {.height = 500, .h_over = 250})
        bp.values.hcolumn = 300
        bp.ValidateDistances()
        ' The column (300) and the overhang above it must fit in the plate height (500).
        Assert.Equal(200.0, bp.values.h_over)
    End Sub

    Shared Function Grid(g As LoadCasesGrid) As DataGridView
        Return Find(Of DataGridView)(g, "DataGridView1")
    End Function

    ' Each grid shows the cases of its class as rows, and an edited cell comes back as a new case list.
    <Fact>
    Public Sub EachGridTurnsRowsIntoLoadCasesAndBack()
        Dim cases As New List(Of Object()) From {
            New Object() {New LoadCasesGrid, New LoadCaseMNV("a", 1, 2, 3), "Med"},
            New Object() {New LoadCasesGridV, New LoadCaseV("a", 1), "Ved"},
            New Object() {New LoadCasesGridN, New LoadCaseN("a", 1, 2), "Ned2"},
            New Object() {New LoadCasesGridBiaxial, New LoadCase_biaxial("a", 1, 2, 3, 4, 5), "Medz"},
            New Object() {New LoadCasesGrid10, New LoadCase_10("a", 1, 2, 3, 4, 5, 6, 7, 8, 9), "Vedbr"}}
        For Each c In cases
            Dim g As LoadCasesGrid = c(0)
            Dim prop As String = c(2)
            Dim n As Integer = 0
            AddHandler g.Changes, Sub() n += 1
            Dim list As New ArrayList From {c(1), c(1)}
            g.LoadValues(list)
            Dim dgv = Grid(g)
            Assert.Equal("a", dgv.Rows(1).Cells("ID").Value)
            Assert.Equal(CallByName(c(1), prop, CallType.Get), dgv.Rows(1).Cells(prop).Value)
            dgv.Rows(1).Cells(prop).Value = "12.5"
            dgv.Rows(1).Cells("ID").Value = "b"
            Assert.Equal(2, n)
            Assert.Equal(2, g.al.Count)
            Assert.Equal(c(1).GetType(), g.al(1).GetType())
            Assert.Equal("b", g.al(1).ID)
            Assert.Equal(12.5, CDbl(CallByName(g.al(1), prop, CallType.Get)))
            ' The caller's list and cases are left as they were.
            Assert.Same(c(1), list(1))
            Assert.NotEqual(12.5, CDbl(CallByName(c(1), prop, CallType.Get)))
        Next
        Dim gn As New LoadCasesGridN
        gn.ChangeColNr(2) : Assert.False(Grid(gn).Columns("Ned2").Visible)
        gn.ChangeColNr(3) : Assert.True(Grid(gn).Columns("Ned2").Visible)
        Dim g10 As New LoadCasesGrid10
        g10.ChangeColNr(False) : Assert.False(Grid(g10).Columns("Medbl").Visible) : Assert.True(Grid(g10).Columns("Medbr").Visible)
    End Sub

    Class Connection
        Public LoadCases As New ArrayList From {New LoadCaseV("LC1", 100), New LoadCaseV("LC2", 400)}
    End Class

    <Fact>
    Public Sub LoadCasesDialogReturnsAllCasesOrTheOneChosen()
        For Each one In {False, True}
            Using f As New LoadCases
                f.connection = New Connection
                f.Show()
                If one Then
                    Find(Of RadioButton)(f, "OneRadioButton").Checked = True
                    Find(Of ComboBox)(f, "ComboBox1").SelectedIndex = 1
                End If
                Find(Of Button)(f, "OK_Button").PerformClick()
                Assert.Equal(DialogResult.OK, f.DialogResult)
                Assert.Equal(Not one, f.AllLoadCases)
                Assert.Equal(If(one, "LC2", ""), f.LoadCaseName)
            End Using
        Next
    End Sub
End Class
