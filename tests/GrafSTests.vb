Public Class GrafSTests

    ' Writes the text to the named file in the temporary folder and gives the lines the reader
    ' makes of it.
    Private Shared Function LinesOf(Reader As GrafS.Fusion, Name As String, Text As String) As String()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Name)
        File.WriteAllText(FileName, Text)
        Return Split(CStr(Reader.OpenFile(FileName)), vbCrLf)
    End Function

    <Fact>
    Public Sub OpenFileReadsRectAndLineAsLines()
        Dim Reader As New GrafS.Fusion
        Dim Lines() As String = LinesOf(Reader, "grafs-test.svg", "<svg width=""200px"" height=""100px"">" & vbCrLf &
            "<rect x=""10"" y=""20"" width=""100"" height=""50"" fill=""#112233"" stroke=""#445566"" stroke-width=""2""/>" & vbCrLf &
            "<line x1=""1"" y1=""2"" x2=""30"" y2=""40"" stroke=""#ff0000""/>" & vbCrLf & "</svg>")
        Assert.Equal(2, Lines.Length)
        Assert.StartsWith("rect" & vbTab & "x1:10=y1:20=width:100=height:50", Lines(0))
        Assert.Contains("fill:#112233=ARGB:255,17,34,51", Lines(0))
        Assert.StartsWith("line" & vbTab & "x1:1=y1:2=x2:30=y2:40", Lines(1))
        Assert.Equal("200", Reader.SvgWidth)
    End Sub

    <Fact>
    Public Sub OpenFileReadsOnlyRealShapesWithTheirOwnAttributes()
        ' The header holds x, y, width and height, a gradient starts with "<line", and fill-,
        ' stroke- and style attributes only look like fill, stroke and y.
        Dim Lines() As String = LinesOf(New GrafS.Fusion, "grafs-attributes.svg", "<?xml version=""1.0""?>" & vbCrLf &
            "<svg x=""0"" y=""0"" width=""200px"" height=""100px"">" & vbCrLf &
            "<linearGradient id=""g"" x1=""0"" y1=""0"" x2=""1"" y2=""1""></linearGradient>" & vbCrLf &
            "<rect x=""10"" y=""20"" width=""100"" height=""50"" fill-opacity=""0.5"" fill=""#112233"" stroke-linecap=""round"" stroke=""#445566"" style=""opacity:1""/>" & vbCrLf & "</svg>")
        Assert.Equal({"rect" & vbTab & "x1:10=y1:20=width:100=height:50" & vbTab & "fill:#112233=ARGB:255,17,34,51" & vbTab &
            "stroke:#445566=ARGB:255,68,85,102" & vbTab & "stroke-width:1"}, Lines)
    End Sub

    <Fact>
    Public Sub OpenFileKeepsTheOtherShapesWhenAPathHasANegativeNumber()
        Dim Lines() As String = LinesOf(New GrafS.Fusion, "grafs-negative-path.svg", "<svg width=""200px"" height=""100px"">" & vbCrLf &
            "<rect x=""10"" y=""20"" width=""100"" height=""50""/>" & vbCrLf &
            "<path d=""M10 10 L-5 20""/>" & vbCrLf & "<path d=""M1 2 L3 4""/>" & vbCrLf & "</svg>")
        Assert.Equal(2, Lines.Length)
        Assert.StartsWith("rect" & vbTab & "x1:10=y1:20=width:100=height:50", Lines(0))
        Assert.StartsWith("path" & vbTab & "d:", Lines(1))
    End Sub

    <Fact>
    Public Sub OpenFileLeavesTheClipboardAlone()
        System.Windows.Forms.Clipboard.SetText("the user's words")
        Dim Lines() As String = LinesOf(New GrafS.Fusion, "grafs-clipboard.svg", "<svg width=""200px"" height=""100px"">" & vbCrLf &
            "<path d=""M200 20 L300 40 L250 120 Z""/>" & vbCrLf & "</svg>")
        Assert.StartsWith("path" & vbTab & "d:300,40,300,40#250,120,250,120#200,20,200,20", Lines(0))
        Assert.Equal("the user's words", System.Windows.Forms.Clipboard.GetText())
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
