<Serializable()>
Public Enum StiffnessZone
    rigid = 1
    semi_rigid = 2
    nominally_pinned = 3 '--> proposed "zero" stiffness
End Enum

<Serializable()>
Public Enum CriticalMechanism
    ''' <summary>
    ''' Zero is the default, so an unset field reads as ColumnWebTension.
    ''' </summary>
    ColumnWebTension = 0
    ColumnFlangeBending = 1
    EndplateBending = 2
    BeamWebTension = 3
    ColumnWebShear = 4
    ColumnWebComperession = 5
    WebFlangeBeamCompression = 6
End Enum
