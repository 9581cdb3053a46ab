''' <summary>
''' One bolt size and grade. Setting Type or Quality fills the dimensions (ISO 4014/4032/7089,
''' EN 1090-2 hole clearances) and fyb/fub (EN 1993-1-8 Table 3.1), unless CustomDims is set.
''' </summary>
<Serializable()>
Public Class Boltvalues

    Private _Type As String = "M20"
    Private _Quality As String = "8.8"
    Private _CustomDims As Boolean
    Private _OversizeHoles As Boolean
    Private _UseAs As Boolean = True

    Private _d, _d0, _dn, _dw, _th, _tn, _tw As Double
    Private _fyb, _fub As Double
    Private _BoltArea, _BoltEffectiveArea As Double

    Public TextGR, TextEN As String

    Public Sub New()
        ' The constructor fills from the field defaults, so a new instance is an M20 8.8 bolt: d =
        ' 20, d0 = 22, fyb = 640, fub = 800.
        FillDims()
        FillStrengths()
    End Sub

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
            ' While CustomDims is True only the name changes, and the typed dimensions are kept.
            ' Otherwise every dimension is rewritten from the table for the new size.
            If Not CustomDims Then FillDims()
        End Set
    End Property
    Public Property Quality() As String
        Get
            Return _Quality
        End Get
        Set(ByVal Value As String)
            _Quality = Value
            ' A grade that is not in FillStrengths leaves fyb and fub at their previous values.
            If Not CustomDims Then FillStrengths()
        End Set
    End Property
    Public Property CustomDims() As Boolean
        Get
            Return _CustomDims
        End Get
        Set(ByVal Value As Boolean)
            ' Setting this flag refills nothing. Turning it back to False keeps the current values
            ' until Type, Quality or OversizeHoles is set again.
            _CustomDims = Value
        End Set
    End Property
    Public Property OversizeHoles() As Boolean
        Get
            Return _OversizeHoles
        End Get
        Set(ByVal Value As Boolean)
            _OversizeHoles = Value
            ' Only d0 depends on this flag, but FillDims rewrites all the dimensions of the
            ' current Type.
            If Not CustomDims Then FillDims()
        End Set
    End Property
    Public Property UseAs() As Boolean
        Get
            Return _UseAs
        End Get
        Set(ByVal Value As Boolean)
            _UseAs = Value
        End Set
    End Property
    Public Property d() As Double
        Get
            Return _d
        End Get
        Set(ByVal Value As Double)
            ' Setting d directly does not update BoltArea, d0 or BoltEffectiveArea; only FillDims
            ' keeps them in step.
            _d = Value
        End Set
    End Property
    Public Property d0() As Double
        Get
            Return _d0
        End Get
        Set(ByVal Value As Double)
            _d0 = Value
        End Set
    End Property
    Public Property dn() As Double
        Get
            Return _dn
        End Get
        Set(ByVal Value As Double)
            _dn = Value
        End Set
    End Property
    Public Property dw() As Double
        Get
            Return _dw
        End Get
        Set(ByVal Value As Double)
            _dw = Value
        End Set
    End Property
    Public Property th() As Double
        Get
            Return _th
        End Get
        Set(ByVal Value As Double)
            _th = Value
        End Set
    End Property
    Public Property tn() As Double
        Get
            Return _tn
        End Get
        Set(ByVal Value As Double)
            _tn = Value
        End Set
    End Property
    Public Property tw() As Double
        Get
            Return _tw
        End Get
        Set(ByVal Value As Double)
            _tw = Value
        End Set
    End Property
    Public Property fyb() As Double
        Get
            Return _fyb
        End Get
        Set(ByVal Value As Double)
            _fyb = Value
        End Set
    End Property
    Public Property fub() As Double
        Get
            Return _fub
        End Get
        Set(ByVal Value As Double)
            _fub = Value
        End Set
    End Property
    ''' <summary>Gross area of the shank, pi * d^2 / 4 (mm²).</summary>
    Public Property BoltArea() As Double
        Get
            Return _BoltArea
        End Get
        Set(ByVal Value As Double)
            _BoltArea = Value
        End Set
    End Property
    ''' <summary>Tensile stress area As (mm²).</summary>
    Public Property BoltEffectiveArea() As Double
        Get
            Return _BoltEffectiveArea
        End Get
        Set(ByVal Value As Double)
            _BoltEffectiveArea = Value
        End Set
    End Property

#Region " FUNCTIONS "
    ' Per size: d, As, nut across flats, washer diameter, head height, nut height, washer thickness,
    ' normal and oversize hole clearance.
    Private Sub FillDims()
        Dim v() As Double
        ' A size that is not listed, such as "M14", returns early and leaves every dimension as it
        ' was.
        Select Case _Type
            Case "M12" : v = New Double() {12, 84.3, 18, 24, 7.5, 10.8, 2.5, 1, 3}
            Case "M16" : v = New Double() {16, 157, 24, 30, 10, 14.8, 3, 2, 4}
            Case "M20" : v = New Double() {20, 245, 30, 37, 12.5, 18, 3, 2, 4}
            Case "M22" : v = New Double() {22, 303, 34, 39, 14, 19.4, 3, 2, 4}
            Case "M24" : v = New Double() {24, 353, 36, 44, 15, 21.5, 4, 2, 6}
            Case "M27" : v = New Double() {27, 459, 41, 50, 17, 23.8, 4, 3, 8}
            Case "M30" : v = New Double() {30, 561, 46, 56, 18.7, 25.6, 4, 3, 8}
            Case "M36" : v = New Double() {36, 817, 55, 66, 22.5, 31, 5, 3, 8}
            Case Else : Return
        End Select
        d = v(0)
        ' The gross area is worked out from d rather than taken from the table. For M20 it is
        ' 3.1416 * 400 / 4 ≈ 314.16 mm², against an As of 245 mm².
        BoltArea = Math.PI * d ^ 2 / 4
        BoltEffectiveArea = v(1)
        dn = v(2)
        dw = v(3)
        th = v(4)
        tn = v(5)
        tw = v(6)
        ' The clearance is added to d. For M20, normal holes give 20 + 2 = 22 and oversize holes
        ' give 20 + 4 = 24.
        d0 = d + If(OversizeHoles, v(8), v(7))
    End Sub

    Private Sub FillStrengths()
        ' Grades are matched as exact strings, so "8.8" is matched but "8,8" is not and leaves
        ' both strengths unchanged.
        Select Case _Quality
            Case "4.6" : fyb = 240 : fub = 400
            Case "4.8" : fyb = 320 : fub = 400
            Case "5.6" : fyb = 300 : fub = 500
            Case "5.8" : fyb = 400 : fub = 500
            Case "6.8" : fyb = 480 : fub = 600
            Case "8.8" : fyb = 640 : fub = 800
            Case "10.9" : fyb = 900 : fub = 1000
        End Select
    End Sub

    Public Sub CopyTo(ByVal v As Boltvalues)
        ' CustomDims goes first so that setting Type and Quality does not overwrite the copied values.
        With v
            .CustomDims = True
            .Type = Type
            .Quality = Quality
            ' Because CustomDims is already True on the target, this does not recompute d0, and
            ' the d0 copied below is the one that counts.
            .OversizeHoles = OversizeHoles
            .UseAs = UseAs
            .d = d
            .d0 = d0
            .dn = dn
            .dw = dw
            .th = th
            .tn = tn
            .tw = tw
            .fyb = fyb
            .fub = fub
            .BoltArea = BoltArea
            .BoltEffectiveArea = BoltEffectiveArea
            ' The source's flag is restored last. The target ends with the same CustomDims as the
            ' source, and because this setter refills nothing, the copied values stay as they are.
            .CustomDims = CustomDims
        End With
    End Sub
#End Region
End Class
