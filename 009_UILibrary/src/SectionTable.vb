Imports System.Collections.Generic
Imports FileLoaders.Libs.Sections

''' <summary>
''' The rolled-section table shipped beside the programs (EuroSections.txt, the text layout of
''' EuroProLoader.Load2), read once. Its numbers are stored at 1000 times their value in mm, so
''' after Load2's division by 1000 lengths are in mm, areas in mm², moduli in mm³ and inertias in
''' mm⁴.
''' </summary>
Friend Module SectionTable
    Public Const FileName As String = "EuroSections.txt"
    Private _Sections As Hashtable

    Public Function Sections() As Hashtable
        If _Sections Is Nothing Then
            Dim loader As New EuroProLoader(FileName)
            loader.Load2()
            _Sections = loader.Sections
        End If
        Return _Sections
    End Function

    Public Function Find(ByVal label As String) As SectionType
        If label Is Nothing Then Return Nothing
        Return CType(Sections()(label), SectionType)
    End Function

    ''' <summary>
    ''' Series of a label: IPE, HEA, HEB, HEM (labels HE300A, HE300B, HE300M), UPN, L, RHS, SHS, CHS.
    ''' </summary>
    Public Function Series(ByVal label As String) As String
        If label Is Nothing Then Return ""
        If label.StartsWith("HE") Then Return "HE" & label.Substring(label.Length - 1)
        Dim i As Integer = 0
        Do While i < label.Length AndAlso Char.IsLetter(label(i))
            i += 1
        Loop
        Return label.Substring(0, i)
    End Function

    ''' <summary>
    ''' Labels of the given series, smallest first.
    ''' </summary>
    Public Function Labels(ByVal ParamArray names() As String) As String()
        Dim l As New List(Of SectionType)
        For Each s As SectionType In Sections().Values
            If Array.IndexOf(names, Series(s.LABEL)) >= 0 Then l.Add(s)
        Next
        l.Sort(Function(a, b) Order(a).CompareTo(Order(b)))
        Return l.ConvertAll(Function(s) s.LABEL).ToArray()
    End Function

    Private Function Order(ByVal s As SectionType) As String
        Return Series(s.LABEL) & (Math.Max(Math.Max(s.D, s.HT), s.OD) * 1000 + s.B).ToString("00000000") & (s.A * 10).ToString("000000000")
    End Function
End Module
