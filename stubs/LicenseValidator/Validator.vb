' Stand-in for the licence-file validator the programs' CheckHasp calls
' (LicenseValidator.Validator: New, Validate(path), RennoNix3JSTD). No licence can be had here,
' so it refuses every file: Validate returns False and no product flag is ever set, and the
' programs run in their demo mode.
Public Class Validator
    Private _RennoNix3JSTD As Boolean = False

    ''' <summary>Refuses the licence file at path: no key is accepted by this stand-in.</summary>
    Public Function Validate(ByVal path As String) As Boolean
        _RennoNix3JSTD = False
        Return False
    End Function

    ''' <summary>True only for a validated licence that includes this product; never here.</summary>
    Public ReadOnly Property RennoNix3JSTD() As Boolean
        Get
            Return _RennoNix3JSTD
        End Get
    End Property
End Class
