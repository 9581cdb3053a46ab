''' <summary>
''' Holds the geometry, bolt layout and steel grade of an endplate as serializable properties, each
''' with a starting default, so one object can carry a complete set of values between screens and
''' calculations. CopyTo pushes every property and public field except the two text strings into
''' another instance. ReverseDims mirrors the layout top to bottom, using the ReverseNumbers
''' overloads to swap paired values in place and then recomputing h_over from height and hcolumn.
''' </summary>
<Serializable()> Public Class EndplateBoltsvalues
    Private _e1 As Double = 40 ' Vertical distance end
    Private _e2up As Double = 40 ' Horizontal distance end between first row of bolts and end
    ''' <summary>
    ''' ReverseDims treats these as pairs: e2up with e2tonosbelow, e2tonosup with e2below, and
    ''' e2beside with e2tonosbeside, so a new distance here also needs its partner handled in the
    ''' flip.
    ''' </summary>
    Private _e2tonosup As Double = 60
    Private _e2beside As Double = 30
    Private _e2tonosbeside As Double = 30
    Private _e2below As Double = 15
    Private _e2tonosbelow As Double = 40
    Private _h_over As Double = 150 'The height of the endplate at the area above the top flange beam
    ''' <summary>
    ''' The four shape flags are plain fields that this class does not relate to each other; isI
    ''' starts True, and CopyTo copies each flag as it stands.
    ''' </summary>
    Public isI As Boolean = True
    Public isH As Boolean = False
    Public isO As Boolean = False
    Public isO2 As Boolean = False
    Private _width As Double = 300
    Private _height As Double = 500
    Private _thickness As Double = 20
    Private _RowsUp As Integer = 2
    Private _RowsBeside As Integer = 1
    Private _RowsBelow As Integer = 2
    Private _ColumnsUp As Integer = 2
    Private _ColumnsBeside As Integer = 2
    Private _ColumnsBelow As Integer = 3
    Private _SteelQuality As String = "S235"
    ''' <summary>
    ''' Unlike the other numeric fields, _fy and _fu have no initializer and stay zero until a
    ''' caller sets them.
    ''' </summary>
    Private _fy As Double
    Private _fu As Double
    'τμήμα του i2000
    Public hcolumn As Double = 98.374
    ''' <summary>
    ''' Of the two public fields above, only hcolumn enters a calculation here, in ReverseDims; both
    ''' are duplicated by CopyTo.
    ''' </summary>
    Public tfcolumn As Double = 4.718
    ''' <summary>
    ''' Display strings that CopyTo leaves out, so a copy keeps its own texts.
    ''' </summary>
    Public TextGR, TextEN As String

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
    Public Property e1() As Double
        Get
            Return _e1
        End Get
        Set(ByVal Value As Double)
            _e1 = Value
        End Set
    End Property
    Public Property e2up() As Double
        Get
            Return _e2up
        End Get
        Set(ByVal Value As Double)
            _e2up = Value
        End Set
    End Property
    Public Property e2tonosup() As Double
        Get
            Return _e2tonosup
        End Get
        Set(ByVal Value As Double)
            _e2tonosup = Value
        End Set
    End Property
    Public Property e2beside() As Double
        Get
            Return _e2beside
        End Get
        Set(ByVal Value As Double)
            _e2beside = Value
        End Set
    End Property
    Public Property e2tonosbeside() As Double
        Get
            Return _e2tonosbeside
        End Get
        Set(ByVal Value As Double)
            _e2tonosbeside = Value
        End Set
    End Property
    Public Property e2below() As Double
        Get
            Return _e2below
        End Get
        Set(ByVal Value As Double)
            _e2below = Value
        End Set
    End Property
    Public Property e2tonosbelow() As Double
        Get
            Return _e2tonosbelow
        End Get
        Set(ByVal Value As Double)
            _e2tonosbelow = Value
        End Set
    End Property
    Public Property h_over() As Double
        Get
            Return _h_over
        End Get
        Set(ByVal Value As Double)
            _h_over = Value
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
    Public Property RowsUp() As Integer
        Get
            Return _RowsUp
        End Get
        Set(ByVal Value As Integer)
            _RowsUp = Value
        End Set
    End Property
    Public Property RowsBeside() As Integer
        Get
            Return _RowsBeside
        End Get
        Set(ByVal Value As Integer)
            _RowsBeside = Value
        End Set
    End Property
    Public Property RowsBelow() As Integer
        Get
            Return _RowsBelow
        End Get
        Set(ByVal Value As Integer)
            _RowsBelow = Value
        End Set
    End Property
    Public Property ColumnsUp() As Integer
        Get
            Return _ColumnsUp
        End Get
        Set(ByVal Value As Integer)
            _ColumnsUp = Value
        End Set
    End Property
    Public Property ColumnsBeside() As Integer
        Get
            Return _ColumnsBeside
        End Get
        Set(ByVal Value As Integer)
            _ColumnsBeside = Value
        End Set
    End Property
    Public Property ColumnsBelow() As Integer
        Get
            Return _ColumnsBelow
        End Get
        Set(ByVal Value As Integer)
            _ColumnsBelow = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes through v's setters and fields, so v must already exist; passing Nothing raises
    ''' NullReferenceException at the first assignment. Every copied value is a Double, Integer,
    ''' Boolean or String, so afterwards the two objects share no mutable state.
    ''' </summary>
    Public Sub CopyTo(ByVal v As EndplateBoltsvalues)
        With v
            .SteelQuality = Me.SteelQuality
            .fy = Me.fy
            .fu = Me.fu
            .e1 = Me.e1
            .e2up = Me.e2up
            .e2tonosup = Me.e2tonosup
            .e2beside = Me.e2beside
            .e2tonosbeside = Me.e2tonosbeside
            .e2below = Me.e2below
            .e2tonosbelow = Me.e2tonosbelow
            .h_over = Me.h_over

            .isI = Me.isI
            .isH = Me.isH
            .isO = Me.isO
            .isO2 = Me.isO2

            .width = Me.width
            .height = Me.height
            .thickness = Me.thickness

            .RowsUp = Me.RowsUp
            .RowsBeside = Me.RowsBeside
            .RowsBelow = Me.RowsBelow

            .ColumnsUp = Me.ColumnsUp
            .ColumnsBeside = Me.ColumnsBeside
            .ColumnsBelow = Me.ColumnsBelow


            .hcolumn = Me.hcolumn
            .tfcolumn = Me.tfcolumn


        End With
    End Sub
    ''' <summary>
    ''' RowsBeside and ColumnsBeside are not swapped. h_over becomes height minus hcolumn minus the
    ''' old h_over; with the defaults, that is 500 - 98.374 - 150 = 251.626. A second call restores
    ''' everything, because each swap undoes itself and height - hcolumn - (height - hcolumn - h) =
    ''' h.
    ''' </summary>
    Public Sub ReverseDims()
        ' VB copies a property passed ByRef into a temporary and writes it back through the setter
        ' when the call returns, which is how ReverseNumbers can swap two properties.
        ReverseNumbers(Me.RowsUp, Me.RowsBelow)
        ReverseNumbers(Me.ColumnsUp, Me.ColumnsBelow)
        ReverseNumbers(Me.e2up, Me.e2tonosbelow)
        ReverseNumbers(Me.e2tonosup, Me.e2below)
        ReverseNumbers(Me.e2beside, Me.e2tonosbeside)
        'Reversing h_over
        Me.h_over = Me.height - Me.hcolumn - Me.h_over
    End Sub
    ''' <summary>
    ''' Swaps through a temporary; the Integer overload below takes the row and column counts,
    ''' chosen by argument type.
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
End Class
