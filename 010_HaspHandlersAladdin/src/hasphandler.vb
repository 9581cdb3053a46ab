' Wraps calls to the HaspKey.Hasp library routine to find a key, report its type and read a block
' of its memory. Nonzero error codes become a HaspHandlerException whose text comes from Helper.
' Helper builds one shared Hashtable mapping integer codes to messages the first time a code is
' looked up. HaspHandler keeps the two passwords given to its constructor and passes them, with a
' seed code and a port number, to the library calls. GetStatus and ReadBlock both call CheckHasp
' first, so a missing key or a reported error raises the exception before any further service is
' requested.
Imports System.Collections
Imports Aladdin.Hasp

Public Class Helper

    'Hash Table
    Private Shared hashTable As Hashtable = Nothing

    'Init Hash Table for Error Codes
    Protected Shared Sub Init()

        ' The Nothing test fills the table only once; later calls skip the Adds, which would
        ' otherwise throw because the keys are already present.
        If hashTable Is Nothing Then
            hashTable = New Hashtable()
            hashTable.Add(-999, "Invalid service")
            hashTable.Add(-121, "Cannot free DOS Memory")
            hashTable.Add(-120, "Cannot allocate DOS Memory")
            hashTable.Add(-112, "Cannot close the HASP Device Driver")
            hashTable.Add(-111, "Cannot read the HASP Device Driver")
            hashTable.Add(-110, "Cannot open the HASP Device Driver")
            hashTable.Add(-103, "HASP Device Driver error")
            hashTable.Add(-102, "Cannot close the HASP Device Driver")
            hashTable.Add(-101, "Cannot read the HASP Device Driver")
            hashTable.Add(-100, "Cannot open HASP Device Driver")
            hashTable.Add(-29, "A HASP was found but it is not a HASP4 Time")
            hashTable.Add(-28, "A HASP with specified passwords was not found")
            hashTable.Add(-27, "Time Out - Unsuccessful Write operation")
            hashTable.Add(-26, "Invalid address - Address is not in 0 - 15")
            hashTable.Add(-25, "Invalid hours")
            hashTable.Add(-24, "Invalid minutes")
            hashTable.Add(-23, "Invalid seconds")
            hashTable.Add(-22, "Invalid year")
            hashTable.Add(-21, "Invalid month")
            hashTable.Add(-20, "Invalid day")
            hashTable.Add(-13, "Driver version mismatch")
            hashTable.Add(-12, "Invalid parameter")
            hashTable.Add(-11, "Terminal Server with SP3 was found")
            hashTable.Add(-10, "Terminal Server was found")
            hashTable.Add(-9, "Buffer pointer is invalid")
            hashTable.Add(-8, "Not a HASP4 plug")
            hashTable.Add(-7, "Encode/Decode data is too short")
            hashTable.Add(-6, "Parallel port busy")
            hashTable.Add(-5, "Unsuccessful Write operation")
            hashTable.Add(-4, "A HASP was found but it does not have a memory")
            hashTable.Add(-3, "A HASP with specified passwords was not found")
            hashTable.Add(-2, "Address out of range")
            hashTable.Add(-1, "Time Out - Unsuccessful Write operation")
            ' Positive codes share the table with the negative ones; each key is added once, since
            ' a second Add of the same key throws.
            hashTable.Add(1, "IPX NetBIOS or TCP/IP have not been installed properly")
            hashTable.Add(2, "IPX TCP/IP: Communication error - Unable to get socket number")
            hashTable.Add(3, "IPX TCP/IP: Communication error")
            hashTable.Add(4, "No NetHASP License Manager was found")
            hashTable.Add(5, "Cannot open NetHASP License Manager address file")
            hashTable.Add(6, "Cannot close NetHASP License Manager address file")
            hashTable.Add(7, "IPX NetBIOS: Communication error - failed to send packet")
            hashTable.Add(8, "No answer from NetHASP License Manager")
            hashTable.Add(10, "Service requested without LOGIN")
            hashTable.Add(11, "NetBIOS: Communication error - adapter error")
            hashTable.Add(15, "No active NetHASP Licence Manager was found")
            hashTable.Add(18, "Cannot perform LOGIN - SetServerByName failed")
            hashTable.Add(19, "NetHASP configuration file syntax error")
            hashTable.Add(20, "Error handling NetHASP configuration file")
            hashTable.Add(21, "Memory allocation error")
            hashTable.Add(22, "Memory release error")
            hashTable.Add(23, "Invalid NetHASP memory address")
            hashTable.Add(24, "Invalid NetHASP service")
            hashTable.Add(25, "TCP/IP: failed to load WINSOCK.DLL")
            hashTable.Add(26, "TCP/IP: failed to unload WINSOCK.DLL")
            hashTable.Add(28, "TCP/IP: WINSOCK.DLL startup error")
            hashTable.Add(30, "TCP/IP: Failed to close socket. Please contact HASP Tech" + " Support")
            hashTable.Add(33, "SetProtocol service requested without performing LOGOUT")
            hashTable.Add(34, "Terminal Server with SP3 was found")
            hashTable.Add(40, "NetHASP services are not supported")
            hashTable.Add(129, "NetHASP key is not connected to the NetHASP Licence Manager")
            hashTable.Add(130, "Program Number is not in the Program List of the NetHASP" + " memory")
            hashTable.Add(131, "Error reading NetHASP memory")
            hashTable.Add(132, "Error writing NetHASP memory")
            hashTable.Add(133, "Number of stations exceeded")
            hashTable.Add(134, "Number of activations exceeded")
            hashTable.Add(135, "LOGOUT called without LOGIN")
            hashTable.Add(136, "NetHASP Licence Manager is busy")
            hashTable.Add(137, "No space in NetHASP Log Table")
            hashTable.Add(138, "NetHASP Internal error")
            hashTable.Add(139, "NetHASP Licence Manager crashed and reactivated")
            hashTable.Add(140, "NetHASP Licence Manager does not support the station's network")
            hashTable.Add(141, "Invalid Service")
            hashTable.Add(142, "Invalid NetHASP Licence Manager name in configuration file")
            hashTable.Add(150, "Invalid NetHASP Licence Manager name in \'SetServerByName\'")
            hashTable.Add(151, "NetHASP Licence Manager with assigned name already exists")
            hashTable.Add(152, "Encryption has failed")
            hashTable.Add(153, "Decryption has failed")
            hashTable.Add(155, "NetHASP License Manager is pfar too old")
        End If

    End Sub

    'Item
    Public Shared Function Item(ByVal err As Integer) As String

        ' Called on every lookup so the table exists even when Item is the first member used.
        Init()

        ' The Hashtable indexer returns Nothing for a code with no entry, such as 9, so a caller
        ' that appends the result gets only its own prefix text.
        Item = hashTable(err)

    End Function

