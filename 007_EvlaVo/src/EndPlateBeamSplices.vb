''' <summary>
''' Checks a beam-to-beam end-plate splice by reusing the beam-to-column calculation. Calculate
''' copies the splice data onto the right-hand side of a new column-connection data object, gives
''' that column oversized properties, converts each load case, runs the column-connection
''' calculation, and maps its right-hand results back into one splice output per load case.
''' LoadCases must hold only UILibrary.LoadCaseMNV items. Outputs stays Nothing until the first call
''' and is replaced on each call. The data and output classes below are serializable holders with no
''' validation.
''' </summary>
<System.Serializable()> Public Class EndPlateBeamSplicesConnection
    Public Data As New EndPlateBeamSplicesData
    Public LoadCases As New ArrayList
    Public Outputs As ArrayList
    Private _ProjectName As String = "Project 1"
    Private _ConnectionName As String = "Connection 1"
    Public Property ProjectName() As String
        Get
            Return _ProjectName
        End Get
        Set
            _ProjectName = Value
        End Set
    End Property
    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set
            _ConnectionName = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh column-connection model and a new Outputs list on each call, so repeated
    ''' calls carry no state from earlier runs.
    ''' </summary>
    Public Sub Calculate()
        With Data
            'prepare connection
            Dim col As New EndPlateBeamColumnData
            ' aw and afl map to abp1_right and abp2_right, and the right-side backing plates are
            ' forced off.
            col.abp1_right = .aw
            col.abp2_right = .afl
            col.ah_fcol_right = .ah_fcol
            col.BackingPlateDown_right = False
            col.BackingPlateUp_right = False
            ' CopyTo fills the right-hand objects that the column data class has already created.
            .Beam.CopyTo(col.BeamRight)
            .Bolts.CopyTo(col.BoltsRight)
            col.gamaM0 = .gamaM0
            col.gamaM2 = .gamaM2
            col.h_haunch_right = .h_haunch
            col.Haunch_right = .UseOfHaunch
            .Haunch.CopyTo(col.HaunchRight)
            ' Places the beam on the right of the column, which is why every result below is read
            ' from the _right fields.
            col.Left_Connection = False

            col.Stiffener_beam_right = .Stiffener_beam
            col.Theta_right = .Theta
            ' The angle is negated here, and the moment is negated in each converted load case,
            ' when both move into the right-hand model.
            col.degrees_right = -.degrees
            col.tst_beam_right = .tst_beam
            col.bst_beam_right = .bst_beam
            col.fy_stiff_beam_right = .fy_stiff_beam
            .EndPlate.CopyTo(col.EndPlateRight)

            col.Column.Welded = True
            ' give the column huge values so that it never governs
            col.Column.b = 5000
            col.Column.h = 25000
            col.Column.c = 23000
            col.Column.fu = 10000000000.0#
            col.Column.fy = 10000000000.0#
            col.Column.Iradiusy = 10000000000.0#
            col.Column.Iradiusz = 10000000000.0#
            col.Column.Iy = 10000000000.0#
            col.Column.Iz = 10000000000.0#
            col.Column.tf = 1000
            col.Column.tw = 1000
            col.Column.Wely = 10000000000.0#
            col.Column.Welz = 10000000000.0#
            col.Column.Wply = 10000000000.0#
            col.Column.Wplz = 10000000000.0#
            col.Column.isH = True
            col.Column.Area = 10000000000.0#
            ' The column-side options are switched off explicitly instead of relying on the column
            ' data defaults, one of which (Stiffener_over) is True.
            col.CheckRotationalCapacity = False
            col.Stiffener_below = False
            col.Stiffener_over = False
            col.Esteel = 210
            col.UseOfColumnWebPlates = False


            Dim con As New EndPlateBeamColumnConnection
            con.BeamSplices = True
            con.Data = col
            con.LoadCases = New ArrayList
            ' A LoadCases item of any other type raises InvalidCastException here. Ned, Ved and
            ' Med fill the last three constructor slots, the other six are 0, and Med is negated,
            ' so a Med of 120 is passed as -120.
            For Each load As UILibrary.LoadCaseMNV In Me.LoadCases
                con.LoadCases.Add(New UILibrary.LoadCase_10(load.ID, 0, 0, 0, 0, 0, 0, load.Ned, load.Ved, -load.Med))
            Next

            con.Calculate()

            ' Outputs are paired with load cases by position, so the column calculation must
            ' return one output per load case in the same order. A longer output list would index
            ' past the end of LoadCases and throw.
            Dim loadCaseIndex As Int32 = 0
            Me.Outputs = New ArrayList
            For Each o As EndPlateBeamColumnOutputs In con.Outputs
                Dim outp As New EndPlateBeamSplicesOutputs
                outp.AxialExceedsUpperBound = o.AxialExceedsUpperBound_right
                outp.Fbolts = o.V_F_final_right
                outp.InteractionCapacity = o.InteractionBoltsCapacity_right
                outp.MomentCapacity = o.Moment_Capacity_right
                outp.Mrd = o.MRd_right
                outp.Vrd = o.VRd_right
                outp.ShearCapacity = o.Shear_Capacity_right
                outp.WeldCapacity = o.Weld_Capacity_right
                ' Uses the original, un-negated Med. For example, Med = 120 with a rotation of
                ' -0.004 gives Sj = 30000.
                outp.Sj = Math.Abs(CType(Me.LoadCases(loadCaseIndex), UILibrary.LoadCaseMNV).Med / o.Rotation_right)
                ' A load case fails if the axial flag is set or any of the four ratios is strictly
                ' above 1. A moment ratio of exactly 1.0 passes and 1.02 fails. Mrd, Vrd and Sj
                ' are not tested.
                If outp.AxialExceedsUpperBound Or outp.InteractionCapacity > 1 Or outp.MomentCapacity > 1 Or outp.ShearCapacity > 1 Or outp.WeldCapacity > 1 Then
                    outp.ComboFails = True
                End If
                Me.Outputs.Add(outp)
                loadCaseIndex += 1
            Next
        End With
    End Sub
End Class

''' <summary>
''' Input for one splice. Calculate copies the members it needs into the right-hand side of the
''' column model, and these defaults (degrees 5, Theta 45, no haunch, no beam stiffener) replace the
''' column data defaults they map onto.
''' </summary>
<System.Serializable()> Public Class EndPlateBeamSplicesData
    Private _degrees As Double = 5
    Private _Theta As Double = 45
    Public HollowRectSection As Boolean
    Public Bolts As New UILibrary.Boltvalues
    Public Beam As New UILibrary.Membervalues
    Public EndPlate As New UILibrary.EndplateBoltsvalues
    Public Haunch As New UILibrary.Membervalues
    Public BoltsUp As Boolean
    Public BoltsBeside As Boolean
    Public BoltsBelow As Boolean
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
    Public BoltsDistances As Double()
    Private _aw As Double = 4
    Private _afl As Double = 4
    Private _UseOfHaunch As Boolean = False
    Private _bst_beam As Double = 100
    Private _tst_beam As Double = 10
    Private _ah_fcol As Double = 3
    Private _h_haunch As Double = 300

    Private _Stiffener_beam As Boolean = False

    Private _fy_stiff_beam As Double
    Public Property degrees() As Double
        Get
            Return _degrees
        End Get
        Set
            _degrees = Value
        End Set
    End Property
    Public Property Theta() As Double
        Get
            Return _Theta
        End Get
        Set
            _Theta = Value
        End Set
    End Property

    Public Property aw() As Double
        Get
            Return _aw
        End Get
        Set
            _aw = Value
        End Set
    End Property
    Public Property afl() As Double
        Get
            Return _afl
        End Get
        Set
            _afl = Value
        End Set
    End Property
    Public Property UseOfHaunch() As Boolean
        Get
            Return _UseOfHaunch
        End Get
        Set
            _UseOfHaunch = Value
        End Set
    End Property
    Public Property bst_beam() As Double
        Get
            Return _bst_beam
        End Get
        Set
            _bst_beam = Value
        End Set
    End Property
    Public Property tst_beam() As Double
        Get
            Return _tst_beam
        End Get
        Set
            _tst_beam = Value
        End Set
    End Property
    Public Property ah_fcol() As Double
        Get
            Return _ah_fcol
        End Get
        Set
            _ah_fcol = Value
        End Set
    End Property
    Public Property h_haunch() As Double
        Get
            Return _h_haunch
        End Get
        Set
            _h_haunch = Value
        End Set
    End Property
    Public Property Stiffener_beam() As Boolean
        Get
            Return _Stiffener_beam
        End Get
        Set
            _Stiffener_beam = Value
        End Set
    End Property
    Public Property fy_stiff_beam() As Double
        Get
            Return _fy_stiff_beam
        End Get
        Set
            _fy_stiff_beam = Value
        End Set
    End Property
End Class

''' <summary>
''' Calculate fills one of these per load case from the right-hand column-connection outputs, and
''' ComboFails holds the combined pass/fail result.
''' </summary>
<System.Serializable()> Public Class EndPlateBeamSplicesOutputs
    Public AxialExceedsUpperBound As Boolean
    Public Mrd As Double
    Public MomentCapacity As Double
    Public InteractionCapacity As Double
    Public Fbolts As Double()
    Public Vrd As Double
    Public ShearCapacity As Double
    Public WeldCapacity As Double
    Public fvwd_weld As Double
    Public fsd_weld As Double
    Public Sj As Double ' beam end initial stiffness Sj.ini
    Public ComboFails As Boolean = False
End Class
