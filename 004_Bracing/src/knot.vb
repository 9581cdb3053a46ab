' Holds shared module-level state: an untyped connection object, a display-list number, and a
' loads flag.
Imports System
Imports System.Math
Imports System.Windows.Forms
Imports UILibrary.Dialogs
Imports Bracing.modGeometry
Imports EvlaVo.modCharArray
Partial Module knot
    Public connection As Object

    Public Const KnotDisplayList As Integer = 1
    Public loads As Boolean
End Module