End Class

'***********************************************************************

Public Class HaspHandlerException
    Inherits ApplicationException
    ''' <summary>
    ''' Carries only the message text; callers build it from a prefix plus Helper.Item.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

'***********************************************************************
Public Class HaspHandler
    ' User Password for a HASP 
    Dim passw1 As Integer = 0
    ''' <summary>
    ''' Both passwords are set by the constructor and sent with the type, status and read services;
    ''' CheckHasp sends 0 and 0 in their place.
    ''' </summary>
    Dim passw2 As Integer = 0
    ' A seed code that normally is a constant value
    Dim seedCode As Integer = 0
    ''' <summary>
    ''' Passed with seedCode to every library call; both start at 0, and only the passwords come
    ''' from the constructor.
    ''' </summary>
    Dim lptNum As Integer = 0

    Public Sub New(ByVal pwd1 As Integer, ByVal pwd2 As Integer)
        passw1 = pwd1
        passw2 = pwd2
    End Sub

    ' Checks for a HASP with the specified seed code and returns 
    ' TRUE if at least one HASP has been found
    Private Function CheckHasp() As Boolean

        Dim num As Integer = 0
        Dim errCode As Integer = 0
        ' The library fills its results through Object arguments, so each integer is boxed here
        ' and read back after the call; the call alone does not change num or errCode.
        Dim numObj As Object = num
        Dim errCodeObj As Object = errCode

        ' The passwords are sent as 0 here, so this check does not depend on passw1 and passw2.
        HaspKey.Hasp(CType(1, HaspService), seedCode, lptNum, _
                             0, 0, numObj, Nothing, errCodeObj, Nothing)

        num = numObj
        errCode = errCodeObj

        ' The error code is tested before the count, so a driver failure reports its mapped text
        ' rather than "No HASP found".
        If 0 <> errCode Then
            Throw New HaspHandlerException( _
                  "HASP Error: " & Helper.Item(errCode))
        End If
        If 0 = num Then
            Throw New HaspHandlerException("No HASP found")
        End If
        ' Reached only with errCode 0 and a nonzero num; for example, num 2 gives True.
        CheckHasp = (0 < num)

    End Function

    ' Checks a type of a HASP and returns TRUE if the HASP is 
    ' a HASP4 key
    Private Function IsHASP4() As Boolean
        Dim num As Integer = 0
        Dim errCode As Integer = 0
        Dim numObj As Object = num
        Dim errCodeObj As Object = errCode

        ' The result comes back in numObj, and only num decides the outcome: exactly 1 gives True,
        ' and any other value gives False.
        HaspKey.Hasp(CType(8, HaspService), seedCode, lptNum, _
                     passw1, passw2, numObj, Nothing, errCodeObj, Nothing)

        num = numObj
        Return (1 = num)
    End Function

    ' Gets the HASP memory size and type, port and version and returns
    ' a description of the HASP found
    Public Sub GetStatus(ByRef haspType As Integer, ByRef port As Integer, _
                         ByRef version As Integer, ByRef message As String)
        ' The ByRef outputs are reset first, so if CheckHasp throws, the caller is left with zeros
        ' and an empty message.
        haspType = 0
        port = 0
        version = 0
        message = String.Empty

        ' Checks for a HASP with the specified seed code
        CheckHasp()
        ' Checks a type of the HASP to be a HASP4
        Dim hasp4Found As Boolean = IsHASP4()

        Dim size As Integer = 0
        Dim sizeObj As Object = size
        ' The current output values are boxed into Objects for the library call to fill, and they
        ' are copied back to the ByRef parameters right after it.
        Dim haspTypeObj As Object = haspType
        Dim portObj As Object = port
        Dim versionObj As Object = version

        ' This call fills four outputs in argument order: sizeObj, haspTypeObj, portObj and
        ' versionObj.
        HaspKey.Hasp(CType(5, HaspService), seedCode, lptNum, _
                     passw1, passw2, sizeObj, haspTypeObj, _
                     portObj, versionObj)
        size = sizeObj
        haspType = haspTypeObj
        port = portObj
        version = versionObj

        'Verify password
        If (0 = size And 0 = haspType And 0 = port) Then
            ' All three results at zero is treated as a wrong password. For example, size 0, type
            ' 0 and port 0 throws, while size 0, type 0 and port 1 goes on to set the message.
            Throw New HaspHandlerException("Incorrect Password")
        End If

        'Set message text
        Select Case haspType
            ' Type 0 is split only by the IsHASP4 result obtained earlier.
            Case 0
                If hasp4Found Then
                    message = "HASP4 Standard found"
                Else
                    message = "HASP3 found"
                End If

            Case 3
                message = "TimeHASP found"

            Case 5
                If hasp4Found Then
                    ' A size of exactly 4 picks the M4 or -4 text; any other size, including 1 or
                    ' 0, picks the M1 or -1 text.
                    If (4 = size) Then
                        message = "HASP4 Time M4 found"
                    Else
                        message = "HASP4 Time M1 found"
                    End If
                Else
                    If (4 = size) Then
                        message = "TimeHASP-4 found"
                    Else
                        message = "TimeHASP-1 found"
                    End If
                End If

            ' Every type other than 0, 3 and 5 lands here. For example, type 1 with hasp4Found
            ' True and size 4 gives "HASP4 M4 found".
            Case Else
                If hasp4Found Then
                    If (4 = size) Then
                        message = "HASP4 M4 found"
                    Else
                        message = "HASP4 M1 found"
                    End If
                Else
                    If (4 = size) Then
                        message = "MemoHASP-4 found"
                    Else
                        message = "MemoHASP-1 found"
                    End If
                End If
        End Select

    End Sub

    ' Reads some data from the HASP memory 
    Public Function ReadBlock() As String

        ' Checks for a HASP with the specified seed code
        CheckHasp()

        Dim addr As Integer = 0
        ' Reads always start at address 0 with length 16, fixed inside this method.
        Dim length As Integer = 16
        Dim buf() As Byte
        ' Guards the buffer sizing below, where length 0 would give ReDim buf(-1), an empty array.
        If 0 = length Then
            Throw New HaspHandlerException("Invalid data length")
        End If
        Dim errCode As Integer = 0

        ' The buffer holds 2 * length bytes, so length 16 gives indices 0 to 31, 32 bytes that the
        ' library call fills.
        ReDim buf(CInt(2 * length - 1))

        Dim addrObj As Object = addr
        Dim lengthObj As Object = length
        Dim errCodeObj As Object = errCode

        HaspKey.Hasp( _
            CType(50, HaspService), _
            seedCode, _
            lptNum, _
            passw1, _
            passw2, _
            addrObj, _
            lengthObj, _
            errCodeObj, _
            buf)

        ' Only the error code is read back; addrObj and lengthObj are not copied out after the
        ' call.
        errCode = errCodeObj
        If 0 <> errCode Then
            Throw New HaspHandlerException("Read Block failed: " & _
                Helper.Item(errCode))
        End If

        ' Each of the 32 bytes becomes one character. ASCII decoding turns bytes above 127 into
        ' '?', and zero bytes stay in the string as null characters.
        ReadBlock = System.Text.Encoding.ASCII.GetString(buf)

    End Function

End Class
