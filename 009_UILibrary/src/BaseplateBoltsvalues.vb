''' <summary>
''' Holds the input values for a baseplate bolt layout: symmetry flags, edge distances for the up,
''' beside and below zones, plate size, row and column counts per zone, steel grade with its fy and
''' fu, column section dimensions, four section-type flags and two text fields. Every property is a
''' plain pass-through to its private field with no validation or derived values, so callers must
''' enforce ranges themselves. CopyTo pushes the state into an existing instance through those
''' setters. The Serializable attribute lets serializers that honour it persist the fields, private
''' ones included.
''' </summary>
<Serializable()>
Public Class BaseplateBoltsvalues
    ''' <summary>
    ''' Both symmetry flags start True. Setting one has no effect on any distance or count stored
    ''' here.
    ''' </summary>
    Private _SymmetricHor As Boolean = True
    Private _SymmetricVer As Boolean = True
    ''' <summary>
    ''' Ten edge and overhang distances with fixed non-zero defaults. Any Double is accepted,
    ''' including zero or negative values.
    ''' </summary>
    Private _e1 As Double = 40
    Private _e1tonos As Double = 40
    Private _e2up As Double = 40
    Private _e2tonosup As Double = 60
    Private _e2beside As Double = 30
    Private _e2tonosbeside As Double = 30
    Private _e2below As Double = 25
    Private _e2tonosbelow As Double = 40
    Private _h_over As Double = 100
    Private _b_over As Double = 50
    ''' <summary>
    ''' Public fields rather than properties, so they are set directly. Only isI is True by default,
    ''' and nothing in this class keeps the four flags mutually exclusive.
    ''' </summary>
    Public isI As Boolean = True
    Public isH As Boolean = False
    Public isO As Boolean = False
    Public isO2 As Boolean = False
    ''' <summary>
    ''' Plate dimensions default to 300, 500 and 20. They are independent of the edge distances, and
    ''' no check ties them together.
    ''' </summary>
    Private _width As Double = 300
    Private _height As Double = 500
    Private _thickness As Double = 20
    ''' <summary>
    ''' The six counts default to 1, 2 or 2 per zone. Zero and negative integers are stored as
    ''' given.
    ''' </summary>
    Private _RowsUp As Integer = 1
    Private _RowsBeside As Integer = 2
    Private _RowsBelow As Integer = 1
    Private _ColumnsUp As Integer = 2
    Private _ColumnsBeside As Integer = 2
    Private _ColumnsBelow As Integer = 2
    ''' <summary>
    ''' The grade string is stored on its own. Changing it never recalculates fy or fu.
    ''' </summary>
    Private _SteelQuality As String = "S235"
    ''' <summary>
    ''' fy and fu have no initializer, so they are 0 until a caller assigns them.
    ''' </summary>
    Private _fy As Double
    Private _fu As Double
    ''' <summary>
    ''' Column section dimensions exposed as public fields with preset defaults. CopyTo carries them
    ''' over with the other values.
    ''' </summary>
    Public hcolumn As Double = 98.374
    Public tfcolumn As Double = 4.718
    Public bcolumn As Double = 50
    ''' <summary>
    ''' These two strings start as Nothing, and CopyTo does not transfer them, so a target keeps its
    ''' own text after a copy.
    ''' </summary>
    Public TextGR As String
    Public TextEN As String


    Public Property SymmetricHor() As Boolean
        Get
            Return _SymmetricHor
        End Get
        Set(ByVal value As Boolean)
            _SymmetricHor = value
        End Set
    End Property

    Public Property SymmetricVer() As Boolean
        Get
            Return _SymmetricVer
        End Get
        Set(ByVal value As Boolean)
            _SymmetricVer = value
        End Set
    End Property

    Public Property SteelQuality() As String
        Get
            Return _SteelQuality
        End Get
        Set(ByVal value As String)
            _SteelQuality = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns only what was last assigned, or 0. No value is looked up from
    ''' SteelQuality here.
    ''' </summary>
    Public Property fy() As Double
        Get
            Return _fy
        End Get
        Set(ByVal value As Double)
            _fy = value
        End Set
    End Property
    Public Property fu() As Double
        Get
            Return _fu
        End Get
        Set(ByVal value As Double)
            _fu = value
        End Set
    End Property
    Public Property e1() As Double
        Get
            Return _e1
        End Get
        Set(ByVal value As Double)
            _e1 = value
        End Set
    End Property

    Public Property e1tonos() As Double
        Get
            Return _e1tonos
        End Get
        Set(ByVal value As Double)
            _e1tonos = value
        End Set
    End Property

    Public Property e2up() As Double
        Get
            Return _e2up
        End Get
        Set(ByVal value As Double)
            _e2up = value
        End Set
    End Property

    Public Property e2tonosup() As Double
        Get
            Return _e2tonosup
        End Get
        Set(ByVal value As Double)
            _e2tonosup = value
        End Set
    End Property

    Public Property e2beside() As Double
        Get
            Return _e2beside
        End Get
        Set(ByVal value As Double)
            _e2beside = value
        End Set
    End Property

    Public Property e2tonosbeside() As Double
        Get
            Return _e2tonosbeside
        End Get
        Set(ByVal value As Double)
            _e2tonosbeside = value
        End Set
    End Property

    Public Property e2below() As Double
        Get
            Return _e2below
        End Get
        Set(ByVal value As Double)
            _e2below = value
        End Set
    End Property

    Public Property e2tonosbelow() As Double
        Get
            Return _e2tonosbelow
        End Get
        Set(ByVal value As Double)
            _e2tonosbelow = value
        End Set
    End Property

    Public Property h_over() As Double
        Get
            Return _h_over
        End Get
        Set(ByVal value As Double)
            _h_over = value
        End Set
    End Property


    Public Property b_over() As Double
        Get
            Return _b_over
        End Get
        Set(ByVal value As Double)
            _b_over = value
        End Set
    End Property

    Public Property width() As Double
        Get
            Return _width
        End Get
        Set(ByVal value As Double)
            _width = value
        End Set
    End Property


    Public Property height() As Double
        Get
            Return _height
        End Get
        Set(ByVal value As Double)
            _height = value
        End Set
    End Property

    Public Property thickness() As Double
        Get
            Return _thickness
        End Get
        Set(ByVal value As Double)
            _thickness = value
        End Set
    End Property

    ''' <summary>
    ''' RowsUp, like the other count properties, stores the value without bounds checking. Code that
    ''' uses it to size loops or arrays must handle zero or negative counts.
    ''' </summary>
    Public Property RowsUp() As Integer
        Get
            Return _RowsUp
        End Get
        Set(ByVal value As Integer)
            _RowsUp = value
        End Set
    End Property

    Public Property RowsBeside() As Integer
        Get
            Return _RowsBeside
        End Get
        Set(ByVal value As Integer)
            _RowsBeside = value
        End Set
    End Property

    Public Property RowsBelow() As Integer
        Get
            Return _RowsBelow
        End Get
        Set(ByVal value As Integer)
            _RowsBelow = value
        End Set
    End Property

    Public Property ColumnsUp() As Integer
        Get
            Return _ColumnsUp
        End Get
        Set(ByVal value As Integer)
            _ColumnsUp = value
        End Set
    End Property

    Public Property ColumnsBeside() As Integer
        Get
            Return _ColumnsBeside
        End Get
        Set(ByVal value As Integer)
            _ColumnsBeside = value
        End Set
    End Property

    Public Property ColumnsBelow() As Integer
        Get
            Return _ColumnsBelow
        End Get
        Set(ByVal value As Integer)
            _ColumnsBelow = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the target's values with this instance's, so the target must already exist. A
    ''' Nothing argument makes the member access inside the With block throw NullReferenceException.
    ''' Every copied member is a value type or an immutable String, so afterwards the two instances
    ''' share no mutable state. The order of assignments does not matter because each setter only
    ''' stores its value.
    ''' </summary>
    Public Sub CopyTo(ByVal v As BaseplateBoltsvalues)
        With v
            .SteelQuality = Me.SteelQuality
            .fy = Me.fy
            .fu = Me.fu
            .e1 = Me.e1
            .e1tonos = Me.e1tonos
            .e2up = Me.e2up
            .e2tonosup = Me.e2tonosup
            .e2beside = Me.e2beside
            .e2tonosbeside = Me.e2tonosbeside
            .e2below = Me.e2below
            .e2tonosbelow = Me.e2tonosbelow
            .h_over = Me.h_over
            .b_over = Me.b_over
            ' The four flags and the three column fields are public fields. They are copied
            ' directly rather than through setters.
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
            .bcolumn = Me.bcolumn
            ' The symmetry flags are copied last, but only as stored values. No other member
            ' depends on them within this class.
            .SymmetricHor = Me.SymmetricHor
            .SymmetricVer = Me.SymmetricVer
        End With
    End Sub
End Class
