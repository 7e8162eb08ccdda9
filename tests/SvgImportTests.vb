Public Class SvgImportTests

    ' Imports the file through the studio's own main form (the default instance, which Guardian's
    ' routines also use) and returns the records it added to Guardian.ObjectBase.
    Private Shared Function ImportSvg(Body As String) As String()()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "svgimport-" & Guid.NewGuid().ToString("N") & ".svg")
        File.WriteAllText(FileName, "<svg width=""400px"" height=""300px"">" & vbCrLf & Body & "</svg>" & vbCrLf)
        Dim First As Integer = MelviNo.Guardian.ObjectBase.Count
        Global.MelviNo.My.MyProject.Forms.frmMain.SvgOpenConstruct(FileName)
        Dim Records As New List(Of String())
        For i As Integer = First To MelviNo.Guardian.ObjectBase.Count - 1
            Records.Add(Split(CStr(MelviNo.Guardian.ObjectBase(i)), "|"))
        Next
        Return Records.ToArray()
    End Function

    <Fact>
    Public Sub SvgImportTurnsEachShapeIntoAStudioObject()
        Dim R()() As String = ImportSvg(
            "<rect x=""10"" y=""20"" width=""100"" height=""50"" fill=""#112233"" stroke=""#445566"" stroke-width=""2""/>" & vbCrLf &
            "<ellipse style=""fill:#a1cc7f; stroke:#4b7c33; stroke-width:1"" cx=""200"" cy=""100"" rx=""30"" ry=""20""/>" & vbCrLf &
            "<line style=""fill:none; stroke:#ff0000; stroke-width:3"" x1=""5"" y1=""200"" x2=""105"" y2=""200""/>" & vbCrLf &
            "<text transform=""matrix(1 0 0 1 50 250)"" fill=""#0000ff"" font-family=""'Arial'"" font-size=""20"">Hello</text>" & vbCrLf &
            "<polygon style=""fill:#00ff00; stroke:#000080; stroke-width:1"" points=""300,10 380,60 320,90""/>" & vbCrLf)

        Assert.Equal(5, R.Length)
        Assert.Equal({"1300", "10", "20", "100", "50"}, {R(0)(2), R(0)(3), R(0)(4), R(0)(6), R(0)(7)})
        Assert.Equal({"2,255,17,34,51", "2,255,68,85,102"}, {R(0)(45), R(0)(47)})
        Assert.Equal({"1335", "170", "80", "60", "40"}, {R(1)(2), R(1)(3), R(1)(4), R(1)(6), R(1)(7)})
        Assert.Equal({"1,255,161,204,127", "1,255,75,124,51"}, {R(1)(45), R(1)(47)})
        Assert.Equal({"1110", "5", "200", "100", "1"}, {R(2)(2), R(2)(3), R(2)(4), R(2)(6), R(2)(7)})
        Assert.Equal("3,255,255,0,0", R(2)(47))
        Assert.Equal({"1700", "50", "250", "Hello", "1,255,0,0,255"}, {R(3)(2), R(3)(3), R(3)(4), R(3)(28), R(3)(48)})
        Assert.True(Val(R(3)(6)) > 0 AndAlso Val(R(3)(7)) > 0)
        Assert.Equal({"700", "300", "10", "80", "80", "300,10#380,60#320,90"}, {R(4)(2), R(4)(3), R(4)(4), R(4)(6), R(4)(7), R(4)(12)})
        Assert.Equal({"1,255,0,255,0", "1,255,0,0,128"}, {R(4)(45), R(4)(47)})
    End Sub

    <Fact>
    Public Sub SvgImportGivesRoundedRectsTheirRadiusAndSlantedLinesAnOpenPath()
        Dim R()() As String = ImportSvg(
            "<rect x=""10"" y=""20"" rx=""8"" width=""100"" height=""50""/>" & vbCrLf &
            "<line x1=""100"" y1=""10"" x2=""20"" y2=""70"" stroke=""#ff0000""/>" & vbCrLf)

        Assert.Equal(2, R.Length)
        Assert.Equal({"1355", "1030,8,8,8,8,2,2,0,0"}, {R(0)(2), R(0)(10)})
        ' An open freehand (field 1 "0", close flag 0) is drawn with pen 45, so the stroke goes there.
        Assert.Equal({"700", "20", "10", "80", "60", "100,10#20,70", "0", "1,255,255,0,0"}, {R(1)(2), R(1)(3), R(1)(4), R(1)(6), R(1)(7), R(1)(12), R(1)(1), R(1)(45)})
        Assert.Equal("0", Split(R(1)(14), ",")(1))
    End Sub

End Class
