' Example: asks the HASP handler for the key's status and prints its answer.
Imports HaspHandlers.Aladdin

Module Program
    Sub Main()
        Dim haspType, port, version As Integer
        Dim message As String = ""
        Try
            Call New HaspHandler(0, 0).GetStatus(haspType, port, version, message)
            Console.WriteLine(message & " (type " & haspType & ", port " & port & ", version " & version & ")")
        Catch ex As HaspHandlerException
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Module
