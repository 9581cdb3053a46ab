''' <summary>
''' Exposes the Windows API FindWindowA and BitBlt as Shared members, for finding a window and
''' copying pixels.
''' </summary>
Public Class win32
    Declare Function FindWindow Lib "User32.dll" _
       Alias "FindWindowA" _
       (ByVal lpClassName As String, _
        ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' Copies an nWidth by nHeight block between device contexts as dwRop directs, returning False
    ''' on failure.
    ''' </summary>
    Declare Function BitBlt Lib "gdi32.dll" Alias "BitBlt" ( _
        ByVal hdcDest As IntPtr, _
        ByVal nXDest As Int32, _
        ByVal nYDest As Int32, _
        ByVal nWidth As Int32, _
        ByVal nHeight As Int32, _
        ByVal hdcSrc As IntPtr, _
        ByVal nXSrc As Int32, _
        ByVal nYSrc As Int32, _
        ByVal dwRop As Int32) As Boolean
End Class
