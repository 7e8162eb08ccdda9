Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml

' Jobs of the running studio that gave a wrong result on good input: a freehand drawing opened
' and one drawn, new labels as changes, pictures in an SVG export, the first pick of an edge and
' the ids of objects made in one go.
<Collection("Studio")>
Public Class StudioFaultsTests

    Private Shared ReadOnly Property Studio As MelviNo.frmMain
        Get
            Return Global.MelviNo.My.MyProject.Forms.frmMain
        End Get
    End Property

    Private Shared Function Record(Index As Integer) As String()
        Return Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
    End Function

    ' Runs the window's Load as the program's start does, on an empty board, with FileName as the
    ' file it was started with; the window stays hidden, and the splash and the wizard timer are
    ' put away.
    Private Shared Sub StartWith(FileName As String)
        MelviNo.Guardian.ObjectBase.Clear()
        Dim Before As String = MelviNo.Guardian.CommandFileName
        MelviNo.Guardian.CommandFileName = FileName
        Try
            GetType(Form).GetMethod("OnLoad", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Studio, {EventArgs.Empty})
        Finally
            Global.MelviNo.My.MyProject.Forms.frmLoad.Close()
            Studio.TmWizard.Enabled = False
            MelviNo.Guardian.CommandFileName = Before
        End Try
    End Sub

    Private Shared Function PictureOf(ColorOf As Color) As String
        Using Bmp As New Bitmap(20, 10), Stream As New MemoryStream
            Using g As Graphics = Graphics.FromImage(Bmp)
                g.Clear(ColorOf)
            End Using
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(Stream.ToArray())
        End Using
    End Function

    <Fact>
    Public Sub AStartWithAFreehandFileAddsItsDrawing()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "faults-" & Guid.NewGuid().ToString("N") & ".efdrw")
        File.WriteAllText(FileName, "<Description>box|0|700|1000|0,1,0,0,0,0,0,0,0,0</Description>" & vbCrLf &
                                    "<Points>0,0,40,0#40,0,40,30#40,30,0,30</Points>" & vbCrLf)
        Try
            StartWith(FileName)
            ' The points, moved 10 px in, become a freehand object of the drawing's size.
            Dim Drawing() As String = Record(MelviNo.Guardian.ObjectBase.Count - 1)
            Assert.Equal(71, Drawing.Length)
            Assert.Equal({"700", "10,10,50,10#50,10,50,40#50,40,10,40#", "40", "30"}, {Drawing(2), Drawing(12), Drawing(6), Drawing(7)})
        Finally
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub NewLabelTextBoxAndCheckBoxAreChanges()
        Dim F As MelviNo.frmMain = Studio
        For Each Insert As Action In New Action() {AddressOf F.InsertNewText, AddressOf F.InsertTextbox, AddressOf F.InsertCheckbox}
            ' Nothing selected, as the studio's redraw leaves it.
            MelviNo.Guardian.SelectedOf = -1
            F.CompareSettings = "None"
            MelviNo.Guardian.ChangesOf = False
            Insert()
            Assert.True(MelviNo.Guardian.ChangesOf)
        Next
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub SvgExportKeepsEveryPictureAndOpensInAReader()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "faults-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "art.png"), "mine")
        Try
            MelviNo.Guardian.ObjectBase.Clear()
            Studio.AddNewImage(PictureOf(Color.Red), 20, 10)
            Threading.Thread.Sleep(10)
            Studio.AddNewImage(PictureOf(Color.Blue), 20, 10)
            Studio.SvgSaveConstruct(Path.Combine(Folder, "art.svg"))

            Dim Svg As New XmlDocument
            Using Reader As XmlReader = XmlReader.Create(Path.Combine(Folder, "art.svg"), New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore})
                Svg.Load(Reader)
            End Using
            Dim Colors As New List(Of Integer)
            For Each Picture As XmlElement In Svg.GetElementsByTagName("image", "http://www.w3.org/2000/svg")
                Using Bmp As New Bitmap(Path.Combine(Folder, Picture.GetAttribute("href", "http://www.w3.org/1999/xlink")))
                    Colors.Add(Bmp.GetPixel(1, 1).ToArgb())
                End Using
            Next
            Assert.Equal({Color.Red.ToArgb(), Color.Blue.ToArgb()}, Colors)
            Assert.Equal("mine", File.ReadAllText(Path.Combine(Folder, "art.png")))
        Finally
            MelviNo.Guardian.ChangesOf = False
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub FirstEdgePickOnAnEdgelessShapeHolds()
        Dim F As MelviNo.frmMain = Studio
        ' The swatch size the window's Load gives the edge picker, and the width its panel gets.
        F.pEdge.Width = 149
        GetType(MelviNo.frmMain).GetField("EdgeBody", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(F, 30)
        MelviNo.Guardian.SelectedOf = -1
        F.EdgeStyle = 0
        F.TXSW.Text = "0"
        ' A press on the second swatch picks edge 1 and gives the edge width 1.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.pEdge, {New MouseEventArgs(MouseButtons.Left, 1, 40, 10, 0)})
        Assert.Equal({1, 1}, {F.EdgeStyle, F.EdgeWidth})
    End Sub

    <Fact>
    Public Sub CloneColorsGivesTheDarkSlotItsDarkerTint()
        Dim F As MelviNo.frmMain = Studio
        Dim Settings As String = F.CloneSettings, Slot As Pen = F.hColor
        F.InsertNewText()
        MelviNo.Guardian.SelectedOf = MelviNo.Guardian.ObjectBase.Count - 1
        ' Only slot 7 takes the clone, which makes it 25 darker on every channel.
        F.CloneSettings = "False,False,False,False,False,False,False,True,False,False,False,False,False,False"
        F.hColor = New Pen(Color.FromArgb(255, 0, 0, 0), 2)
        Dim Clone As MethodInfo = GetType(MelviNo.frmMain).GetMethod("ColorClone", BindingFlags.Instance Or BindingFlags.NonPublic)
        Try
            F.LCOR.Text = "100" : F.LCOG.Text = "120" : F.LCOB.Text = "140"
            Clone.Invoke(F, Nothing)
            Assert.Equal({255, 75, 95, 115}, {CInt(F.hColor.Color.A), CInt(F.hColor.Color.R), CInt(F.hColor.Color.G), CInt(F.hColor.Color.B)})
            ' Pure red has no darker step on green and blue; the slot still takes it.
            F.LCOR.Text = "255" : F.LCOG.Text = "0" : F.LCOB.Text = "0"
            Clone.Invoke(F, Nothing)
            Assert.Equal(255, CInt(F.hColor.Color.R))
        Finally
            F.CloneSettings = Settings
            F.hColor = Slot
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    <Fact>
    Public Sub APressRightOfTheLastSwatchOfARowPicksNothing()
        Dim F As MelviNo.frmMain = Studio
        GetType(MelviNo.frmMain).GetField("SmoothBody", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(F, 30)
        GetType(MelviNo.frmMain).GetField("EdgeBody", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(F, 30)
        Dim Widths() As Integer = {F.pSmooth.Width, F.pEdge.Width}
        MelviNo.Guardian.SelectedOf = -1
        F.SmoothStyle = 1
        F.EdgeStyle = 1
        Try
            ' 100 px hold three 30 px swatches a row; a press at x 95 is in the strip right of them.
            F.pSmooth.Width = 100
            F.pEdge.Width = 100
            StudioEventsTests.LeftPress(F.pSmooth, 95, 10)
            StudioEventsTests.LeftPress(F.pEdge, 95, 10)
            Assert.Equal({1, 1}, {F.SmoothStyle, F.EdgeStyle})
        Finally
            F.pSmooth.Width = Widths(0)
            F.pEdge.Width = Widths(1)
        End Try
    End Sub

    <Fact>
    Public Sub ObjectsMadeInOneGoHaveTheirOwnIds()
        Dim First As Integer = MelviNo.Guardian.ObjectBase.Count
        Using Columns As New MelviNo.frmColumn
            Columns.TXRO.Text = "2" : Columns.TXCO.Text = "3" : Columns.TXRW.Text = "60" : Columns.TXRH.Text = "20"
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Columns.bAccept, {EventArgs.Empty})
        End Using
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "faults-" & Guid.NewGuid().ToString("N") & ".svg")
        File.WriteAllText(FileName, "<svg width=""400px"" height=""300px"">" & vbCrLf & String.Concat(Enumerable.Range(1, 6).Select(Function(n) "<rect x=""" & n * 20 & """ y=""5"" width=""10"" height=""10""/>" & vbCrLf)) & "</svg>" & vbCrLf)
        Try
            Studio.SvgOpenConstruct(FileName)
        Finally
            File.Delete(FileName)
        End Try
        Dim Ids = Enumerable.Range(First, MelviNo.Guardian.ObjectBase.Count - First).Select(Function(n) Record(n)(0)).ToList()
        Assert.Equal(12, Ids.Count)
        Assert.Equal(12, Ids.Distinct().Count())
        MelviNo.Guardian.ChangesOf = False
    End Sub

    ' Freehand > Add on an empty board, then the redraw it starts runs to its end.
    Private Shared Function AddFreehand() As MelviNo.frmMain
        Dim F As MelviNo.frmMain = Studio
        StartWith("")
        MelviNo.Guardian.SelectedOf = -1
        F.UShape1.FreehandAddToolStripMenuItem.PerformClick()
        Assert.True(StudioEventsTests.WaitFor(Function() Not F.TmTech.Enabled))
        Return F
    End Function

    <Fact>
    Public Sub AFreehandWithoutPointsYetIsDrawn()
        ' The redraw the add starts runs through the new drawing, which has no points yet.
        AddFreehand()
        Assert.Equal({"700", MelviNo.Guardian.ObjectBase.Count.ToString()}, {Record(MelviNo.Guardian.ObjectBase.Count - 1)(2), MelviNo.Guardian.PointBase.Count.ToString()})
        MelviNo.Guardian.SelectedOf = -1
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub PointsPastedIntoAFreehandWithoutPointsBecomeItsStroke()
        Dim F As MelviNo.frmMain = AddFreehand()
        ' "0" is the stroke of a drawing with no points yet; a point copied before is pasted in.
        F.DrawingMouseString = "0"
        F.DrawingCopyString = "30,40,30,40#"
        F.DrawingPointPaste()
        Assert.Equal("30,40,30,40", Record(MelviNo.Guardian.ObjectBase.Count - 1)(12))
        MelviNo.Guardian.SelectedOf = -1
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub UndoAfterAlignAllToGridPutsTheShapesBack()
        Dim F As MelviNo.frmMain = Studio
        MelviNo.Guardian.UndoNew()
        F.InsertNewText()
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        MelviNo.Guardian.ObjectChange(Index, 3, "13", False)
        MelviNo.Guardian.ObjectChange(Index, 4, "22", False)
        MelviNo.Guardian.SelectedOf = -1
        F.AlignmentAllToGridToolStripMenuItem.PerformClick()
        Assert.NotEqual("13", Record(Index)(3))
        MelviNo.Guardian.UndoCreate()
        Assert.Equal({"13", "22"}, {Record(Index)(3), Record(Index)(4)})
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub AFreehandStrokeStaysWhereItWasDrawn()
        Dim F As MelviNo.frmMain = AddFreehand()
        ' Pressed at (100,100), dragged through (150,100) and released at (200,150) on the board.
        For Each StepOf As String In {"OnMouseDown 100 100", "OnMouseMove 150 100", "OnMouseMove 200 150", "OnMouseUp 200 150"}
            Dim Part() As String = Split(StepOf)
            GetType(Control).GetMethod(Part(0), BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.pDRAW, {New MouseEventArgs(MouseButtons.Left, 1, CInt(Part(1)), CInt(Part(2)), 0)})
        Next
        Assert.Equal("100,100,150,100#150,100,200,150#200,150,200,150#", Record(MelviNo.Guardian.ObjectBase.Count - 1)(12))
        MelviNo.Guardian.SelectedOf = -1
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub APageOfNoWidthGetsTheLeastWidthAndHalfAnInchWithACommaStaysHalfAnInch()
        Dim F As MelviNo.frmMain = Studio
        Dim OldSize As Size = F.pDRAW.Size
        Try
            Using Paper As MelviNo.frmPaper = Global.MelviNo.My.MyProject.Forms.frmPaper
                Paper.Show()
                Paper.COPW.SelectedIndex = 0
                Paper.LOTC.Text = "0" : Paper.LOTD.Text = "300"
                Paper.bAccept.PerformClick()
                Assert.Equal(New Size(10, 300), F.pDRAW.Size)
                ' In inches, written with a decimal comma as the dialog writes sizes under such a culture.
                Paper.COPW.SelectedIndex = 3
                Paper.LOTC.Text = "0,5" : Paper.LOTD.Text = "3"
                Paper.bAccept.PerformClick()
                Assert.Equal(New Size(50, 300), F.pDRAW.Size)
            End Using
        Finally
            MelviNo.Guardian.EdgeSet("Blank") : F.CHDE.Checked = False
            F.pDRAW.Size = OldSize
            MelviNo.Guardian.CreateWorld(F.pDRAW, True)
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    ' A shape record of 71 fields with the given id and colour field 45.
    Private Shared Function Shape(Id As String, Colour As String) As String
        Return ControlsTests.Record(Id, 2, "1300", 45, Colour)
    End Function

    <Fact>
    Public Sub APresetGoesToTheSelectedShapesOnly()
        Dim Red As String = "1,255,220,40,40", Black As String = "1,255,0,0,0"
        Dim Selection As String = MelviNo.Guardian.CheckString, Colour As Color = Studio.PCOX.BackColor
        MelviNo.Guardian.ObjectBase.Clear()
        For Each Id As String In {"ab", "b", "cd"} : MelviNo.Guardian.ObjectBase.Add(Shape(Id, Black)) : Next
        Using Style As New MelviNo.uStyle
            Dim Grid As Control = Style.Controls("PAEN").Controls("PTEM")
            Try
                Style.VariantAdd(Shape("p", Red), -1)
                Style.UpdatePanel(Style.VariantBase.Count)
                ' "ab" and "cd" are selected; "b", a part of "ab", is not.
                MelviNo.Guardian.SelectedOf = 0
                MelviNo.Guardian.CheckString = "ab,cd"
                StudioEventsTests.LeftPress(Grid, 5, 5)
                Assert.Equal({Red, Black, Red}, {Record(0)(45), Record(1)(45), Record(2)(45)})
                ' Then "b" alone is selected and the press lands beside the only tile.
                MelviNo.Guardian.SelectedOf = 1
                MelviNo.Guardian.CheckString = "b"
                StudioEventsTests.LeftPress(Grid, 100, 5)
                Assert.Equal(Black, Record(1)(45))
            Finally
                MelviNo.Guardian.SelectedOf = -1
                MelviNo.Guardian.CheckString = Selection
                MelviNo.Guardian.ChangesOf = False
                ' The press gives the main colour box the preset's colour.
                Studio.PCOX.BackColor = Colour
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub APaletteFileThatCannotBeOpenedLeavesThePaletteAsItWas()
        Dim F As MelviNo.frmMain = Studio
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "faults-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(FileName, "[Palette]" & vbCrLf & "Color<Value>255, 1, 2, 3</Value>" & vbCrLf)
        Dim Palette As ArrayList = F.PaletteBase
        F.PaletteBase = New ArrayList From {"255, 9, 8, 7"}
        Try
            ' Held with no sharing, as another program holding the file keeps it; the open runs on
            ' a thread of its own, so one that never returns fails here instead of hanging the run.
            Using Lock As New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                Dim Opening As New Threading.Thread(Sub() F.PaletteOpen(FileName)) With {.IsBackground = True}
                Opening.Start()
                Assert.True(Opening.Join(10000))
            End Using
            Assert.Equal({"255, 9, 8, 7"}, F.PaletteBase.ToArray())
        Finally
            F.PaletteBase = Palette
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub AScanWithNoScannerAttachedGivesTheCursorBack()
        Environment.SetEnvironmentVariable("WIA_SCANNER_IMAGE", Nothing)
        ' The one message is the studio's "no scanner found".
        Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() Studio.ImportFromScannerToolStripMenuItem.PerformClick()))
        Assert.Equal(Cursors.Default, Cursor.Current)
    End Sub

    <Fact>
    Public Sub AScanThatFailsSaysSoAndGivesTheCursorBack()
        Dim F As MelviNo.frmMain = Studio
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "faults-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim PageFile As String = Path.Combine(Folder, "page.png")
        Using Page As New Bitmap(30, 20)
            Page.Save(PageFile, Imaging.ImageFormat.Png)
        End Using
        ' The scan folder's name is taken by a file, so the dated folder cannot be made in it.
        File.WriteAllText(Path.Combine(Folder, "scans"), "")
        Dim Output As String = MelviNo.Guardian.ScanOutputDirectory, Count As Integer = MelviNo.Guardian.ScanOutputCount
        Environment.SetEnvironmentVariable("WIA_SCANNER_IMAGE", PageFile)
        Try
            MelviNo.Guardian.ScanOutputDirectory = Path.Combine(Folder, "scans")
            Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() F.ImportFromScannerToolStripMenuItem.PerformClick()))
            ' The scanner was found (the count moved on), so the message was the scan's error.
            Assert.Equal(Count + 1, MelviNo.Guardian.ScanOutputCount)
            Assert.Equal(Cursors.Default, Cursor.Current)
        Finally
            Environment.SetEnvironmentVariable("WIA_SCANNER_IMAGE", Nothing)
            MelviNo.Guardian.ScanOutputDirectory = Output
            MelviNo.Guardian.ScanOutputCount = Count
            Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
