Public Class GrafSTests

    <Fact>
    Public Sub OpenFileReadsRectAndLineAsLines()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "grafs-test.svg")
        File.WriteAllText(FileName, "<svg width=""200px"" height=""100px"">" & vbCrLf &
            "<rect x=""10"" y=""20"" width=""100"" height=""50"" fill=""#112233"" stroke=""#445566"" stroke-width=""2""/>" & vbCrLf &
            "<line x1=""1"" y1=""2"" x2=""30"" y2=""40"" stroke=""#ff0000""/>" & vbCrLf & "</svg>")
        Dim Reader As New GrafS.Fusion
        Dim Lines() As String = Split(CStr(Reader.OpenFile(FileName)), vbCrLf)
        Assert.Equal(2, Lines.Length)
        Assert.StartsWith("rect" & vbTab & "x1:10=y1:20=width:100=height:50", Lines(0))
        Assert.Contains("fill:#112233=ARGB:255,17,34,51", Lines(0))
        Assert.StartsWith("line" & vbTab & "x1:1=y1:2=x2:30=y2:40", Lines(1))
        Assert.Equal("200", Reader.SvgWidth)
    End Sub

    <Fact>
    Public Sub OpenFileTellsWhatIsWrongWithTheFile()
        Dim Reader As New GrafS.Fusion
        Assert.Equal("Code #10001", Reader.OpenFile(Path.Combine(Path.GetTempPath(), "no-such-file.svg")))
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "grafs-nosvg.svg")
        File.WriteAllText(FileName, "<html></html>")
        Assert.Equal("Code #10003", Reader.OpenFile(FileName))
    End Sub

End Class
