Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class FlangeWebPlatesBeamsFileExporter
    ' Save method   : Saves the object 'obj' to file 'fname'
    ' fname         : file name
    ' obj           : the object to be serialized

    Private BFormatter As BinaryFormatter
    Private fstream As FileStream

    Public Sub Save(ByVal fname As String, ByVal obj As Object)
        BFormatter = New BinaryFormatter
        fstream = New FileStream(fname, FileMode.Create)
        Try
            BFormatter.Serialize(fstream, obj)
        Finally
            fstream.Close()
        End Try

    End Sub

End Class
