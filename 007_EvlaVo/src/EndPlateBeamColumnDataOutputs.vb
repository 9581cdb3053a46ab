''' <summary>
''' Holds every input for an end-plate beam-to-column connection with beams on both sides of a
''' column, as mirrored _left/_right groups of member, bolt, end-plate, haunch, stiffener,
''' backing-plate and numeric values, plus column stiffener and column web plate settings. The
''' companion outputs class carries one set of results per load case in the same left/right split.
''' Both are marked Serializable so whole objects can go through .NET serialization, which also
''' requires every referenced UILibrary type to be serializable. Each property is a plain
''' pass-through with no validation, so zero or negative sizes are stored as given and the defaults
''' hold only until overwritten. The splice calculation fills only the right-hand members and sets
''' Left_Connection to False, which leaves every left-hand field at its default.
''' </summary>
<System.Serializable()> Public Class EndPlateBeamColumnData
    ' Column geometry
    Public Column As New UILibrary.Membervalues
    ''' <summary>
    ''' Every member group is created with New on construction, so each exists before any caller
    ''' reads it or copies into it. Left and right groups are separate instances.
    ''' </summary>
    Public BoltsLeft As New UILibrary.Boltvalues
    Public BeamLeft As New UILibrary.Membervalues   'beam geometry
    Public HaunchLeft As New UILibrary.Membervalues 'haunch geometry
    Public EndPlateLeft As New UILibrary.EndplateBoltsvalues
    ''' <summary>
    ''' Right-hand counterparts of the left set. The splice calculation copies its beam, bolt,
    ''' haunch and end-plate values into these existing instances with CopyTo rather than assigning
    ''' new objects, so these objects must already exist.
    ''' </summary>
    Public BoltsRight As New UILibrary.Boltvalues
    Public BeamRight As New UILibrary.Membervalues  'beam geometry
    Public HaunchRight As New UILibrary.Membervalues 'haunch geometry
    Public EndPlateRight As New UILibrary.EndplateBoltsvalues
    ''' <summary>
    ''' Defaults are 1.25 and 1.0. The splice calculation overwrites both from its own data before
    ''' calculating, so these defaults matter only when this class is filled directly.
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
    ''' <summary>
    ''' Default 210, stored as given with no unit conversion. The splice calculation also sets 210
    ''' explicitly.
    ''' </summary>
    Public Esteel As Double = 210
    ''' <summary>
    ''' No array is allocated here, so both distance arrays are Nothing until a caller assigns them.
    ''' </summary>
    Public BoltsDistances_right As Double()
    Public BoltsDistances_left As Double()
    'geometry
    Private _Left_Connection As Boolean = True   'If the beam is on the left or from the right of the column
    Private _Lateral_Unbraced_Frame As Boolean 'used for column web in buckling
    Private _No_Upper_Floor As Boolean
    ''' <summary>
    ''' False by default, and the splice path also forces it to False.
    ''' </summary>
    Private _CheckRotationalCapacity As Boolean = False 'does the rotation capacity of the connection need to be checked
    ''' <summary>
    ''' By default a stiffener is placed over and none below. The splice path switches both off.
    ''' </summary>
    Private _Stiffener_over As Boolean = True
    Private _Stiffener_below As Boolean
    Private _Extend_col_over_fbeam As Double = 500
    Private _bst As Double = 100
    Private _tst As Double = 15
    Private _dist_stiffeners As Double = 300.0 ' distance between stiffeners
    Private _ast_web_col As Double = 3
    ''' <summary>
    ''' _fy_stiff and _dist_st_fbeam have no initializer, so they start at 0 until set.
    ''' </summary>
    Private _fy_stiff As Double
    Private _dist_st_fbeam As Double
    ' Joint geometry for Left and Right beams
    Private _Haunch_left As Boolean = True
    Private _Haunch_right As Boolean = True
    Private _Stiffener_beam_right As Boolean = True
    Private _Stiffener_beam_left As Boolean = True
    Private _bst_beam_right As Double = 100
    Private _bst_beam_left As Double = 100
    Private _tst_beam_right As Double = 10
    Private _tst_beam_left As Double = 10
    ''' <summary>
    ''' The beam stiffener yield values start at 0. The splice copies its fy_stiff_beam into the
    ''' right one, and that value is also 0 unless set.
    ''' </summary>
    Private _fy_stiff_beam_right As Double
    Private _fy_stiff_beam_left As Double
    ''' <summary>
    ''' Default 0. The splice path stores the negated value of its degrees setting in degrees_right,
    ''' so the splice default of 5 arrives here as -5.
    ''' </summary>
    Private _degrees_left As Double = 0
    Private _degrees_right As Double = 0
    ''' <summary>
    ''' abp1_right and abp2_right receive the splice's aw and afl values (both default 4), which
    ''' replace these defaults of 3 and 4.
    ''' </summary>
    Private _abp1_right As Double = 3
    Private _abp2_right As Double = 4
    Private _abp1_left As Double = 3
    Private _abp2_left As Double = 4
    ''' <summary>
    ''' ah_fcol_right is overwritten by the splice's ah_fcol, whose default of 3 differs from the 4
    ''' used here.
    ''' </summary>
    Private _ah_fcol_left As Double = 4
    Private _ah_fcol_right As Double = 4
    Private _Lb_left As Double = 3
    Private _Lb_right As Double = 3
    ''' <summary>
    ''' Theta_right's default of 30 is replaced by the splice's Theta, which defaults to 45.
    ''' </summary>
    Private _Theta_right As Double = 30
    Private _Theta_left As Double = 30
    ''' <summary>
    ''' h_haunch_right's default of 30 is replaced by the splice's h_haunch, which defaults to 300.
    ''' </summary>
    Private _h_haunch_left As Double = 30
    Private _h_haunch_right As Double = 30
    'column web plates
    Private _UseOfColumnWebPlates As Boolean = False
    Private _ls As Double = 200
    Private _bs As Double = 220
    Private _ts As Double = 15
    Private _dist_webplate_over_endplate As Double = 0
    Private _aColumnWebPlates As Double = 6
    'Joint  Additional
    Private _BackingPlateUp_right As Boolean = False
    Private _BackingPlateDown_right As Boolean = False
    Private _BackingPlateUp_left As Boolean = False
    Private _BackingPlateDown_left As Boolean = False
    ''' <summary>
    ''' The steel quality is held as text, default "S235", and no check is made on the string.
    ''' </summary>
    Private _BackingPlateSteelQuality As String = "S235"
    Private _hbp As Double = 250
    Private _bbp As Double = 200
    Private _tbp As Double = 20
    Private _ebp As Double = 50

    ''' <summary>
    ''' Every property below is a direct get/set of its backing field with no side effects, so
    ''' setting one never recomputes or resets another.
    ''' </summary>
    Public Property Left_Connection() As Boolean
        Get
            Return _Left_Connection
        End Get
        Set
            _Left_Connection = Value
        End Set
    End Property
    Public Property Lateral_Unbraced_Frame() As Boolean
        Get
            Return _Lateral_Unbraced_Frame
        End Get
        Set
            _Lateral_Unbraced_Frame = Value
        End Set
    End Property
    Public Property No_Upper_Floor() As Boolean
        Get
            Return _No_Upper_Floor
        End Get
        Set
            _No_Upper_Floor = Value
        End Set
    End Property
    Public Property CheckRotationalCapacity() As Boolean
        Get
            Return _CheckRotationalCapacity
        End Get
        Set
            _CheckRotationalCapacity = Value
        End Set
    End Property
    Public Property Stiffener_over() As Boolean
        Get
            Return _Stiffener_over
        End Get
        Set
            _Stiffener_over = Value
        End Set
    End Property
    Public Property Stiffener_below() As Boolean
        Get
            Return _Stiffener_below
        End Get
        Set
            _Stiffener_below = Value
        End Set
    End Property
    Public Property Extend_col_over_fbeam() As Double
        Get
            Return _Extend_col_over_fbeam
        End Get
        Set
            _Extend_col_over_fbeam = Value
        End Set
    End Property
    Public Property bst() As Double
        Get
            Return _bst
        End Get
        Set
            _bst = Value
        End Set
    End Property
    Public Property tst() As Double
        Get
            Return _tst
        End Get
        Set
            _tst = Value
        End Set
    End Property
    Public Property dist_stiffeners() As Double
        Get
            Return _dist_stiffeners
        End Get
        Set
            _dist_stiffeners = Value
        End Set
    End Property
    Public Property ast_web_col() As Double
        Get
            Return _ast_web_col
        End Get
        Set
            _ast_web_col = Value
        End Set
    End Property
    Public Property fy_stiff() As Double
        Get
            Return _fy_stiff
        End Get
        Set
            _fy_stiff = Value
        End Set
    End Property
    Public Property dist_st_fbeam() As Double
        Get
            Return _dist_st_fbeam
        End Get
        Set
            _dist_st_fbeam = Value
        End Set
    End Property
    Public Property Haunch_left() As Boolean
        Get
            Return _Haunch_left
        End Get
        Set
            _Haunch_left = Value
        End Set
    End Property
    Public Property Haunch_right() As Boolean
        Get
            Return _Haunch_right
        End Get
        Set
            _Haunch_right = Value
        End Set
    End Property
    Public Property Stiffener_beam_right() As Boolean
        Get
            Return _Stiffener_beam_right
        End Get
        Set
            _Stiffener_beam_right = Value
        End Set
    End Property
    Public Property Stiffener_beam_left() As Boolean
        Get
            Return _Stiffener_beam_left
        End Get
        Set
            _Stiffener_beam_left = Value
        End Set
    End Property
    Public Property bst_beam_right() As Double
        Get
            Return _bst_beam_right
        End Get
        Set
            _bst_beam_right = Value
        End Set
    End Property
    Public Property bst_beam_left() As Double
        Get
            Return _bst_beam_left
        End Get
        Set
            _bst_beam_left = Value
        End Set
    End Property
    Public Property tst_beam_right() As Double
        Get
            Return _tst_beam_right
        End Get
        Set
            _tst_beam_right = Value
        End Set
    End Property
    Public Property tst_beam_left() As Double
        Get
            Return _tst_beam_left
        End Get
        Set
            _tst_beam_left = Value
        End Set
    End Property
    Public Property fy_stiff_beam_right() As Double
        Get
            Return _fy_stiff_beam_right
        End Get
        Set
            _fy_stiff_beam_right = Value
        End Set
    End Property
    Public Property fy_stiff_beam_left() As Double
        Get
            Return _fy_stiff_beam_left
        End Get
        Set
            _fy_stiff_beam_left = Value
        End Set
    End Property
    Public Property degrees_left() As Double
        Get
            Return _degrees_left
        End Get
        Set
            _degrees_left = Value
        End Set
    End Property
    Public Property ah_fcol_left() As Double
        Get
            Return _ah_fcol_left
        End Get
        Set
            _ah_fcol_left = Value
        End Set
    End Property
    Public Property Lb_left() As Double
        Get
            Return _Lb_left
        End Get
        Set
            _Lb_left = Value
        End Set
    End Property
    Public Property degrees_right() As Double
        Get
            Return _degrees_right
        End Get
        Set
            _degrees_right = Value
        End Set
    End Property
    Public Property abp1_right() As Double
        Get
            Return _abp1_right
        End Get
        Set
            _abp1_right = Value
        End Set
    End Property
    Public Property abp2_right() As Double
        Get
            Return _abp2_right
        End Get
        Set
            _abp2_right = Value
        End Set
    End Property
    Public Property ah_fcol_right() As Double
        Get
            Return _ah_fcol_right
        End Get
        Set
            _ah_fcol_right = Value
        End Set
    End Property
    Public Property Lb_right() As Double
        Get
            Return _Lb_right
        End Get
        Set
            _Lb_right = Value
        End Set
    End Property
    Public Property abp1_left() As Double
        Get
            Return _abp1_left
        End Get
        Set
            _abp1_left = Value
        End Set
    End Property
    Public Property abp2_left() As Double
        Get
            Return _abp2_left
        End Get
        Set
            _abp2_left = Value
        End Set
    End Property
    Public Property Theta_right() As Double
        Get
            Return _Theta_right
        End Get
        Set
            _Theta_right = Value
        End Set
    End Property
    Public Property Theta_left() As Double
        Get
            Return _Theta_left
        End Get
        Set
            _Theta_left = Value
        End Set
    End Property
    Public Property h_haunch_left() As Double
        Get
            Return _h_haunch_left
        End Get
        Set
            _h_haunch_left = Value
        End Set
    End Property
    Public Property h_haunch_right() As Double
        Get
            Return _h_haunch_right
        End Get
        Set
            _h_haunch_right = Value
        End Set
    End Property
    Public Property UseOfColumnWebPlates() As Boolean
        Get
            Return _UseOfColumnWebPlates
        End Get
        Set
            _UseOfColumnWebPlates = Value
        End Set
    End Property
    Public Property ls() As Double
        Get
            Return _ls
        End Get
        Set
            _ls = Value
        End Set
    End Property
    Public Property bs() As Double
        Get
            Return _bs
        End Get
        Set
            _bs = Value
        End Set
    End Property
    Public Property ts() As Double
        Get
            Return _ts
        End Get
        Set
            _ts = Value
        End Set
    End Property
    Public Property dist_webplate_over_endplate() As Double
        Get
            Return _dist_webplate_over_endplate
        End Get
        Set
            _dist_webplate_over_endplate = Value
        End Set
    End Property
    Public Property aColumnWebPlates() As Double
        Get
            Return _aColumnWebPlates
        End Get
        Set
            _aColumnWebPlates = Value
        End Set
    End Property
    Public Property BackingPlateUp_right() As Boolean
        Get
            Return _BackingPlateUp_right
        End Get
        Set
            _BackingPlateUp_right = Value
        End Set
    End Property
    Public Property BackingPlateDown_right() As Boolean
        Get
            Return _BackingPlateDown_right
        End Get
        Set
            _BackingPlateDown_right = Value
        End Set
    End Property
    Public Property BackingPlateUp_left() As Boolean
        Get
            Return _BackingPlateUp_left
        End Get
        Set
            _BackingPlateUp_left = Value
        End Set
    End Property
    Public Property BackingPlateDown_left() As Boolean
        Get
            Return _BackingPlateDown_left
        End Get
        Set
            _BackingPlateDown_left = Value
        End Set
    End Property
    Public Property BackingPlateSteelQuality() As String
        Get
            Return _BackingPlateSteelQuality
        End Get
        Set
            _BackingPlateSteelQuality = Value
        End Set
    End Property
    Public Property hbp() As Double
        Get
            Return _hbp
        End Get
        Set
            _hbp = Value
        End Set
    End Property
    Public Property bbp() As Double
        Get
            Return _bbp
        End Get
        Set
            _bbp = Value
        End Set
    End Property
    Public Property tbp() As Double
        Get
            Return _tbp
        End Get
        Set
            _tbp = Value
        End Set
    End Property
    Public Property ebp() As Double
        Get
            Return _ebp
        End Get
        Set
            _ebp = Value
        End Set
    End Property
