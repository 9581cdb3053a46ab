''' <summary>
''' Set as the Binder of the BinaryFormatter in each of the eight file loaders, so that a file can
''' only make objects of the types a saved connection holds: the classes of EvlaVo and UILibrary
''' (connections, data, outputs, load cases, value classes, enums) and, from the framework, the
''' ArrayList that holds load cases and outputs and the PointF of the base plate's interaction
''' diagrams. Strings, numbers and their arrays are written without a type name and never come
''' here. Any other type named in the file, e.g. a System.Version put into LoadCases, is refused
''' with a SerializationException before an object of it is made, so the loader fails as it does
''' on any unreadable file.
''' </summary>
Public Class ConnectionFileBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Private Shared ReadOnly FrameworkTypes As Type() = {GetType(ArrayList), GetType(Drawing.PointF)}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim t As Type = Type.GetType(typeName & ", " & assemblyName, False)
        If t Is Nothing OrElse Not Allowed(t) Then
            Throw New System.Runtime.Serialization.SerializationException("Type not allowed in a connection file: " & typeName & ", " & assemblyName)
        End If
        Return t
    End Function

    ''' <summary>
    ''' An array type is allowed when its element type is; a generic type when its definition and
    ''' each of its type arguments are, so a List(Of Bolt) is refused because List(Of T) is not on
    ''' the list.
    ''' </summary>
    Private Shared Function Allowed(ByVal t As Type) As Boolean
        If t.IsArray Then Return Allowed(t.GetElementType())
        If t.IsGenericType AndAlso Not t.IsGenericTypeDefinition Then
            Return Allowed(t.GetGenericTypeDefinition()) AndAlso Array.TrueForAll(t.GetGenericArguments(), AddressOf Allowed)
        End If
        If t.Assembly Is GetType(ConnectionFileBinder).Assembly OrElse t.Assembly Is GetType(UILibrary.Boltvalues).Assembly Then Return True
        Return Array.IndexOf(FrameworkTypes, t) >= 0
    End Function

End Class
