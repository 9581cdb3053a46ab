''' <summary>
''' Classifies connection strength; Partial is an alias of PartialStrength, value 3.
''' </summary>
<Serializable()>
Public Enum StrengthClass
    FullStrength = 1
    NominallyPinned = 2 '--> proposed "zero" strength
    PartialStrength = 3
    [Partial] = PartialStrength
End Enum
