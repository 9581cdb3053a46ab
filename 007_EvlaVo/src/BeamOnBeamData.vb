' Holds the inputs every beam-on-beam load case reads: bolt, member, bolt group and channel
' values, plus the partial factors γM2 and γM0.
Imports System
Imports UILibrary

<Serializable()> _
Public Class BeamOnBeamData
    Public Bolts As New UILibrary.Boltvalues
    Public SecBeam As New UILibrary.Membervalues
    Public MainBeam As New UILibrary.Membervalues
    Public BoltsOnSec As New UILibrary.PlateBoltsValues
    Public BoltsOnMain As New UILibrary.PlateBoltsValues
    Public Legchannel As New UILibrary.LegChannelvalues
    Public gamaM2 As Double = 1.25
    Public gamaM0 As Double = 1.0
End Class
