''' <summary>
''' Serializable holder of two point lists and six public double fields.
''' </summary>
<Serializable()> Public Class InteractionDiagramValues
    Public points1, points2 As ArrayList
    Public maxN, maxMy, maxMz As Double
    Public N, [My], Mz As Double
End Class
