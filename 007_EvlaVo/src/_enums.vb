''' <summary>
''' Serializable enums for joint stiffness zones and the failure mechanism that governs a
''' connection; some members alias the value of a longer name.
''' </summary>
<Serializable()>
Public Enum StiffnessZone
    rigid = 1
    semi_rigid = 2
    nominally_pinned = 3 '--> proposed "zero" stiffness
    Semirigid = semi_rigid
    NominallyPinned = nominally_pinned
End Enum

<Serializable()>
Public Enum CriticalMechanism
    ColumnWebTension = 0
    ColumnFlangeBending = 1
    EndplateBending = 2
    BeamWebTension = 3
    ColumnWebShear = 4
    ColumnWebComperession = 5
    WebFlangeBeamCompression = 6
    ''' <summary>
    ''' Aliases reuse values, so converting a value back to a name can return either spelling.
    ''' </summary>
    ColWebTens = 0 : ColFlangeBend = 1 : BeamWebTens = 3 : ColWebShear = 4 : ColWebComp = 5 : BeamWebFlangeComp = 6
End Enum
