Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents Label17 As System.Windows.Forms.Label

#End Region

End Class
