''' <summary>
''' Holds the inputs for a rectangular group of bolts on a steel plate and the values derived from
''' them. The inputs are plate size and thickness, steel grade and strengths, row and column counts
''' and edge distances; the derived values are the group centroid and polar moment. Calc_CM_and_Ip
''' reads the inputs and writes xKB, yKB and Ip back onto the same object, so it must run again
''' after any input changes. ReverseDims swaps each horizontal input with its vertical partner, and
''' CopyTo pushes the property values onto another instance.
''' </summary>
<Serializable()> Public Class PlateBoltsValues


#Region "Private variables"
    Private _SymmetricHor As Boolean = True
    Private _SymmetricVer As Boolean = True
    Private _PlateDimsEnabled As Boolean

    Private _width As Double = 130
    Private _height As Double = 160
    Private _thickness As Double = 20

    Private _Rows As Integer = 2
    Private _Columns As Integer = 2

    ''' <summary>
    ''' e1 and e1tonos are the distances from the two vertical plate edges to the outer bolt
    ''' columns, and e2tonos and e2 those from the two horizontal edges to the outer rows.
    ''' </summary>
    Private _e1 As Double = 30
    Private _e2 As Double = 40
    Private _e1tonos As Double = 30
    Private _e2tonos As Double = 20

    Private _SteelQuality As String = "S235"
    ''' <summary>
    ''' fy and fu start at 0 and nothing here derives them from SteelQuality.
    ''' </summary>
    Private _fy As Double
    Private _fu As Double

    ' Κέντρο βάρους και στατική ροπή αδράνειας των κοχλιών
    Private _xKB As Double
    ''' <summary>
    ''' xKB is measured from the edge at e1 and yKB from the edge at e2tonos, and they are written
    ''' only by Calc_CM_and_Ip.
    ''' </summary>
    Private _yKB As Double
    Private _Ip As Double
#End Region

    ''' <summary>
    ''' These two text fields are not copied by CopyTo, so a target keeps its own values.
    ''' </summary>
    Public TextGR As String
    Public TextEN As String

    Public Property SteelQuality() As String
        Get
            Return _SteelQuality
        End Get
        Set(ByVal Value As String)
            _SteelQuality = Value
        End Set
    End Property
    Public Property fy() As Double
        Get
            Return _fy
        End Get
        Set(ByVal Value As Double)
            _fy = Value
        End Set
    End Property
    Public Property fu() As Double
        Get
            Return _fu
        End Get
        Set(ByVal Value As Double)
            _fu = Value
        End Set
    End Property

    Public Property SymmetricHor() As Boolean
        Get
            Return _SymmetricHor
        End Get
        Set(ByVal Value As Boolean)
            _SymmetricHor = Value
        End Set
    End Property
    Public Property SymmetricVer() As Boolean
        Get
            Return _SymmetricVer
        End Get
        Set(ByVal Value As Boolean)
            _SymmetricVer = Value
        End Set
    End Property
    Public Property PlateDimsEnabled() As Boolean
        Get
            Return _PlateDimsEnabled
        End Get
        Set(ByVal Value As Boolean)
            _PlateDimsEnabled = Value
        End Set
    End Property

    Public Property width() As Double
        Get
            Return _width
        End Get
        Set(ByVal Value As Double)
            _width = Value
        End Set
    End Property
    Public Property height() As Double
        Get
            Return _height
        End Get
        Set(ByVal Value As Double)
            _height = Value
        End Set
    End Property
    Public Property thickness() As Double
        Get
            Return _thickness
        End Get
        Set(ByVal Value As Double)
            _thickness = Value
        End Set
    End Property

    Public Property Rows() As Integer
        Get
            Return _Rows
        End Get
        Set(ByVal Value As Integer)
            _Rows = Value
        End Set
    End Property
    Public Property Columns() As Integer
        Get
            Return _Columns
        End Get
        Set(ByVal Value As Integer)
            _Columns = Value
        End Set
    End Property

    Public Property e1() As Double
        Get
            Return _e1
        End Get
        Set(ByVal Value As Double)
            _e1 = Value
        End Set
    End Property
    Public Property e2() As Double
        Get
            Return _e2
        End Get
        Set(ByVal Value As Double)
            _e2 = Value
        End Set
    End Property
    Public Property e1tonos() As Double
        Get
            Return _e1tonos
        End Get
        Set(ByVal Value As Double)
            _e1tonos = Value
        End Set
    End Property
    Public Property e2tonos() As Double
        Get
            Return _e2tonos
        End Get
        Set(ByVal Value As Double)
            _e2tonos = Value
        End Set
    End Property
    Public Property xKB() As Double
        Get
            Return _xKB
        End Get
        Set(ByVal Value As Double)
            _xKB = Value
        End Set
    End Property
    Public Property yKB() As Double
        Get
            Return _yKB
        End Get
        Set(ByVal Value As Double)
            _yKB = Value
        End Set
    End Property
    Public Property Ip() As Double
        Get
            Return _Ip
        End Get
        Set(ByVal Value As Double)
            _Ip = Value
        End Set
    End Property

