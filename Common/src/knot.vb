Option Strict Off
Option Explicit On

Imports System.Math
Imports Tao.OpenGl.Gl

Partial Public Module knot
    ''' <summary>
    ''' Typed as Object, so member calls bind late at run time.
    ''' </summary>
    Public connection As Object
    Public Const KnotDisplayList As Integer = 1

    Public loads As Boolean 'flag for Loads cues refreshing

End Module
