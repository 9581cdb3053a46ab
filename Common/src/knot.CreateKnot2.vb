Imports Tao.OpenGl

Partial Module knot

    Public Sub CreateKnot2(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' Model body is written by the 008 helper (end-plate beam-column model).
    End Sub

End Module
