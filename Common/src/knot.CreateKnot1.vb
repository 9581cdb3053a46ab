Imports Tao.OpenGl

Partial Module knot

    Public Sub CreateKnot1(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' Model body is written by the 005 helper (column base model).
    End Sub

End Module
