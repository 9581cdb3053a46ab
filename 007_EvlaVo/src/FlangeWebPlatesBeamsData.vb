''' <summary>
''' Holds the input for the connection check: bolt, beam and plate descriptors plus partial factors,
''' weld throats and plate sizes, all read and temporarily rescaled by
''' FlangeWebPlatesBeamsConnection.Calculate. Fields start at working defaults, so a new instance
''' can be calculated at once.
''' </summary>
<Serializable()> Public Class FlangeWebPlatesBeamsData

    Public FlangeBolts As New UILibrary.Boltvalues
    Public WebBolts As New UILibrary.Boltvalues
    Public Beam As New UILibrary.Membervalues
    Public FlangePlate As New UILibrary.PlateBoltsValues
    Public WebPlate As New UILibrary.PlateBoltsValues

    ''' <summary>
    ''' gamaM2 divides net-section, bolt, bearing and weld strengths, and gamaM0 divides gross
    ''' yield.
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1
    ''' <summary>
    ''' aw and afl are the weld throats for the web and flange welds; they are used only when
    ''' LeftWelds is True.
    ''' </summary>
    Dim _aw As Double = 4
    Public Property aw() As Double
        Get
            Return _aw
        End Get
        Set(ByVal Value As Double)
            _aw = Value
        End Set
    End Property

    Dim _afl As Double = 4
    Public Property afl() As Double
        Get
            Return _afl
        End Get
        Set(ByVal Value As Double)
            _afl = Value
        End Set
    End Property

    Dim _LeftWelds As Boolean = False
    Public Property LeftWelds() As Boolean
        Get
            Return _LeftWelds
        End Get
        Set(ByVal Value As Boolean)
            _LeftWelds = Value
        End Set
    End Property

    ''' <summary>
    ''' aplate_web and aplate_flange are weld lengths; Calculate deducts gap from them during the
    ''' run and adds it back.
    ''' </summary>
    Dim _aplate_web As Double = 240
    Public Property aplate_web() As Double
        Get
            Return _aplate_web
        End Get
        Set(ByVal Value As Double)
            _aplate_web = Value
        End Set
    End Property

    ''' <summary>
    ''' bplate and tplate size each cover plate; they set the moment split and the plate axial
    ''' strengths.
    ''' </summary>
    Dim _bplate_web As Double = 80
    Public Property bplate_web() As Double
        Get
            Return _bplate_web
        End Get
        Set(ByVal Value As Double)
            _bplate_web = Value
        End Set
    End Property

    Dim _tplate_web As Double = 20
    Public Property tplate_web() As Double
        Get
            Return _tplate_web
        End Get
        Set(ByVal Value As Double)
            _tplate_web = Value
        End Set
    End Property

    Dim _aplate_flange As Double = 240
    Public Property aplate_flange() As Double
        Get
            Return _aplate_flange
        End Get
        Set(ByVal Value As Double)
            _aplate_flange = Value
        End Set
    End Property

    Dim _bplate_flange As Double = 80
    Public Property bplate_flange() As Double
        Get
            Return _bplate_flange
        End Get
        Set(ByVal Value As Double)
            _bplate_flange = Value
        End Set
    End Property

    Dim _tplate_flange As Double = 20
    Public Property tplate_flange() As Double
        Get
            Return _tplate_flange
        End Get
        Set(ByVal Value As Double)
            _tplate_flange = Value
        End Set
    End Property

    Dim _gap As Double = 10
    Public Property gap() As Double
        Get
            Return _gap
        End Get
        Set(ByVal Value As Double)
            _gap = Value
        End Set
    End Property

End Class