End Class

''' <summary>
''' Results written by the connection calculation. Scalar fields default to 0 and array fields to
''' Nothing until the calculation assigns them, so a reader should check arrays before indexing.
''' </summary>
<System.Serializable()> Public Class EndPlateBeamColumnOutputs
    ''' <summary>
    ''' Rotation_right is the divisor in the splice stiffness, computed as the absolute value of Med
    ''' / Rotation_right. Double division does not throw, so a zero rotation gives Infinity, or NaN
    ''' when Med is also 0.
    ''' </summary>
    Public Rotation_right As Double
    Public Rotation_left As Double
    ''' <summary>
    ''' The splice path compares the right-hand moment, shear, weld and bolt interaction values
    ''' against 1 and marks a load case failed when any of them is above 1. MRd and VRd are copied
    ''' but not tested.
    ''' </summary>
    Public Moment_Capacity_right As Double
    Public Moment_Capacity_left As Double
    Public Moment_Capacity_Total As Double
    Public Shear_Capacity_right As Double
    Public Shear_Capacity_left As Double
    Public V_Interaction_Capacity_right As Double()
    Public V_Interaction_Capacity_left As Double()
    Public V_Fail_Interaction_right As Integer()
    Public V_Fail_Interaction_left As Integer()
    ''' <summary>
    ''' The splice output assigns V_F_final_right to its Fbolts field. Arrays are reference types,
    ''' so both objects then point at the same array.
    ''' </summary>
    Public V_F_final_right As Double()
    Public V_F_final_left As Double()
    Public VRd_right As Double
    Public VRd_left As Double
    Public MRd_right As Double
    Public MRd_left As Double
    Public Fcws_right As Double 'tension to stiffeneed web of column
    Public Fcws_left As Double 'tension to stiffeneed web of column
    Public Fcwc_right As Double 'compression to unstiffeneed web of column
    Public Fcwc_left As Double 'compression to unstiffeneed web of column
    Public Fbfc_right As Double 'compression to beam flange and web
    Public Fbfc_left As Double 'compression to beam flange and web
    Public V_Fcwt_right As Double()
    Public V_Fcwt_left As Double()
    Public V_Fcfb_right As Double()
    Public V_Fcfb_left As Double()
    Public V_Fpb_right As Double()
    Public V_Fpb_left As Double()
    Public V_Fbwt_right As Double()
    Public V_Fbwt_left As Double()
    Public Weld_Capacity_right As Double
    Public Weld_Capacity_left As Double
    Public StiffnessZone_right As StiffnessZone
    Public StiffnessZone_left As StiffnessZone
    Public StrengthClass_right As StrengthClass
    Public StrengthClass_left As StrengthClass
    Public CriticalMechanisms_right As CriticalMechanism()
    Public CriticalMechanisms_left As CriticalMechanism()
    Public SufficientRotationCapacityEC_right As Boolean
    Public NoNeedToCheckRotationCapacity_right As Boolean
    Public SufficientRotationCapacityEC_left As Boolean
    Public NoNeedToCheckRotationCapacity_left As Boolean
    'bolt interaction
    Public InteractionBoltsCapacity_right As Double
    Public InteractionBoltsCapacity_left As Double
    'column panel
    Public AxialExceedsUpperBound_right As Boolean
    Public AxialExceedsUpperBound_left As Boolean
    Public WeldStrengthColumnPlates As Double
    Public WeldColumnPlatesCapacity As Double
    Public l_up_right_columnwebplates, l_down_right_columnwebplates As Double
    Public l_up_left_columnwebplates, l_down_left_columnwebplates As Double
    Public FailColumnWebPlate_distances As Boolean
    Public d1, d2, d3, d4 As Double
    Public f1, f2, f3, f4 As Double
    Public minhb_right, minhb_left As Double
    Public MinimumDistance_of_bp_over_first_bolt_row_right As Double
    Public MinimumDistance_of_bp_over_first_bolt_row_left As Double
    Public Extend_BP_over_FirstRow_right As Double
    Public Extend_BP_over_FirstRow_left As Double
    ''' <summary>
    ''' Starts False. Nothing in this class sets it, so it stays False unless the calculation
    ''' assigns it.
    ''' </summary>
    Public ComboFails As Boolean = False
End Class
