Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class BeamColumnDoubleCleatFileLoader
    ' Open method   : Opens the file and returns a m
    ' fname         : file name
    ' m             : the m object to be sent to this method to
    '               be filled with the information from the file

    Private BFormatter As BinaryFormatter
    Private fstream As FileStream

    Public Sub Open(ByVal fname As String, ByRef m As BeamColumnDoubleCleatConnection)
        BFormatter = New BinaryFormatter
        BFormatter.Binder = New ConnectionFileBinder
        fstream = New FileStream(fname, FileMode.Open, FileAccess.Read)
        Try
            m = CType(BFormatter.Deserialize(fstream), BeamColumnDoubleCleatConnection)
        Finally
            fstream.Close()
        End Try
    End Sub

End Class
