''' <summary>
''' Drives the studio's SVG import and export through the default main form, then checks the records
''' added to Guardian.ObjectBase and the XML that export writes. ImportSvg wraps a body in a 400 x
''' 300 SVG root, writes it to a temp file and calls SvgOpenConstruct. It returns only the records
''' appended after the count it took beforehand, each one split on "|" so that tests can read fields
''' by position. ExportSvg clears ObjectBase, imports, runs the caller's change, saves through
''' SvgSaveConstruct and loads the file back as XML. ObjectBase, ChangesOf and the main form are
''' shared module state, so each test resets what it relies on.
''' </summary>
Public Class SvgImportTests

    ' Imports the file through the studio's own main form (the default instance, which Guardian's
    ' routines also use) and returns the records it added to Guardian.ObjectBase.
    Private Shared Function ImportSvg(Body As String) As String()()
        ' Only an SVG root sized 400 x 300 px wraps Body, so each test's shapes make up the whole
        ' file.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "svgimport-" & Guid.NewGuid().ToString("N") & ".svg")
        File.WriteAllText(FileName, "<svg width=""400px"" height=""300px"">" & vbCrLf & Body & "</svg>" & vbCrLf)
        ' Records already in ObjectBase are skipped: the count taken before the import marks where
        ' the new ones start.
        Dim First As Integer = MelviNo.Guardian.ObjectBase.Count
        Global.MelviNo.My.MyProject.Forms.frmMain.SvgOpenConstruct(FileName)
        Dim Records As New List(Of String())
        For i As Integer = First To MelviNo.Guardian.ObjectBase.Count - 1
            ' Fields are split on "|", so R(i)(n) in the tests is field n of the i-th imported
            ' shape.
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
        ' The rect's x, y, width and height pass through unchanged into fields 3, 4, 6 and 7.
        Assert.Equal({"1300", "10", "20", "100", "50"}, {R(0)(2), R(0)(3), R(0)(4), R(0)(6), R(0)(7)})
        ' Fill goes to field 45 and stroke to field 47; #112233 becomes 17, 34, 51 and #445566
        ' becomes 68, 85, 102.
        Assert.Equal({"2,255,17,34,51", "2,255,68,85,102"}, {R(0)(45), R(0)(47)})
        ' The ellipse's box is worked out from its centre and radii: x 200 − 30 = 170, y 100 − 20
        ' = 80, width 2 × 30 = 60, height 2 × 20 = 40. Its colours come from the style attribute.
        Assert.Equal({"1335", "170", "80", "60", "40"}, {R(1)(2), R(1)(3), R(1)(4), R(1)(6), R(1)(7)})
        Assert.Equal({"1,255,161,204,127", "1,255,75,124,51"}, {R(1)(45), R(1)(47)})
        ' The horizontal line from x 5 to x 105 at y 200 gets a width of 105 − 5 = 100 and a
        ' height of 1.
        Assert.Equal({"1110", "5", "200", "100", "1"}, {R(2)(2), R(2)(3), R(2)(4), R(2)(6), R(2)(7)})
        Assert.Equal("3,255,255,0,0", R(2)(47))
        ' The text's x and y come from the last two matrix numbers, 50 and 250; its words sit in
        ' field 28 and its fill in field 48.
        Assert.Equal({"1700", "50", "250", "Hello", "1,255,0,0,255"}, {R(3)(2), R(3)(3), R(3)(4), R(3)(28), R(3)(48)})
        ' Text is only required to have a positive width and height, as these come from measuring
        ' the font.
        Assert.True(Val(R(3)(6)) > 0 AndAlso Val(R(3)(7)) > 0)
        ' The polygon's box starts at the least x and y of its points, 300 and 10, with width 380
        ' − 300 = 80 and height 90 − 10 = 80; field 12 keeps the points in order, joined by "#".
        Assert.Equal({"700", "300", "10", "80", "80", "300,10#380,60#320,90"}, {R(4)(2), R(4)(3), R(4)(4), R(4)(6), R(4)(7), R(4)(12)})
        Assert.Equal({"1,255,0,255,0", "1,255,0,0,128"}, {R(4)(45), R(4)(47)})
    End Sub

    <Fact>
    Public Sub SvgImportGivesRoundedRectsTheirRadiusAndSlantedLinesAnOpenPath()
        Dim R()() As String = ImportSvg(
            "<rect x=""10"" y=""20"" rx=""8"" width=""100"" height=""50""/>" & vbCrLf &
            "<line x1=""100"" y1=""10"" x2=""20"" y2=""70"" stroke=""#ff0000""/>" & vbCrLf)

        ' The slanted line from (100,10) to (20,70) is expected as a path whose box starts at x
        ' 20, y 10, with width 80 and height 60, and whose points keep their drawn order.
        Assert.Equal(2, R.Length)
        ' The single rx of 8 shows up four times in field 10.
        Assert.Equal({"1355", "1030,8,8,8,8,2,2,0,0"}, {R(0)(2), R(0)(10)})
        ' An open freehand (field 1 "0", close flag 0) is drawn with pen 45, so the stroke goes there.
        Assert.Equal({"700", "20", "10", "80", "60", "100,10#20,70", "0", "1,255,255,0,0"}, {R(1)(2), R(1)(3), R(1)(4), R(1)(6), R(1)(7), R(1)(12), R(1)(1), R(1)(45)})
        Assert.Equal("0", Split(R(1)(14), ",")(1))
    End Sub

    ' Imports Body onto an empty page, lets Change alter the page, exports it through the studio's
    ' SVG save into a new folder named Folder, reads the result back as XML and removes the folder.
    Private Shared Function ExportSvg(Body As String, Folder As String, Name As String, Change As Action) As System.Xml.XmlDocument
        ' Clearing ObjectBase first leaves the exported page holding only Body's shapes, so the
        ' tests can take the first element of each tag.
        MelviNo.Guardian.ObjectBase.Clear()
        ImportSvg(Body)
        Change()
        ' The GUID folder is the parent of Folder, so Folder can carry characters such as "&" and
        ' the whole tree is removed by deleting the parent.
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "svgexport-" & Guid.NewGuid().ToString("N"), Folder)
        Directory.CreateDirectory(Dir)
        Global.MelviNo.My.MyProject.Forms.frmMain.SvgSaveConstruct(Path.Combine(Dir, Name))
        ' Sets the shared ChangesOf flag back to False for later tests.
        MelviNo.Guardian.ChangesOf = False
        Dim Svg As New System.Xml.XmlDocument
        ' DtdProcessing.Ignore lets the file load if the export writes a DOCTYPE; the reader's
        ' default setting throws on one.
        Using Reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(Path.Combine(Dir, Name), New System.Xml.XmlReaderSettings With {.DtdProcessing = System.Xml.DtdProcessing.Ignore})
            Svg.Load(Reader)
        End Using
        Directory.Delete(Path.GetDirectoryName(Dir), True)
        Return Svg
    End Function

    <Fact>
    Public Sub SvgExportKeepsLessThanAndAmpersandOfTextAndFileNameAsXml()
        Dim Svg As System.Xml.XmlDocument = ExportSvg("<text transform=""matrix(1 0 0 1 50 250)"" font-size=""20"">Hello</text>" & vbCrLf,
            "R&D", "a&b.svg",
            Sub()
                ' Field 28 holds the text, as the import test shows; "<" and "&" must come back as
                ' text rather than break the XML.
                MelviNo.Guardian.ObjectChange(MelviNo.Guardian.ObjectBase.Count - 1, 28, "x < y & z", False)
                Using Bmp As New Bitmap(20, 10), Stream As New MemoryStream
                    Bmp.Save(Stream, Imaging.ImageFormat.Png)
                    ' An embedded picture makes the export write an image element, whose href is
                    ' expected to begin with the SVG's base name and an underscore.
                    Global.MelviNo.My.MyProject.Forms.frmMain.AddNewImage(Convert.ToBase64String(Stream.ToArray()), 20, 10)
                End Using
            End Sub)
        Assert.Equal("x < y & z", Svg.GetElementsByTagName("text")(0).InnerText)
        ' The desc element is expected to end with the folder and base name of the saved file,
        ' without the .svg extension.
        Assert.EndsWith(Path.Combine("R&D", "a&b"), Svg.GetElementsByTagName("desc")(0).InnerText)
        Assert.StartsWith("a&b_", CType(Svg.GetElementsByTagName("image")(0), System.Xml.XmlElement).GetAttribute("href", "http://www.w3.org/1999/xlink"))
    End Sub

    <Fact>
    Public Sub SvgExportTurnsARectangleAboutItsCentre()
        ' A stored angle of 225 is a turn of 45 degrees; the studio turns the shape about the
        ' centre of its box, 40 + 100 / 2 and 30 + 50 / 2.
        Dim Svg As System.Xml.XmlDocument = ExportSvg("<rect x=""40"" y=""30"" width=""100"" height=""50""/>" & vbCrLf,
            "art", "art.svg", Sub() MelviNo.Guardian.ObjectChange(MelviNo.Guardian.ObjectBase.Count - 1, 11, "225", False))
        Assert.Equal("translate(0 0) rotate(45 90 55)", CType(Svg.GetElementsByTagName("rect")(0), System.Xml.XmlElement).GetAttribute("transform"))
    End Sub

    <Fact>
    Public Sub SvgExportWritesHalfPixelsOfAnEllipseWithAPointInADanishCulture()
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Danish formatting uses a comma for decimals, so a culture-dependent number would come
        ' out as "200,5" rather than the "200.5" that SVG needs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("da-DK")
        Try
            ' The box x=170, width=61 gives cx 170 + 61 / 2.
            Dim Svg As System.Xml.XmlDocument = ExportSvg("<ellipse cx=""200"" cy=""100"" rx=""30"" ry=""20""/>" & vbCrLf,
                "art", "art.svg", Sub() MelviNo.Guardian.ObjectChange(MelviNo.Guardian.ObjectBase.Count - 1, 6, "61", False))
            Dim Ellipse As System.Xml.XmlElement = CType(Svg.GetElementsByTagName("ellipse")(0), System.Xml.XmlElement)
            ' Field 6 is the width, so 61 gives rx 61 / 2 = 30.5, and with box x 170 the centre is
            ' 200.5; the height of 40 is untouched, so cy and ry stay whole.
            Assert.Equal({"200.5", "100", "30.5", "20"}, {Ellipse.GetAttribute("cx"), Ellipse.GetAttribute("cy"), Ellipse.GetAttribute("rx"), Ellipse.GetAttribute("ry")})
        Finally
            ' Restores the thread's culture so that later tests on the same thread format numbers
            ' as before.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub SvgAndHtaExportSaySoWhenTheFileCannotBeWritten()
        MelviNo.Guardian.ObjectBase.Clear()
        ImportSvg("<rect x=""40"" y=""30"" width=""100"" height=""50""/>" & vbCrLf)
        ' The folder is not there.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "svgexport-" & Guid.NewGuid().ToString("N"))
        Dim Studio As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        ' Saving into a folder that does not exist must fail, and AnsweringDialogs is expected to
        ' report 1 for the one message shown.
        Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() Studio.SvgSaveConstruct(Path.Combine(Folder, "art.svg"))))
        ' The save dialog calls CreateHTAFile for a name ending in .hta.
        Dim Hta As Reflection.MethodInfo = GetType(MelviNo.frmMain).GetMethod("CreateHTAFile", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() Hta.Invoke(Studio, {Path.Combine(Folder, "art.hta")})))
        ' Neither failing save creates the folder.
        Assert.False(Directory.Exists(Folder))
        ' Sets the shared ChangesOf flag back to False after the import.
        MelviNo.Guardian.ChangesOf = False
    End Sub

End Class
