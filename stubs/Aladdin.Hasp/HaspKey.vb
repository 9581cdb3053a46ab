' Stand-in for the Aladdin.Hasp HASP4 .NET wrapper (HaspKey.Hasp, HaspService). No HASP device
' or driver is to be had here, so every service answers as the driver does when no key is
' plugged in: no key found, not a HASP4, zero status, and reads fail with "not found".

''' <summary>HASP4 service numbers (those the handler uses are named).</summary>
Public Enum HaspService
    IsHasp = 1
    GetHaspStatus = 5
    IsHasp4 = 8
    ReadBlock = 50
End Enum

Public Class HaspKey
    ' Driver answer when no key with the given passwords is found.
    Private Const HASPNOTFOUND As Integer = -3

    Public Shared Sub Hasp(ByVal service As HaspService, ByVal seedCode As Integer, ByVal lptNum As Integer, _
                           ByVal pass1 As Integer, ByVal pass2 As Integer, _
                           ByRef p1 As Object, ByRef p2 As Object, ByRef p3 As Object, ByRef p4 As Object)
        Dim keys As Integer = 0 ' no device is attached
        Select Case service
            Case HaspService.IsHasp
                p1 = keys : p3 = 0
            Case HaspService.IsHasp4
                p1 = 0 : p3 = 0
            Case HaspService.GetHaspStatus
                p1 = 0 : p2 = 0 : p3 = 0 : p4 = 0
            Case HaspService.ReadBlock
                p3 = HASPNOTFOUND
            Case Else
                p3 = -999
        End Select
    End Sub
End Class
