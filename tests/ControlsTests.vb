''' <summary>
''' The studio's user controls: the shape catalogue of uShape and the style variants of uStyle.
''' The controls are created without a window, so these tests need a display (xvfb-run).
''' </summary>
Public Class ControlsTests

    Friend Shared Function Record(Key As String, ByVal ParamArray Fields() As Object) As String
        ' A record of 71 "0" fields; Fields gives pairs of field index and value.
        Dim R(70) As String
        For i As Integer = 0 To 70 : R(i) = "0" : Next
        R(0) = Key
        For i As Integer = 0 To Fields.Length - 1 Step 2
            R(CInt(Fields(i))) = CStr(Fields(i + 1))
        Next
        Return Join(R, "|")
    End Function

    Private Shared Function EntryRecord(Shapes As MelviNo.uShape, Index As Integer) As String()
        Return Split(Split(CStr(Shapes.ComposingBase(Index)), "<Value>")(1), "|")
    End Function

    <Fact>
    Public Sub CatalogueHoldsTheShapesOfTheCategoryInOrder()
        Using Shapes As New MelviNo.uShape
            Shapes.ComposingSetup(1)
            Dim Keys() As String = Split("9999.0 1700.0 700.1000 700.1010 1300.1030 1300.1190 1300.1300 1300.1310 1340.1090 1340.1093 1340.1098 1325.1070 1315.1060 1315.1080 1335.1030 1335.1060 1330.1040 1330.1100 1325.1060 1325.1050 1320.1030 1320.1040", " ")
            Assert.Equal(Keys.Length, Shapes.ComposingBase.Count)
            For i As Integer = 0 To Keys.Length - 1
                Dim R() As String = EntryRecord(Shapes, i + 1)
                Assert.Equal(Keys(i), R(2) & "." & Split(R(10), ",")(0))
                Assert.True(Shapes.ComposingBase.Contains(Keys(i)))
            Next
            ' ItemClick reads fields 12 and 13: a new stroke, unlocked.
            Dim Freehand() As String = EntryRecord(Shapes, 3)
            Assert.Equal(71, Freehand.Length)
            Assert.Equal("0", Freehand(12))
            Assert.Equal("0", Freehand(13))
        End Using
    End Sub

    <Fact>
    Public Sub ChangingCategoryReplacesTheCatalogueAndTheSameOneIsNotLoadedTwice()
        Using Shapes As New MelviNo.uShape
            Shapes.ComposingSetup(1)
            Shapes.ComposingSetup(3)
            Assert.Equal(12, Shapes.ComposingBase.Count)
            Assert.False(Shapes.ComposingBase.Contains("1300.1030"))
            Assert.True(Shapes.ComposingBase.Contains("1183.0"))
            Shapes.ComposingSetup(3)
            Assert.Equal(12, Shapes.ComposingBase.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyTheShapesPassedAsEditableAreMarkedAndChecked()
        Using Shapes As New MelviNo.uShape
            Shapes.ComposingSetup(1)
            Assert.Equal("True", Split(CStr(Shapes.ComposingBase("1340.1098")), "<Value>")(2))
            Assert.Equal("False", Split(CStr(Shapes.ComposingBase("1340.1093")), "<Value>")(2))
            Assert.True(Shapes.ComposingCheck(Record("a", 2, 1340, 10, "1098,5,5,0,0,0,0,0,0")))
            Assert.False(Shapes.ComposingCheck(Record("b", 2, 1340, 10, "1093,0,0,0,0,0,0,0,0")))
        End Using
    End Sub

    <Fact>
    Public Sub ComposingSetSelectsTheEntryOfTheRecordsShape()
        Using Shapes As New MelviNo.uShape
            Shapes.ComposingSetup(1)
            Shapes.ComposingSet(Record("a", 2, 700, 10, "1010,0,0,0,0,0,0,0,0"))
            Assert.Equal("700.1010", Shapes.ComposingKey)
            Assert.Equal(4, Shapes.ComposingIndex)
            ' A shape the category does not hold keeps its key but selects no cell.
            Shapes.ComposingSet(Record("b", 2, 1395, 10, "1030,0,0,0,0,0,0,0,0"))
            Assert.Equal("1395.1030", Shapes.ComposingKey)
            Assert.Equal(-1, Shapes.ComposingIndex)
        End Using
    End Sub

    <Fact>
    Public Sub CharacterGridShorterThanItsPanelStaysPutOnDown()
        ' The 256 characters fill 13 rows of 25 px, less than the 354 px high panel, so Down
        ' (ScrollDelta 2) has nothing to scroll.
        Using Chars As New MelviNo.frmChars
            Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            GetType(MelviNo.frmChars).GetMethod("UpdatePanel", Flags).Invoke(Chars, {255})
            Dim Grid As Windows.Forms.Control = Chars.Controls("PAEN").Controls("PTEM")
            Assert.True(Grid.Height < Chars.Controls("PAEN").Height)
            For n As Integer = 1 To 3
                GetType(MelviNo.frmChars).GetMethod("ScrollDelta", Flags).Invoke(Chars, {2})
            Next
            Assert.Equal(0, Grid.Top)
        End Using
    End Sub

    <Fact>
    Public Sub VariantSavedAndOpenedAgainIsTheSame()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "controls-test.efcs")
        Dim Red As String = Record("r", 2, 1300, 28, "Red", 45, "1,255,220,40,40")
        Dim Blue As String = Record("b", 2, 1300, 28, "Blue", 45, "1,255,40,100,210")
        ' A text field with a line break must not split the variant.
        Dim Note As String = Record("n", 2, 1700, 28, "two" & vbCrLf & "lines", 48, "1,255,0,0,0")
        Using Style As New MelviNo.uStyle
            Style.VariantAdd(Red, -1)
            Style.VariantAdd(Blue, -1)
            Style.VariantAdd(Note, 1)
            Style.VariantSave(FileName)
        End Using
        Using Style As New MelviNo.uStyle
            Style.LoadStyle(FileName, 2, True)
            Assert.Equal(3, Style.VariantBase.Count)
            Assert.Equal(Red, Style.VariantBase(1))
            Assert.Equal(Note, Style.VariantBase(2))
            Assert.Equal(Blue, Style.VariantBase(3))
            Assert.Equal(3, Style.VariantImages.Count)
            Assert.False(Style.VariantUpgrade)
        End Using
    End Sub

    <Fact>
    Public Sub StyleFileOlderThanTheProgramIsMarkedForUpgrade()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "controls-old.efcs")
        File.WriteAllText(FileName, "Version<Value>1.0.10</Value>" & vbCrLf & "Variant<Value>" & Record("r", 2, 1300) & "</Value>" & vbCrLf)
        Using Style As New MelviNo.uStyle
            Style.LoadStyle(FileName, 2, True)
            Assert.Equal(1, Style.VariantBase.Count)
            Assert.True(Style.VariantUpgrade)
        End Using
    End Sub

    <Fact>
    Public Sub CheckBoxKeepsTheAlignmentSetBeforeItLoads()
        ' frmMain sets AlignCode 1 on its check boxes before their handles exist.
        Using Check As New MelviNo.uCheck
            Check.AlignCode = 1
            Check.CreateControl()
            Assert.Equal(1, Check.AlignCode)
        End Using
    End Sub

    <Fact>
    Public Sub ScrollBelowAHundredPutsItsMaximumAtTheEndOfTheTrack()
        ' The thumb travels 100 px from 0 to the maximum, as it does for a maximum of 100 or more.
        Using Scroll As New MelviNo.uScroll
            Dim Thumb As Windows.Forms.Control = Scroll.Controls("PHOL").Controls("PSCR")
            Scroll.ScrollMaximum(50, 0)
            Scroll.ScrollSet = 50
            Assert.Equal(100, Thumb.Left)
        End Using
    End Sub

    <Fact>
    Public Sub SideviewWhoseListGotShorterSelectsTheFirstRow()
        ' The last of four rows was selected; the list is filled again with three and the key
        ' asked for is gone.
        Using Side As New MelviNo.uSideview
            For Each Row As String In {"A|a|1", "B|b|2", "C|c|3", "D|d|4"}
                Side.MenuTextArray.Add(Row)
            Next
            Side.SetItemIndex(4)
            Assert.Equal(3, Side.BodyIndex)
            Side.MenuTextArray.RemoveAt(3)
            Side.SetItemIndex(4)
            Assert.Equal(0, Side.BodyIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ACatalogueClickRestylesTheChosenShapesWithoutSquashingTheSelectedOne()
        ' A rectangle 50 high is selected and a horizontal line (1110, 1 high) chosen with it.
        ' Clicking a catalogue shape restyles both; the line's height of 1 stays with the line.
        WithSelectedShapes(
            Sub()
                MelviNo.Guardian.SelectedOf = 0
                MelviNo.Guardian.CheckString = "#R1,#L2"
                Using Shapes As New MelviNo.uShape
                    Shapes.ComposingSetup(1)
                    Shapes.ComposingSet(Record("c", 2, 1300, 10, "1190,0,0,0,0,0,0,0,0"))
                    GetType(MelviNo.uShape).GetMethod("ItemClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Shapes, {Shapes.ComposingIndex, "x"})
                End Using
                Dim Rectangle() As String = Split(CStr(MelviNo.Guardian.ObjectBase(0)), "|")
                Dim Line() As String = Split(CStr(MelviNo.Guardian.ObjectBase(1)), "|")
                Assert.Equal({"1300", "1190", "50"}, {Rectangle(2), Split(Rectangle(10), ",")(0), Rectangle(7)})
                Assert.Equal({"1300", "1190", "1"}, {Line(2), Split(Line(10), ",")(0), Line(7)})
            End Sub,
            Record("#R1", 2, 1300, 6, 100, 7, 50, 10, "1030,0,0,0,0,0,0,0,0"),
            Record("#L2", 2, 1110, 6, 100, 7, 1, 10, "1030,0,0,0,0,0,0,0,0"))
    End Sub

    <Fact>
    Public Sub StyleGridIsTallEnoughForItsLastRow()
        ' A 75 px grid holds two 28 px tiles a row, so 18 presets take 9 rows.
        Using Style As New MelviNo.uStyle
            For n As Integer = 1 To 18 : Style.VariantAdd(Record("v" & n, 2, 1300, 45, "1,255,220,40,40"), -1) : Next
            Style.Width = 102
            Assert.True(Style.Controls("PAEN").Controls("PTEM").Height >= 9 * 28)
        End Using
    End Sub

    ' Runs Check with ObjectBase holding only Shapes, the last one selected, and puts the studio's
    ' shapes, selection, texture settings and timer back afterwards.
    Private Shared Sub WithSelectedShapes(Check As Action, ByVal ParamArray Shapes() As String)
        Dim Saved() As Object = MelviNo.Guardian.ObjectBase.ToArray()
        Dim SavedSelected As Integer = MelviNo.Guardian.SelectedOf, SavedCheck As String = MelviNo.Guardian.CheckString
        Dim SavedTexture As String = CStr(MelviNo.Guardian.TextureGetColorSettings())
        Try
            MelviNo.Guardian.ObjectBase.Clear()
            MelviNo.Guardian.ObjectBase.AddRange(Shapes)
            MelviNo.Guardian.SelectedOf = Shapes.Length - 1
            MelviNo.Guardian.CheckString = ""
            Check()
        Finally
            Global.MelviNo.My.MyProject.Forms.frmMain.TmTech.Enabled = False
            MelviNo.Guardian.ObjectBase.Clear()
            MelviNo.Guardian.ObjectBase.AddRange(Saved)
            MelviNo.Guardian.SelectedOf = SavedSelected
            MelviNo.Guardian.CheckString = SavedCheck
            MelviNo.Guardian.TextureSetColorSettings(SavedTexture)
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    Private Shared Function Field(Index As Integer, FieldOf As Integer) As String
        Return Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")(FieldOf)
    End Function

    <Fact>
    Public Sub OpeningTheSurroundFormLeavesTheSelectedShapeAsItIs()
        ' The shape has no surround (field 19 "0"); the form only opens, nothing is changed in it.
        WithSelectedShapes(Sub()
                               Global.MelviNo.My.MyProject.Forms.frmMain.SurroundShadows = "0"
                               Using Dialog As New MelviNo.frmSurround
                                   GetType(MelviNo.frmSurround).GetMethod("frmSurround_Load", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Dialog, {Dialog, EventArgs.Empty})
                                   Assert.True(StudioEventsTests.WaitFor(Function() Not Dialog.TmUpdate.Enabled))
                               End Using
                               Assert.Equal("0", Field(0, 19))
                           End Sub, Record("#S1", 2, 1300, 19, "0"))
    End Sub

    <Fact>
    Public Sub SurroundResetReachesTheSelectedShapeOnlyNotShapesWhoseIdsLieInsideItsId()
        ' "#12" is selected; "#1" is a part of its id but is not selected.
        Dim Lit As String = "1/255/10/20/30/6/6/0/0/0/0/#"
        WithSelectedShapes(Sub()
                               Using Dialog As New MelviNo.frmSurround
                                   GetType(MelviNo.frmSurround).GetMethod("bReset_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Dialog, {Dialog, EventArgs.Empty})
                               End Using
                               Assert.Equal({Lit, Lit, "0/255/254/254/254/6/0/0/0/0/#"}, {Field(0, 19), Field(1, 19), Field(2, 19)})
                           End Sub, Record("#1", 2, 1300, 19, Lit), Record("#2", 2, 1300, 19, Lit), Record("#12", 2, 1300, 19, Lit))
    End Sub

    <Fact>
    Public Sub PastedTextureSettingsShowInTheFormAndOutlastTheNextEdit()
        ' A star texture of size 20 and distance 20; circles of size 40 and distance 50 are pasted.
        Dim Star As String = "5#20#20#0#0,0,0#255,255,255##"
        WithSelectedShapes(Sub()
                               MelviNo.Guardian.TextureSetColorSettings(Star)
                               Using Dialog As New MelviNo.frmTexture
                                   ' As the style panel's Settings item opens it.
                                   Dialog.UpdateOf(0)
                                   Dialog.Show()
                                   System.Windows.Forms.Clipboard.SetText("1#50#40#0#10,20,30#200,100,50##")
                                   Dialog.PasteSettingsToolStripMenuItem.PerformClick()
                                   Assert.True(StudioEventsTests.WaitFor(Function() Global.MelviNo.My.MyProject.Forms.frmMain.TmTech.Enabled = False))
                                   Assert.Equal({"40", "50"}, {Dialog.TXXC.Text, Dialog.TXYC.Text})
                                   ' The size is changed next; the pasted distance stays.
                                   Dialog.TXXC.Text = "45"
                                   Dialog.TmUpdate.Enabled = False
                                   Assert.Equal({45, 50}, {MelviNo.Guardian.TextureSizeOf, MelviNo.Guardian.TextureDistance})
                               End Using
                           End Sub, Record("#T1", 2, 1300, 6, 200, 7, 150, 64, Star))
    End Sub

    <Fact>
    Public Sub ShapeValueFrom10To19CanBeTypedAndOneBelow2IsRaisedWhenTheBoxIsLeft()
        ' A shape with two values (not the four corners of 1030): its first value box is typed in
        ' key by key.
        WithSelectedShapes(Sub()
                               Dim Studio As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
                               Studio.FigureValueE = 5
                               Using Dialog As New MelviNo.frmModify
                                   Dialog.Show()
                                   Dialog.LFIF.Text = ""
                                   Dialog.LFIF.AppendText("1")
                                   Dialog.LFIF.AppendText("5")
                                   Assert.Equal({"15", "15"}, {Dialog.LFIF.Text, CStr(Studio.FigureValueE)})
                                   Dialog.LFIF.Text = ""
                                   Dialog.LFIF.AppendText("1")
                                   GetType(Windows.Forms.Control).GetMethod("OnLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Dialog.LFIF, {EventArgs.Empty})
                                   Assert.Equal({"2", "2"}, {Dialog.LFIF.Text, CStr(Studio.FigureValueE)})
                               End Using
                           End Sub, Record("#M1", 2, 1340, 6, 200, 7, 150, 10, "1098,0,0,0,0,5,5,0,0"))
    End Sub

End Class
