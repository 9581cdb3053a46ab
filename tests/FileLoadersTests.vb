Imports FileLoaders.Libs.Sections

Public Class FileLoadersTests
    <Fact>
    Public Sub Load2ReadsTabSeparatedTable()
        Dim name As String = "test_sections.txt"
        Dim cols() As String = {"I-Shape", "I", "IPE300", "5381", "300", "0", "0", "150", "0", "0", "7.1", "10.7", "0", "0", "0", "25.7", "0", "0", "83560000", "628400", "0", "6038000", "125200", "0", "201200"}
        Dim path As String = IO.Path.Combine(Application.StartupPath, name)
        ' Five header rows come before the tab-separated data row, and a blank line ends the file;
        ' the count of one asserted below shows that only the data row becomes a section.
        IO.File.WriteAllLines(path, {"h1", "h2", "h3", "h4", "h5", String.Join(vbTab, cols), ""})
        Dim loader As New EuroProLoader(name)
        loader.Load2()
        Dim s As SectionType = CType(loader.Sections("IPE300"), SectionType)
        Assert.Equal(1, loader.Sections.Count)
        Assert.Equal("I", s.TYPE)
        ' Lengths come back divided by 1000 (300 to 0.3, 10.7 to 0.0107), and IX is divided the
        ' same way, 83560000 to 83560.
        Assert.Equal(0.3F, s.D, 5)
        Assert.Equal(0.0107F, s.TF, 5)
        Assert.Equal(83560.0F, s.IX, 1)
    End Sub
End Class
