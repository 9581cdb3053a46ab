' Checks a bolted beam-to-beam connection made with leg channels, one load case at a time.
' Calculate divides the strengths held in Data by 1000. For each LoadCaseV it then builds a
' BeamOnBeamOutputs with strength and ratio pairs for bolt shear and bearing on both bolt groups,
' bending and shear of the channel, and block tearing of the secondary web and both channel legs.
' At the end it multiplies the strengths back. Outputs is rebuilt on every call, with one entry
' per load case in LoadCases order.
Imports System
Imports UILibrary

<Serializable()> _
Public Class BeamOnBeamConnection
    ''' <summary>
    ''' Shared by every load case; during Calculate its strengths hold the divided values.
    ''' </summary>
    Public Data As New BeamOnBeamData
    ''' <summary>
    ''' Read as LoadCaseV; any other item type makes the For Each throw.
    ''' </summary>
    Public LoadCases As New ArrayList
    Public Outputs As ArrayList

    Private _ProjectName As String = "Project 1"
    Public Property ProjectName() As String
        Get
            ProjectName = _ProjectName
        End Get
        Set(ByVal Value As String)
            _ProjectName = Value
        End Set
    End Property
    Private _ConnectionName As String = "Connection 1"
    Public Property ConnectionName() As String
        Get
            ConnectionName = _ConnectionName
        End Get
        Set(ByVal Value As String)
            _ConnectionName = Value
        End Set
    End Property

    ''' <summary>
    ''' Enters only the secondary web tearing area: added when Vb is positive, subtracted inside B1
    ''' otherwise.
    ''' </summary>
    Private _c As Double = 90.0
    Public Property c() As Double
        Get
            c = _c
        End Get
        Set(ByVal Value As Double)
            _c = Value
        End Set
    End Property

    ''' <summary>
    ''' Subtracted from that tearing area only when Vb is positive.
    ''' </summary>
    Private _u As Double = 40.0
    Public Property u() As Double
        Get
            u = _u
        End Get
        Set(ByVal Value As Double)
            _u = Value
        End Set
    End Property

    ''' <summary>
    ''' Used only inside B1, so it matters only when Vb is zero or negative.
    ''' </summary>
    Private _w As Double = 30.0
    Public Property w() As Double
        Get
            w = _w
        End Get
        Set(ByVal Value As Double)
            _w = Value
        End Set
    End Property

    Private _r As Double = 0.0  'offset
    Public Property r() As Double
        Get
            r = _r
        End Get
        Set(ByVal Value As Double)
            _r = Value
        End Set
    End Property

    Private p1b, p2b, p1c, p2c As Double

    ''' <summary>
    ''' Each ...Capacity is |demand / strength|, so a value above 1.0 fails that check. An exception
    ''' inside the loop skips the final multiplication and leaves Data's strengths divided by 1000.
    ''' </summary>
    Public Sub Calculate()
        With Me.Data
            Me.Outputs = New ArrayList

            'SI to kN, mm
            .SecBeam.fy /= 1000.0
            .SecBeam.fu /= 1000.0
            .Bolts.fub /= 1000.0
            .Bolts.fyb /= 1000.0
            .MainBeam.fy /= 1000.0
            .MainBeam.fu /= 1000.0
            .Legchannel.fy /= 1000.0
            .Legchannel.fu /= 1000.0

            Dim lc As LoadCaseV

            Dim Msecb, SHsecb As Double
            Dim p2, p3 As Double
            Dim Ymaxb, Xmaxb As Double
            Dim Mhb, Mvb, Z As Double
            Dim A, A1, RHS, MpsL, AvS, B1, B2 As Double
            Dim yKB As Double
            Dim Vb As Double
            Dim out As BeamOnBeamOutputs
            Dim VedRestrained, VhsRestrained As Double

            ' Run once before the loop, which reads Ip and xKB of the secondary group.
            .BoltsOnMain.Calc_CM_and_Ip()
            .BoltsOnSec.Calc_CM_and_Ip()
            For Each lc In LoadCases
                out = New BeamOnBeamOutputs

                Vb = lc.Ved
                If .Bolts.UseAs Then
                    Z = .Bolts.BoltEffectiveArea()
                Else
                    Z = .Bolts.BoltArea()
                End If

                ' Main-side bolt shear is one bolt's resistance times Rows·Columns, doubled,
                ' compared with the full Vb; e.g. 3 rows by 1 column gives six bolts' worth.
                out.ShearStrengthMain = 2 * .BoltsOnMain.Rows * .BoltsOnMain.Columns _
                * GeneralMethods.BoltShearStrength(.Bolts, .gamaM2)
                out.ShearMainCapacity = System.Math.Abs(Vb / out.ShearStrengthMain)
                out.BearingStrengthMain = 2 * GeneralMethods.BearingStrengthBoltGroup(.BoltsOnMain, .Bolts, Vb, .gamaM2, .MainBeam.tw, .Legchannel.t, .MainBeam.fu, .Legchannel.fu)
                out.BearingMainCapacity = System.Math.Abs(Vb / out.BearingStrengthMain)

                'Secondary beam bolts
                If .BoltsOnSec.Columns > 1 Then
                    p2 = (.Legchannel.b - .BoltsOnSec.e1tonos - .BoltsOnSec.e1 - .Legchannel.t) / (.BoltsOnSec.Columns - 1)
                Else
                    p2 = 1.0E+10
                End If

                ' E.g. L=160, e2tonos=40, e2=40, Rows=3 gives p3=(160-40-40)/2=40 mm.
                If .BoltsOnSec.Rows > 1 Then
                    p3 = (.Legchannel.L - .BoltsOnSec.e2tonos - .BoltsOnSec.e2) / (.BoltsOnSec.Rows - 1)
                Else
                    p3 = 1.0E+10
                End If

                ' The lever arm is xKB plus half the main web; e.g. xKB=50, tw=10, Vb=100 kN gives
                ' 5500 kN·mm.
                Msecb = (.BoltsOnSec.xKB + .MainBeam.tw / 2.0) * Vb
                Xmaxb = .BoltsOnSec.width / 2 - .BoltsOnSec.e1tonos
                Ymaxb = .BoltsOnSec.height / 2 - .BoltsOnSec.e2

                ' Elastic bolt group: each moment component is M·distance/Ip, and Vb shared
                ' equally over all bolts adds to the vertical one. E.g. Ymaxb=40, Xmaxb=0,
                ' Ip=3200, three bolts, Msecb=5500, Vb=100: Mhb=68.75, Mvb=33.3, resultant about
                ' 76.4 kN.
                Mhb = Msecb * Ymaxb / .BoltsOnSec.Ip
                Mvb = Msecb * Xmaxb / .BoltsOnSec.Ip + Vb / (.BoltsOnSec.Rows * .BoltsOnSec.Columns)
                SHsecb = System.Math.Sqrt(System.Math.Pow(Mhb, 2.0) + System.Math.Pow(Mvb, 2.0))
                ' The most loaded bolt is compared with twice one bolt's resistance, which is the
                ' value stored as ShearStrengthSec.
                out.ShearStrengthSec = 2 * GeneralMethods.BoltShearStrength(.Bolts, .gamaM2)
                out.ShearSecCapacity = System.Math.Abs(SHsecb / (2 * GeneralMethods.BoltShearStrength(.Bolts, .gamaM2)))

                out.BearingStrengthSec = GeneralMethods.BearingStrengthBoltGroup(.BoltsOnSec, .Bolts, Vb, .gamaM2, .Legchannel.t, .SecBeam.tw, .Legchannel.fu, .SecBeam.fu)
                ' This bearing check and the channel checks take half of Vb; the main-side bolt
                ' checks and the secondary web tearing take all of it.
                out.BearingSecCapacity = System.Math.Abs((Vb / 2.0) / out.BearingStrengthSec)

                'Angle GROSS
                VedRestrained = Vb / 2.0
                VhsRestrained = Msecb / 2.0

                A = .Legchannel.t * .Legchannel.L / 2 - .BoltsOnSec.Rows / 2 * .Bolts.d0 * .Legchannel.t
                RHS = .Legchannel.t * .Legchannel.L / 2

                ' Holes are ignored when 0.9·net/gross ≥ fy·γM2/(fu·γM0). With the default factors
                ' and fy/fu=0.275/0.43 the right side is 0.80, so holes count once net/gross falls
                ' below 0.89. E.g. t=10, L=160, one 13 mm hole: 0.9·670/800=0.75, net section.
                If 0.9 * A / RHS >= .Legchannel.fy * .gamaM2 / (.Legchannel.fu * .gamaM0) Then
                    ' Plastic modulus of a t by L rectangle; e.g. t=10, L=160 gives 64000 mm³, and
                    ' with fy=0.275 a strength of 17600 kN·mm.
                    MpsL = .Legchannel.t * .Legchannel.L ^ 2 / 4
                Else
                    B2 = 0.0
                    yKB = .BoltsOnSec.e2tonos
                    ' Subtracts each hole's d0·t area times its offset from mid-length, stepping
                    ' by p3 from e2tonos up to yKB. p3 must be positive or this loop never ends.
                    ' With one row p3=1e10, so there is at most one pass. E.g. L=160, t=10, d0=13,
                    ' a hole at 60: B2=130·(80-60)=2600, so MpsL=64000-2600=61400.
                    Do While yKB < .BoltsOnSec.yKB
                        B2 += .Bolts.d0 * .Legchannel.t * (.Legchannel.L / 2 - yKB)
                        yKB += p3
                    Loop
                    MpsL = .Legchannel.t * .Legchannel.L ^ 2 / 4 - B2
                End If

                out.MomentStrengthAngle = MpsL * .Legchannel.fy / .gamaM0
                out.MomentAngleCapacity = System.Math.Abs(VhsRestrained / out.MomentStrengthAngle)

                'street angle GROSS
                A = .Legchannel.t * .Legchannel.L - .BoltsOnSec.Rows * .Bolts.d0 * .Legchannel.t
                RHS = .Legchannel.t * .Legchannel.L

                If 0.9 * A / RHS >= .Legchannel.fy * .gamaM2 / (.Legchannel.fu * .gamaM0) Then
                    AvS = RHS
                Else
                    AvS = A
                End If
                out.ShearStrengthAngle = AvS * .Legchannel.fy / (System.Math.Sqrt(3) * .gamaM0)

                out.ShearAngleCapacity = System.Math.Abs(VedRestrained / out.ShearStrengthAngle)

                'DIVULSION not included for Shear CHECK
                A1 = (.BoltsOnSec.width - .BoltsOnSec.e1tonos - .BoltsOnSec.Columns * .Bolts.d0) * .SecBeam.tw
                If Vb > 0 Then
                    RHS = (.BoltsOnSec.height - .BoltsOnSec.e2tonos - .BoltsOnSec.Rows * .Bolts.d0 + Me.c - Me.u) * .SecBeam.tw
                Else
                    B1 = .SecBeam.h - Me.w - Me.c - .MainBeam.tf - .BoltsOnSec.height - Me.r
                    RHS = (.BoltsOnSec.height - .BoltsOnSec.e2 - .BoltsOnSec.Rows * .Bolts.d0 + B1) * .SecBeam.tw
                End If

                out.DivulsionStrengthSecBeam = System.Math.Abs(GeneralMethods.DivulsionStrength(False, A1, RHS, .SecBeam.fy, .SecBeam.fu, .gamaM0, .gamaM2))
                out.DivulsionSecBeamCapacity = System.Math.Abs(Vb / out.DivulsionStrengthSecBeam)

                ' Same areas for the secondary-side channel leg, using the bolt plate thickness
                ' and no beam offsets; each channel takes Vb/2.
                A1 = (.BoltsOnSec.width - .BoltsOnSec.e1tonos - .BoltsOnSec.Columns * .Bolts.d0) * .BoltsOnSec.thickness

                If Vb > 0 Then
                    RHS = (.BoltsOnSec.height - .BoltsOnSec.e2tonos - .BoltsOnSec.Rows * .Bolts.d0) * .BoltsOnSec.thickness
                Else
                    RHS = (.BoltsOnSec.height - .BoltsOnSec.e2 - .BoltsOnSec.Rows * .Bolts.d0) * .BoltsOnSec.thickness
                End If
                out.DivulsionStrengthSecLegChannel = System.Math.Abs(GeneralMethods.DivulsionStrength(False, A1, RHS, .Legchannel.fy, .Legchannel.fu, .gamaM0, .gamaM2))
                out.DivulsionSecLegChannelCapacity = System.Math.Abs((Vb / 2.0) / out.DivulsionStrengthSecLegChannel)

                ' Main-side leg tearing is the only call that passes True as DivulsionStrength's
                ' first argument.
                A1 = (.BoltsOnMain.width - .BoltsOnMain.e1tonos - .BoltsOnMain.Columns * .Bolts.d0) * .BoltsOnMain.thickness
                If Vb > 0 Then
                    RHS = (.BoltsOnMain.height - .BoltsOnMain.e2tonos - .BoltsOnMain.Rows * .Bolts.d0) * .BoltsOnMain.thickness
                Else
                    RHS = (.BoltsOnMain.height - .BoltsOnMain.e2 - .BoltsOnMain.Rows * .Bolts.d0) * .BoltsOnMain.thickness
                End If
                out.DivulsionStrengthMainLegChannel = System.Math.Abs(GeneralMethods.DivulsionStrength(True, A1, RHS, .Legchannel.fy, .Legchannel.fu, .gamaM0, .gamaM2))
                out.DivulsionMainLegChannelCapacity = System.Math.Abs((Vb / 2.0) / out.DivulsionStrengthMainLegChannel)

                ' Or does not short-circuit, so all nine ratios are evaluated; ComboFails is only
                ' set here, and otherwise keeps the value BeamOnBeamOutputs gives it.
                If out.BearingMainCapacity > 1.0 Or out.BearingSecCapacity > 1.0 Or out.DivulsionMainLegChannelCapacity > 1.0 Or out.DivulsionSecBeamCapacity > 1.0 Or out.DivulsionSecLegChannelCapacity > 1.0 Or out.MomentAngleCapacity > 1.0 Or out.ShearAngleCapacity > 1.0 Or out.ShearMainCapacity > 1.0 Or out.ShearSecCapacity > 1.0 Then
                    out.ComboFails = True
                End If

                Me.Outputs.Add(out)

            Next

            'To Kip, Inches
            .SecBeam.fy *= 1000.0
            .SecBeam.fu *= 1000.0
            .Bolts.fub *= 1000.0
            .Bolts.fyb *= 1000.0
            .MainBeam.fy *= 1000.0
            .MainBeam.fu *= 1000.0
            .Legchannel.fy *= 1000.0
            .Legchannel.fu *= 1000.0

        End With
    End Sub

End Class
