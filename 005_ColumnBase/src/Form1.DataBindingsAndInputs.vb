' Connects the form's input controls to the properties of Connection.Data through WinForms data
' binding, and handles focus loss and check changes so that edits reach that object.
' AddDataBindings and RemoveDataBindings work as a pair over the same set of controls, and each
' must mirror the other. The text box handlers follow one sequence. They commit the bound value
' first. Then, only if the user typed, they set the shared DataChanged flag, run GetInputErrors
' and redraw through ExecuteCommand("Draw"). Some handlers also update dependent state: the
' footing offsets and PlaceFooting, which inputs are enabled, the paired calculation flags, and
' the anchorage picture.
Imports System.Drawing.Printing
Imports EvlaVo
Imports UILibrary
Imports DXFExport
Imports System.Drawing.Drawing2D
Imports FunctionPlotting
Imports UILibrary.UIToolbar
Imports LicenseValidator
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Databindings"

    ''' <summary>
    ''' Binds each control to the Connection.Data property named in the third argument: Text for
    ''' text and combo boxes, Checked for check boxes and radio buttons. Every binding uses the same
    ''' data source object, so all of them share one BindingManagerBase from the form's
    ''' BindingContext, and the EndCurrentEdit calls below reach that manager. Adding a second
    ''' binding for the same control property throws, so this must not run again until
    ''' RemoveDataBindings has cleared the collections. A binding keeps the Connection.Data object
    ''' it was given, so a replaced object needs a clear and a fresh add.
    ''' </summary>
    Private Sub AddDataBindings()

        ' Each property name must match a Connection.Data member exactly, because the binding
        ' cannot resolve a name with no matching property.
        hstTextBox.DataBindings.Add("Text", Connection.Data, "hst")
        tstTextBox.DataBindings.Add("Text", Connection.Data, "tst")
        ast_plateTextBox.DataBindings.Add("Text", Connection.Data, "ast_plate")
        ast_flangeTextBox.DataBindings.Add("Text", Connection.Data, "ast_flange")
        LcTextBox.DataBindings.Add("Text", Connection.Data, "Lc")
        afTextBox.DataBindings.Add("Text", Connection.Data, "af")
        bfTextBox.DataBindings.Add("Text", Connection.Data, "bf")
        hfTextBox.DataBindings.Add("Text", Connection.Data, "hf")
        arTextBox.DataBindings.Add("Text", Connection.Data, "ar")
        brTextBox.DataBindings.Add("Text", Connection.Data, "br")
        dbarxTextBox.DataBindings.Add("Text", Connection.Data, "dbarx")
        dbaryTextBox.DataBindings.Add("Text", Connection.Data, "dbary")
        BarcoverTextBox.DataBindings.Add("Text", Connection.Data, "Barcover")
        aflTextBox.DataBindings.Add("Text", Connection.Data, "afl")
        awTextBox.DataBindings.Add("Text", Connection.Data, "aw")
        degreesxyTextBox.DataBindings.Add("Text", Connection.Data, "degreesxy")
        degreesxzTextBox.DataBindings.Add("Text", Connection.Data, "degreesxz")
        tgTextBox.DataBindings.Add("Text", Connection.Data, "tg")
        DNutAnchorageTextBox.DataBindings.Add("Text", Connection.Data, "DNutAnchorage")
        LbTextBox.DataBindings.Add("Text", Connection.Data, "Lb")
        DcircplateAnchorageTextbox.DataBindings.Add("Text", Connection.Data, "DcircplateAnchorage")
        tcircplateanchoragetextbox.DataBindings.Add("Text", Connection.Data, "tcircplateanchorage")
        ASquarePlateAnchorageTextBox.DataBindings.Add("Text", Connection.Data, "ASquarePlateAnchorage")
        tSquarePlateAnchorageTextBox.DataBindings.Add("Text", Connection.Data, "tSquarePlateAnchorage")
        UseOfStiffeners_yyCheckBox.DataBindings.Add("Checked", Connection.Data, "UseOfStiffeners_yy")
        UseOfStiffeners_zzCheckBox.DataBindings.Add("Checked", Connection.Data, "UseOfStiffeners_zz")
        StiffenersSteelQualityComboBox.DataBindings.Add("Text", Connection.Data, "StiffenersSteelQuality")
        LateralUnbracedCheckbox.DataBindings.Add("Checked", Connection.Data, "LateralUnbraced")
        ConcretegradeComboBox.DataBindings.Add("Text", Connection.Data, "ConcreteQuality")
        GroutQualityComboBox.DataBindings.Add("Text", Connection.Data, "GroutQuality")
        CircPlateSteelQualityCombobox.DataBindings.Add("Text", Connection.Data, "CircPlateSteelQuality")
        SquarePlateSteelQualityComboBox.DataBindings.Add("Text", Connection.Data, "SquarePlateSteelQuality")
        ReinSteelQualityComboBox.DataBindings.Add("Text", Connection.Data, "ReinSteelQuality")
        ' Each of the five anchorage buttons binds to its own Boolean flag, and
        ' AnchorageΤype0_CheckedChanged writes all five so that only the chosen type is True.
        AnchorageΤype0.DataBindings.Add("Checked", Connection.Data, "LinearAnchorage")
        AnchorageΤype1.DataBindings.Add("Checked", Connection.Data, "HookedAnchorage")
        AnchorageΤype2.DataBindings.Add("Checked", Connection.Data, "NutAnchorage")
        AnchorageΤype3.DataBindings.Add("Checked", Connection.Data, "CircPlateAnchorage")
        AnchorageΤype4.DataBindings.Add("Checked", Connection.Data, "SquarePlateAnchorage")
        ' These two flags are also written by the radio buttons' CheckedChanged handlers, which
        ' keep them opposite to each other.
        RadioButton1.DataBindings.Add("Checked", Connection.Data, "CalcAnchorageEKOS")
        RadioButton2.DataBindings.Add("Checked", Connection.Data, "CalcAnchorageEC")
        CentralizePlateOnFootingCheckBox.DataBindings.Add("Checked", Connection.Data, "CentralizePlateOnFooting")
        HighBondSteelCheckBox.DataBindings.Add("Checked", Connection.Data, "HighBondSteel")
        CalcLbCheckBox.DataBindings.Add("Checked", Connection.Data, "CalcLb")
        SoilDensityTextBox.DataBindings.Add("Text", Connection.Data, "SoilDensity")
        AllowableStressTextBox.DataBindings.Add("Text", Connection.Data, "AllowableStress")
        SoilShearCapacityTextBox.DataBindings.Add("Text", Connection.Data, "SoilShearCapacity")
        FrictionAngleTextBox.DataBindings.Add("Text", Connection.Data, "FrictionAngle")
        SoilCohesionTextBox.DataBindings.Add("Text", Connection.Data, "SoilCohesion")
        GeotextileSoilFrictionAngleTextBox.DataBindings.Add("Text", Connection.Data, "GeotextileSoilFrictionAngle")
        IFAXC0.DataBindings.Add("Checked", Connection.Data, "IFAXC0")
        IFAXC1.DataBindings.Add("Checked", Connection.Data, "IFAXC1")
        IGNAT0.DataBindings.Add("Checked", Connection.Data, "IGNAT0")
        IGNAT1.DataBindings.Add("Checked", Connection.Data, "IGNAT1")
        ICSP0.DataBindings.Add("Checked", Connection.Data, "ICSP0")
        ICSP1.DataBindings.Add("Checked", Connection.Data, "ICSP1")
        ICSP2.DataBindings.Add("Checked", Connection.Data, "ICSP2")
        IGSEN_checkbox.DataBindings.Add("Checked", Connection.Data, "IGSEN")
        IPREC_checkbox.DataBindings.Add("Checked", Connection.Data, "IPREC")
        IDGM_checkbox.DataBindings.Add("Checked", Connection.Data, "IDGM")

    End Sub

    ''' <summary>
    ''' Clears the bindings made by AddDataBindings, one control at a time, and leaves each control
    ''' showing its last value. A control bound there but not cleared here would make the next
    ''' AddDataBindings throw. Once the collections are empty, the LostFocus handlers skip their
    ''' commit because DataBindings.Count is zero.
    ''' </summary>
    Private Sub RemoveDataBindings()

        hstTextBox.DataBindings.Clear()
        tstTextBox.DataBindings.Clear()
        ast_plateTextBox.DataBindings.Clear()
        ast_flangeTextBox.DataBindings.Clear()
        LcTextBox.DataBindings.Clear()
        afTextBox.DataBindings.Clear()
        bfTextBox.DataBindings.Clear()
        hfTextBox.DataBindings.Clear()
        arTextBox.DataBindings.Clear()
        brTextBox.DataBindings.Clear()
        dbarxTextBox.DataBindings.Clear()
        dbaryTextBox.DataBindings.Clear()
        BarcoverTextBox.DataBindings.Clear()
        aflTextBox.DataBindings.Clear()
        awTextBox.DataBindings.Clear()
        degreesxyTextBox.DataBindings.Clear()
        degreesxzTextBox.DataBindings.Clear()
        tgTextBox.DataBindings.Clear()
        DNutAnchorageTextBox.DataBindings.Clear()
        LbTextBox.DataBindings.Clear()
        DcircplateAnchorageTextbox.DataBindings.Clear()
        tcircplateanchoragetextbox.DataBindings.Clear()
        ASquarePlateAnchorageTextBox.DataBindings.Clear()
        tSquarePlateAnchorageTextBox.DataBindings.Clear()
        UseOfStiffeners_yyCheckBox.DataBindings.Clear()
        UseOfStiffeners_zzCheckBox.DataBindings.Clear()
        StiffenersSteelQualityComboBox.DataBindings.Clear()
        LateralUnbracedCheckbox.DataBindings.Clear()
        ConcretegradeComboBox.DataBindings.Clear()
        GroutQualityComboBox.DataBindings.Clear()
        CircPlateSteelQualityCombobox.DataBindings.Clear()
        SquarePlateSteelQualityComboBox.DataBindings.Clear()
        ReinSteelQualityComboBox.DataBindings.Clear()
        AnchorageΤype0.DataBindings.Clear()
        AnchorageΤype1.DataBindings.Clear()
        AnchorageΤype2.DataBindings.Clear()
        AnchorageΤype3.DataBindings.Clear()
        AnchorageΤype4.DataBindings.Clear()
        RadioButton1.DataBindings.Clear()
        RadioButton2.DataBindings.Clear()
        CentralizePlateOnFootingCheckBox.DataBindings.Clear()
        HighBondSteelCheckBox.DataBindings.Clear()
        CalcLbCheckBox.DataBindings.Clear()
        SoilDensityTextBox.DataBindings.Clear()
        AllowableStressTextBox.DataBindings.Clear()
        SoilShearCapacityTextBox.DataBindings.Clear()
        FrictionAngleTextBox.DataBindings.Clear()
        SoilCohesionTextBox.DataBindings.Clear()
        GeotextileSoilFrictionAngleTextBox.DataBindings.Clear()
        IFAXC0.DataBindings.Clear()
        IFAXC1.DataBindings.Clear()
        IGNAT0.DataBindings.Clear()
        IGNAT1.DataBindings.Clear()
        ICSP0.DataBindings.Clear()
        ICSP1.DataBindings.Clear()
        ICSP2.DataBindings.Clear()
        IGSEN_checkbox.DataBindings.Clear()
        IPREC_checkbox.DataBindings.Clear()
        IDGM_checkbox.DataBindings.Clear()

    End Sub

    ''' <summary>
    ''' This box is not bound. Its text is copied straight into Connection.ConnectionName, but only
    ''' after a user edit, and clearing Modified means a later focus loss without new typing does
    ''' nothing. It carries no Handles clause, so it runs only when attached with AddHandler. It
    ''' validates but does not redraw.
    ''' </summary>
    Private Sub ConnectionTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If ConnectionTextBox.Modified Then
            ConnectionTextBox.Modified = False
            DataChanged = True
            Connection.ConnectionName = ConnectionTextBox.Text
            GetInputErrors()
        End If
    End Sub

    ''' <summary>
    ''' Works the same way for Connection.ProjectName: it also has no Handles clause, and it
    ''' validates without redrawing.
    ''' </summary>
    Private Sub ProjectTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If ProjectTextBox.Modified Then
            ProjectTextBox.Modified = False
            DataChanged = True
            Connection.ProjectName = ProjectTextBox.Text
            GetInputErrors()
        End If
    End Sub

#End Region

    'textboxes for input data. all of the contain input data used to draw the shape
    ' if they are modified,,  changes in properties of connection.data happen


    Private Sub DNutAnchorageTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DNutAnchorageTextBox.LostFocus
        ' EndCurrentEdit pulls the text of every control bound to Connection.Data into its
        ' property now. A mouse click can move focus before validation, which is when the binding
        ' would otherwise write back, and without this step GetInputErrors and the drawing would
        ' read the old value. The count check stops the code from dereferencing the DataBindings
        ' indexer, which returns Nothing for an unbound property, after RemoveDataBindings has
        ' run.
        If DNutAnchorageTextBox.DataBindings.Count > 0 Then
            DNutAnchorageTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        ' Modified turns True only after the user types in the box. Resetting it here means that
        ' tabbing through without editing neither sets DataChanged nor triggers validation and a
        ' redraw.
        If DNutAnchorageTextBox.Modified Then
            DNutAnchorageTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ' Runs after the commit, so the drawing uses the value just written.
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same commit-then-check sequence, but it has no Handles clause, so it runs only
    ''' when attached with AddHandler.
    ''' </summary>
    Private Sub LbTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If LbTextBox.DataBindings.Count > 0 Then
            LbTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If LbTextBox.Modified Then
            LbTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as DNutAnchorageTextBox_LostFocus. The anchorage handler enables
    ''' this box only for AnchorageΤype3.
    ''' </summary>
    Private Sub DcircplateAnchorageTextbox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DcircplateAnchorageTextbox.LostFocus
        If DcircplateAnchorageTextbox.DataBindings.Count > 0 Then
            DcircplateAnchorageTextbox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If DcircplateAnchorageTextbox.Modified Then
            DcircplateAnchorageTextbox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Also enabled by the anchorage handler only for AnchorageΤype3, and it commits, validates and
    ''' redraws like the others.
    ''' </summary>
    Private Sub tcircplateAnchorageTextbox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tcircplateanchoragetextbox.LostFocus
        If tcircplateanchoragetextbox.DataBindings.Count > 0 Then
            tcircplateanchoragetextbox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tcircplateanchoragetextbox.Modified Then
            tcircplateanchoragetextbox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Enabled by the anchorage handler only for AnchorageΤype4, and it follows the shared
    ''' commit-then-check sequence.
    ''' </summary>
    Private Sub ASquarePlateAnchorageTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ASquarePlateAnchorageTextBox.LostFocus
        If ASquarePlateAnchorageTextBox.DataBindings.Count > 0 Then
            ASquarePlateAnchorageTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ASquarePlateAnchorageTextBox.Modified Then
            ASquarePlateAnchorageTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Also enabled only for AnchorageΤype4, and it updates no derived values.
    ''' </summary>
    Private Sub tSquarePlateAnchorageTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tSquarePlateAnchorageTextBox.LostFocus
        If tSquarePlateAnchorageTextBox.DataBindings.Count > 0 Then
            tSquarePlateAnchorageTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tSquarePlateAnchorageTextBox.Modified Then
            tSquarePlateAnchorageTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub


    ''' <summary>
    ''' A plain commit, validate and redraw, with no side effects on other controls.
    ''' </summary>
    Private Sub tgTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tgTextBox.LostFocus
        If tgTextBox.DataBindings.Count > 0 Then
            tgTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tgTextBox.Modified Then
            tgTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' This handler and the ones up to LcTextBox follow the same sequence, and none of them touches
    ''' the footing position.
    ''' </summary>
    Private Sub hstTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles hstTextBox.LostFocus
        If hstTextBox.DataBindings.Count > 0 Then
            hstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If hstTextBox.Modified Then
            hstTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub tstTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tstTextBox.LostFocus
        If tstTextBox.DataBindings.Count > 0 Then
            tstTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If tstTextBox.Modified Then
            tstTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub ast_plateTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ast_plateTextBox.LostFocus
        If ast_plateTextBox.DataBindings.Count > 0 Then
            ast_plateTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ast_plateTextBox.Modified Then
            ast_plateTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub ast_flangeTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ast_flangeTextBox.LostFocus
        If ast_flangeTextBox.DataBindings.Count > 0 Then
            ast_flangeTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If ast_flangeTextBox.Modified Then
            ast_flangeTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub LcTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles LcTextBox.LostFocus
        If LcTextBox.DataBindings.Count > 0 Then
            LcTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If LcTextBox.Modified Then
            LcTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Besides the usual commit and redraw, this handler recomputes the footing offsets and
    ''' repositions the footing on every focus loss, even when af was not edited. This way ar, br
    ''' and the footing follow the current state of CentralizePlateOnFootingCheckBox.
    ''' </summary>
    Private Sub afTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles afTextBox.LostFocus
        If afTextBox.DataBindings.Count > 0 Then
            afTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        ' While centring is on, each offset is half of the footing dimension left over after the
        ' plate. For example, af = 200 and BasePlate.height = 40 give ar = (200 − 40) / 2 = 80,
        ' and br comes from bf and BasePlate.width in the same way. The commit above must come
        ' first, because the formula reads Connection.Data.af and not the box text.
        If CentralizePlateOnFootingCheckBox.Checked = True Then
            arTextBox.Text = CStr((Connection.Data.af - Connection.Data.BasePlate.height) / 2)
            ' Assigning Text alone does not write to Connection.Data until the binding validates,
            ' so each derived value is committed at once. This line uses the indexer without a
            ' count check, so arTextBox and brTextBox must be bound here.
            arTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            brTextBox.Text = CStr((Connection.Data.bf - Connection.Data.BasePlate.width) / 2)
            brTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            ' The offsets are derived while centring is on, so both boxes are locked against
            ' typing, and the Else branch unlocks them.
            arTextBox.Enabled = False
            brTextBox.Enabled = False
        Else
            arTextBox.Enabled = True
            brTextBox.Enabled = True
        End If
        ' Runs after ar and br are committed, so the footing is placed with the centred offsets.
        PlaceFooting()
        If afTextBox.Modified Then
            afTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors afTextBox_LostFocus. Both offsets are recomputed from af and bf, so a change to
    ''' either dimension re-centres both axes.
    ''' </summary>
    Private Sub bfTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles bfTextBox.LostFocus
        If bfTextBox.DataBindings.Count > 0 Then
            bfTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If CentralizePlateOnFootingCheckBox.Checked = True Then
            arTextBox.Text = CStr((Connection.Data.af - Connection.Data.BasePlate.height) / 2)
            arTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            brTextBox.Text = CStr((Connection.Data.bf - Connection.Data.BasePlate.width) / 2)
            brTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            arTextBox.Enabled = False
            brTextBox.Enabled = False
        Else
            arTextBox.Enabled = True
            brTextBox.Enabled = True
        End If
        PlaceFooting()
        If bfTextBox.Modified Then
            bfTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub


    ''' <summary>
    ''' Has no effect on the offsets; it only commits, validates and redraws.
    ''' </summary>
    Private Sub hfTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles hfTextBox.LostFocus
        If hfTextBox.DataBindings.Count > 0 Then
            hfTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If hfTextBox.Modified Then
            hfTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Repositions the footing on every focus loss, before the Modified check. After the af or bf
    ''' handler has run with centring on, this box is disabled and its value comes from their
    ''' formula.
    ''' </summary>
    Private Sub arTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles arTextBox.LostFocus
        If arTextBox.DataBindings.Count > 0 Then
            arTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        PlaceFooting()
        If arTextBox.Modified Then
            arTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' Works the same as arTextBox_LostFocus for the other axis. PlaceFooting again runs whether or
    ''' not the box was edited.
    ''' </summary>
    Private Sub brTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles brTextBox.LostFocus
        If brTextBox.DataBindings.Count > 0 Then
            brTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        PlaceFooting()
        If brTextBox.Modified Then
            brTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' The bar diameter, cover and weld boxes below follow the plain commit-then-check sequence.
    ''' </summary>
    Private Sub dbarxTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dbarxTextBox.LostFocus
        If dbarxTextBox.DataBindings.Count > 0 Then
            dbarxTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If dbarxTextBox.Modified Then
            dbarxTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub dbaryTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dbaryTextBox.LostFocus
        If dbaryTextBox.DataBindings.Count > 0 Then
            dbaryTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If dbaryTextBox.Modified Then
            dbaryTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub barcoverTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BarcoverTextBox.LostFocus
        If BarcoverTextBox.DataBindings.Count > 0 Then
            BarcoverTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If BarcoverTextBox.Modified Then
            BarcoverTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub aflTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles aflTextBox.LostFocus
        If aflTextBox.DataBindings.Count > 0 Then
            aflTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If aflTextBox.Modified Then
            aflTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub awTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles awTextBox.LostFocus
        If awTextBox.DataBindings.Count > 0 Then
            awTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If awTextBox.Modified Then
            awTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' The two angle boxes follow the plain sequence too, and they are committed before
    ''' GetInputErrors reads them.
    ''' </summary>
    Private Sub degreesxyTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles degreesxyTextBox.LostFocus
        If degreesxyTextBox.DataBindings.Count > 0 Then
            degreesxyTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If degreesxyTextBox.Modified Then
            degreesxyTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    Private Sub degreesxzTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles degreesxzTextBox.LostFocus
        If degreesxzTextBox.DataBindings.Count > 0 Then
            degreesxzTextBox.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
        If degreesxzTextBox.Modified Then
            degreesxzTextBox.Modified = False
            DataChanged = True
            GetInputErrors()
            ExecuteCommand("Draw")
        End If
    End Sub

    ''' <summary>
    ''' The commit already writes Checked into HighBondSteel through the binding, and the explicit
    ''' assignment writes the same value again, so the property still matches the box when it is
    ''' unbound. CheckedChanged also fires when Checked is set from code or by the binding, so
    ''' DataChanged can be raised without a user edit. No validation or redraw follows.
    ''' </summary>
    Private Sub HighBondSteelCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HighBondSteelCheckBox.CheckedChanged
        If HighBondSteelCheckBox.DataBindings.Count > 0 Then
            HighBondSteelCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If HighBondSteelCheckBox.Checked = True Then
            Connection.Data.HighBondSteel = True
        Else
            Connection.Data.HighBondSteel = False
        End If
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. Checking the box sets
    ''' CalcLb and disables GroupBox15 so its inputs cannot be edited, and unchecking re-enables the
    ''' group. GetInputErrors runs on every change in either direction.
    ''' </summary>
    Private Sub CalcLbCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If CalcLbCheckBox.DataBindings.Count > 0 Then
            CalcLbCheckBox.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        End If
        If CalcLbCheckBox.Checked = True Then
            Connection.Data.CalcLb = True
            GroupBox15.Enabled = False
        Else
            Connection.Data.CalcLb = False
            GroupBox15.Enabled = True
        End If
        DataChanged = True
        GetInputErrors()
    End Sub

    ''' <summary>
    ''' Writes both flags so that CalcAnchorageEKOS and CalcAnchorageEC are always opposite. If
    ''' RadioButton2 sits in the same container and the user clicks it, RadioButton1 unchecks and
    ''' this handler sets EKOS False and EC True. RadioButton2_CheckedChanged then sets the same
    ''' pair, so the order in which the two handlers fire does not matter.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Connection.Data.CalcAnchorageEKOS = True
            Connection.Data.CalcAnchorageEC = False
        Else
            Connection.Data.CalcAnchorageEKOS = False
            Connection.Data.CalcAnchorageEC = True
        End If
        DataChanged = True
    End Sub
    ''' <summary>
    ''' Mirrors RadioButton1_CheckedChanged, and either handler on its own leaves the pair
    ''' consistent.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            Connection.Data.CalcAnchorageEKOS = False
            Connection.Data.CalcAnchorageEC = True
        Else
            Connection.Data.CalcAnchorageEKOS = True
            Connection.Data.CalcAnchorageEC = False
        End If
        DataChanged = True
    End Sub


    ''' <summary>
    ''' Only changes of AnchorageΤype0 raise this handler, but it reads all five buttons and applies
    ''' the first checked one, in order 0 to 4. Each branch sets exactly one anchorage flag to True
    ''' and enables only the inputs for that type. Type 2 enables DNutAnchorageTextBox, type 3
    ''' enables the circular plate boxes and their steel quality, and type 4 enables the square
    ''' plate boxes and their quality. If no button is checked, only DataChanged changes.
    ''' </summary>
    Private Sub AnchorageΤype0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AnchorageΤype0.CheckedChanged
        ' Kept so that the old picture can be disposed once a new one has replaced it.
        Dim oldImage As Image = PictureBox4.Image
        If AnchorageΤype0.Checked Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Connection.Data.LinearAnchorage = True
            Connection.Data.HookedAnchorage = False
            Connection.Data.NutAnchorage = False
            Connection.Data.CircPlateAnchorage = False
            Connection.Data.SquarePlateAnchorage = False
            ' Image.FromFile reads from the Resources folder under the executable's folder and
            ' throws if the file is missing. The loaded image keeps the file open until it is
            ' disposed.
            PictureBox4.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "linear.jpg"))

        ElseIf AnchorageΤype1.Checked Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Connection.Data.LinearAnchorage = False
            Connection.Data.HookedAnchorage = True
            Connection.Data.NutAnchorage = False
            Connection.Data.CircPlateAnchorage = False
            Connection.Data.SquarePlateAnchorage = False
            PictureBox4.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "hooked.jpg"))
        ElseIf AnchorageΤype2.Checked Then
            DNutAnchorageTextBox.Enabled = True
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Connection.Data.LinearAnchorage = False
            Connection.Data.HookedAnchorage = False
            Connection.Data.NutAnchorage = True
            Connection.Data.CircPlateAnchorage = False
            Connection.Data.SquarePlateAnchorage = False
            PictureBox4.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "bybolt.jpg"))
        ElseIf AnchorageΤype3.Checked Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = True
            tcircplateanchoragetextbox.Enabled = True
            CircPlateSteelQualityCombobox.Enabled = True
            ASquarePlateAnchorageTextBox.Enabled = False
            tSquarePlateAnchorageTextBox.Enabled = False
            SquarePlateSteelQualityComboBox.Enabled = False
            Connection.Data.LinearAnchorage = False
            Connection.Data.HookedAnchorage = False
            Connection.Data.NutAnchorage = False
            Connection.Data.CircPlateAnchorage = True
            Connection.Data.SquarePlateAnchorage = False
            ' Types 3 and 4 load the same file, but each call creates a new Image, so the previous
            ' image is still disposed below.
            PictureBox4.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))
        ElseIf AnchorageΤype4.Checked Then
            DNutAnchorageTextBox.Enabled = False
            DcircplateAnchorageTextbox.Enabled = False
            tcircplateanchoragetextbox.Enabled = False
            CircPlateSteelQualityCombobox.Enabled = False
            ASquarePlateAnchorageTextBox.Enabled = True
            tSquarePlateAnchorageTextBox.Enabled = True
            SquarePlateSteelQualityComboBox.Enabled = True
            Connection.Data.LinearAnchorage = False
            Connection.Data.HookedAnchorage = False
            Connection.Data.NutAnchorage = False
            Connection.Data.CircPlateAnchorage = False
            Connection.Data.SquarePlateAnchorage = True
            PictureBox4.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "byplate.jpg"))
        End If
        ' Disposing frees the previous bitmap and releases its file. The identity check stops the
        ' displayed image from being disposed when no branch ran and the picture was never
        ' replaced.
        If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox4.Image Then oldImage.Dispose()
        DataChanged = True
    End Sub

End Class
