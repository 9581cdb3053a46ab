Imports System
Imports UILibrary

<Serializable()> _
Public Class BeamColumnPlateData
    ''' <summary>
    ''' Set to True when the column is a hollow rectangular section; the other fields do not depend
    ''' on it.
    ''' </summary>
    Public HollowRectSection As Boolean
    ''' <summary>
    ''' Each member object is created with New when the instance is built, so these fields start out
    ''' non-null.
    ''' </summary>
    Public Bolts As New UILibrary.Boltvalues
    Public Beam As New UILibrary.Membervalues
    Public Column As New UILibrary.Membervalues
    Public Plate As New UILibrary.PlateBoltsValues
    ''' <summary>
    ''' These defaults, 1.25 and 1.0, hold until a caller assigns other values.
    ''' </summary>
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
    Private _a As Double = 4.0
    ''' <summary>
    ''' Reads and writes the private _a field, which starts at 4.0; the getter returns by assigning
    ''' to the property name.
    ''' </summary>
    Public Property a() As Double
        Get
            a = _a
        End Get
        Set(ByVal Value As Double)
            _a = Value
        End Set
    End Property
End Class
