Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents BoltsOnSec As UILibrary.PlateBolts
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGridV
    Friend WithEvents MemberControl2 As UILibrary.MemberControl
    Friend WithEvents MemberControl1 As UILibrary.MemberControl
    Friend WithEvents BoltsControl1 As UILibrary.BoltsControl
    Friend WithEvents Legchannels1 As UILibrary.LegChannels
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

End Class