#Region " FUNCTIONS "
    ''' <summary>
    ''' Every property is assigned onto v, derived values included, so v needs no recalculation
    ''' afterwards.
    ''' </summary>
    Public Sub CopyTo(ByVal v As PlateBoltsValues)
        With v
            .SteelQuality = SteelQuality
            .fy = fy
            .fu = fu

            .SymmetricHor = SymmetricHor
            .SymmetricVer = SymmetricVer
            .PlateDimsEnabled = PlateDimsEnabled

            .width = width
            .height = height
            .thickness = thickness

            .Rows = Rows
            .Columns = Columns

            .e1 = e1
            .e2 = e2
            .e1tonos = e1tonos
            .e2tonos = e2tonos

            .xKB = xKB
            .yKB = yKB
            .Ip = Ip
        End With
    End Sub


    ''' <summary>
    ''' Example with the defaults: ColDis = (130-30-30)/1 = 70 and xKB = 65, RowDis = (160-40-20)/1
    ''' = 100 and yKB = 70. Each of the four bolts then lies at (±35, ±50), giving Ip =
    ''' 4*(1225+2500) = 14900.
    ''' </summary>
    Public Sub Calc_CM_and_Ip()
        Dim R, C As Integer
        Dim p1, p2 As Double
        Dim RowDis, ColDis As Double

        ' A single column has no spacing, and this also keeps the division away from Columns - 1 =
        ' 0.
        If Columns = 1 Then
            ColDis = 0
        Else
            ColDis = (width - e1 - e1tonos) / (Columns - 1)
        End If
        ' With evenly spaced columns, the centroid is the midpoint between the first and last
        ' column.
        xKB = e1 + (Columns - 1) * ColDis / 2

        If Rows = 1 Then
            RowDis = 0
        Else
            RowDis = (height - e2 - e2tonos) / (Rows - 1)
        End If
        yKB = e2tonos + (Rows - 1) * RowDis / 2

        ' Ip is reset first so repeated calls recompute it rather than add to the previous total.
        Ip = 0
        For R = 1 To Rows
            For C = 1 To Columns
                ' p1 and p2 are the offsets of bolt (R, C) from the centroid, with bolts counted
                ' from the e1 and e2tonos edges.
                p1 = xKB - e1 - ColDis * (C - 1)
                p2 = yKB - e2tonos - RowDis * (R - 1)
                Ip = Ip + (p1 ^ 2 + p2 ^ 2)
            Next
        Next
    End Sub


    ''' <summary>
    ''' The stored xKB, yKB and Ip are not touched, so they match the swapped layout only after
    ''' Calc_CM_and_Ip runs again.
    ''' </summary>
    Public Sub ReverseDims()
        ' Properties passed ByRef are copied into temporaries and written back after the call,
        ' which is what lets the swap update the properties.
        ReverseNumbers(Rows, Columns)

        ReverseNumbers(e2, e1tonos)
        ' e1 takes the old e2tonos so that each reference edge becomes the other, keeping the xKB
        ' and yKB origins consistent after the swap.
        ReverseNumbers(e2tonos, e1)

        ReverseNumbers(height, width)
    End Sub

    ''' <summary>
    ''' Two overloads exist so both Double and Integer pairs can be swapped in place.
    ''' </summary>
    Public Sub ReverseNumbers(ByRef a As Double, ByRef b As Double)
        Dim x As Double
        x = a
        a = b
        b = x
    End Sub
    Public Sub ReverseNumbers(ByRef a As Integer, ByRef b As Integer)
        Dim x As Integer
        x = a
        a = b
        b = x
    End Sub
#End Region
End Class
