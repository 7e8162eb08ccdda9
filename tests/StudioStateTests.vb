Imports System.Reflection
Imports System.Windows.Forms

' The selection and page state the studio carries between a user's steps: a page not visited
' before, the area tool over a selected picture, page content copied from one page to another.
<Collection("Studio")>
Public Class StudioStateTests

    ''' <summary>
    ''' Calls the protected handler named by Handler through reflection, so the control's own
    ''' override and its subscribers run as for a real left press with one click. Handler must name
    ''' a Control method that takes a single MouseEventArgs, such as OnMouseDown, OnMouseMove or
    ''' OnMouseUp.
    ''' </summary>
    Private Shared Sub Mouse(ControlOf As Control, Handler As String, X As Integer, Y As Integer)
        GetType(Control).GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ControlOf, {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
    End Sub

    ' Adds the bitmap as a picture shown at 100 x 80 and gives its index.
    Private Shared Function AddPicture(Bmp As Bitmap) As Integer
        ' AddNewImage takes the picture as a Base64 string of an encoded image, so the bitmap is
        ' first written as PNG to memory.
        Using Stream As New MemoryStream
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            ' The shown size is always 100 x 80, whatever the bitmap's own size, so a 200 x 160
            ' bitmap is shown at half its stored scale.
            Global.MelviNo.My.MyProject.Forms.frmMain.AddNewImage(Convert.ToBase64String(Stream.ToArray()), 100, 80)
        End Using
        ' The new picture is taken to be the last record, as AddNewImage appends it.
        Return MelviNo.Guardian.ObjectBase.Count - 1
    End Function

    ' Runs Action while one timer answers its save dialog with FileName, as a user types it,
    ' and another presses OK on each message box that follows; gives the number of message
    ' boxes.
    Private Shared Function SavingAs(FileName As String, Action As Action) As Integer
        Dim Messages As Integer = 0
        ' Both are Windows Forms timers, so their ticks run on the UI thread. They can only fire
        ' while a modal dialog opened by Action pumps messages, which is how they reach dialogs
        ' that would otherwise block Action.
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 200}
        Dim Confirm As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Answer.Tick, Sub()
                                    For Each FormOf As Form In Application.OpenForms
                                        Dim DialogOf As FileDialog = StudioCoreTests.FileDialogOf(FormOf)
                                        If DialogOf Is Nothing Then Continue For
                                        ' The answer timer stops at the first file dialog it
                                        ' finds, so only that dialog gets FileName.
                                        Answer.Stop()
                                        StudioCoreTests.ChooseFile(DialogOf, FileName)
                                        Exit For
                                    Next
                                End Sub
        ' The confirm timer keeps running for the whole Action. Each tick counts at most one box,
        ' and a box still open on a later tick is counted again, so the count holds only when each
        ' OK press closes its box.
        AddHandler Confirm.Tick, Sub()
                                     For Each FormOf As Form In Application.OpenForms
                                         If FormOf.GetType().Name <> "MessageBoxForm" Then Continue For
                                         Messages += 1
                                         For Each ButtonOf As Control In FormOf.Controls
                                             If ButtonOf.Text = "OK" Then
                                                 CType(ButtonOf, Button).PerformClick()
                                                 Exit For
                                             End If
                                         Next
                                         Exit For
                                     Next
                                 End Sub
        ' Both timers start before Action so they are already running when Action blocks in a
        ' dialog.
        Answer.Start()
        Confirm.Start()
        Try
            Action()
        Finally
            ' Disposing in Finally keeps either timer from firing into later tests, even when
            ' Action throws or no dialog ever opened.
            Answer.Dispose()
            Confirm.Dispose()
        End Try
        Return Messages
    End Function

    <Fact>
    Public Sub APaletteColourOnAPageNotVisitedBeforeColoursThatPage()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim Before As Color = MelviNo.Guardian.BackColorPage6.Color
        Try
            ' Index 5 is the sixth page, the one whose background is BackColorPage6.
            F.PageMemory(5, False)
            F.BackcolorUpdate(New Pen(Color.FromArgb(255, 10, 120, 200)))
            Assert.Equal(Color.FromArgb(255, 10, 120, 200).ToArgb(), MelviNo.Guardian.BackColorPage6.Color.ToArgb())
        Finally
            MelviNo.Guardian.BackColorPage6.Color = Before
            ' Returns to the first page so later tests start there.
            F.PageMemory(0, False)
        End Try
    End Sub

    <Fact>
    Public Sub CropSelectedAreaCropsThePictureSelectedBeforeTheAreaWasDrawn()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim Index As Integer
        Using Bmp As New Bitmap(100, 80)
            Index = AddPicture(Bmp)
        End Using
        Try
            ' The picture is selected before the area tool is chosen, which is the order the test
            ' checks.
            MelviNo.Guardian.SelectedOf = Index
            ' The area tool, then an area dragged from (20, 20) to (70, 50) on the board, which
            ' the board's paint turns into RectangleOf once the timers have run.
            Mouse(F.PTLG, "OnMouseDown", 4, 4)
            ' Waits for the redraw that choosing the tool starts, so the board press below is not
            ' lost to it.
            Assert.True(StudioEventsTests.WaitFor(Function() Not F.TmTech.Enabled))
            Mouse(F.pDRAW, "OnMouseDown", 20, 20)
            Mouse(F.pDRAW, "OnMouseUp", 70, 50)
            Assert.True(StudioEventsTests.WaitFor(Function() Not F.TmTech.Enabled AndAlso Not F.TmRefresh.Enabled))
            ' From (20,20) to (70,50) the area spans x 20 to 69 and y 20 to 49. Cropping it gives
            ' 50 x 30, one more than the rectangle's 49 x 29 on each axis, because both edges are
            ' kept.
            MelviNo.Guardian.RectangleOf = New Rectangle(20, 20, 49, 29)

            ' No dialog means the crop found its picture without asking the user.
            Assert.Equal(0, StudioCoreTests.AnsweringDialogs(Sub() F.CropImageArea()))
            Dim Record() As String = Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
            Assert.Equal({"50", "30"}, {Record(6), Record(7)})
        Finally
            ' Leaves the area tool so later tests start with no tool active.
            F.StateOf = 0
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ObjectBase.RemoveAt(Index)
        End Try
    End Sub

    <Fact>
    Public Sub CropSelectedAreaOfAPictureShownSmallerTakesTheWholeArea()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim Index As Integer
        ' Stored at 200 x 160 and shown at 100 x 80: red left half, blue right half.
        Using Bmp As New Bitmap(200, 160)
            Using g As Graphics = Graphics.FromImage(Bmp)
                g.Clear(Color.Red)
                g.FillRectangle(Brushes.Blue, 100, 0, 100, 160)
            End Using
            Index = AddPicture(Bmp)
        End Using
        Try
            ' The area from 20 to 69 across the shown picture crosses its middle at 50.
            Dim Placed() As String = Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
            ' The picture reaches the crop through CompareIndex here, not through the selection.
            F.CompareIndex = Index
            ' Fields 3 and 4 are the picture's place on the board, so the area starts 20 px in
            ' from its corner. In shown pixels it runs from 20 to 69 across and crosses the colour
            ' border at 50.
            MelviNo.Guardian.RectangleOf = New Rectangle(CInt(Placed(3)) + 20, CInt(Placed(4)) + 20, 49, 29)
            F.CropImageArea()
            Dim Record() As String = Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
            ' In shown pixels the border at 50 falls 30 px into the area, so x 10 lies in the red
            ' half and x 40 in the blue half.
            Using Cropped As Bitmap = CType(MelviNo.Guardian.ImageSetStream(Record(70), 0, 0, False), Bitmap)
                Assert.Equal({Color.Red.ToArgb(), Color.Blue.ToArgb()}, {Cropped.GetPixel(10, 15).ToArgb(), Cropped.GetPixel(40, 15).ToArgb()})
            End Using
        Finally
            F.StateOf = 0
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ObjectBase.RemoveAt(Index)
        End Try
    End Sub

    <Fact>
    Public Sub SavingADrawingWhileTheShapeDrawnLastHasNoPathWritesTheDrawing()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "drawing-" & Guid.NewGuid().ToString("N") & ".efdrw")
        F.InsertNewText()
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        Try
            MelviNo.Guardian.SelectedOf = Index
            ' Disabled so no pending edit of the format boxes is written into the selected record
            ' during the save.
            F.TmUpdate.Enabled = False
            ' The path of the shape drawn last: empty before the board has drawn any, or after a
            ' freehand without points.
            MelviNo.Guardian.PathShape.Reset()
            ' The empty name makes the save ask for a file, which SavingAs answers. No message box
            ' should follow.
            Assert.Equal(0, SavingAs(FileName, Sub() F.SaveOfDraw("")))
            ' A saved drawing opens its Description with the file's name, without extension, then
            ' "|".
            Assert.Contains("<Description>" & Path.GetFileNameWithoutExtension(FileName) & "|", File.ReadAllText(FileName))
        Finally
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ObjectBase.RemoveAt(Index)
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub SavingADrawingFromARecordTooShortSaysSoAndKeepsTheDrawingOnDisk()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "drawing-" & Guid.NewGuid().ToString("N") & ".efdrw")
        ' The file already exists with known text, so the save must ask to replace it, and a
        ' failed save can be seen to leave the text untouched.
        File.WriteAllText(FileName, "a drawing saved before")
        ' A record of only 8 fields, far short of the 71 a full shape record has.
        MelviNo.Guardian.ObjectBase.Add("X1|1|1300|10|10|0|50|50")
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        Try
            MelviNo.Guardian.SelectedOf = Index
            ' No edit of the format boxes is pending that would write them into the selected record.
            F.TmUpdate.Enabled = False
            ' The first message box asks to replace the file; the second tells the save failed.
            Assert.Equal(2, SavingAs(FileName, Sub() F.SaveOfDraw("")))
            ' The failed save has not emptied or truncated the earlier file.
            Assert.Equal("a drawing saved before", File.ReadAllText(FileName))
        Finally
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ObjectBase.RemoveAt(Index)
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub ATabClickedWhileAPageWithFormControlsLoadsLeavesEachPageItsOwnRecords()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Try
            F.PageMemory(1, False)
            F.InsertTextbox()
            ' Page 1's record count, which must be back in ObjectBase once page 1 is loaded again.
            Dim PageOne As Integer = MelviNo.Guardian.ObjectBase.Count
            F.PageMemory(2, False)
            F.InsertNewText()
            ' A click on the fourth tab, due while page 1 loads and run when the load lets it.
            Using Click As New System.Windows.Forms.Timer With {.Interval = 1}
                AddHandler Click.Tick, Sub()
                                           Click.Stop()
                                           Mouse(F.LBPGD, "OnMouseDown", 4, 4)
                                       End Sub
                Click.Start()
                Threading.Thread.Sleep(20)
                F.PageMemory(1, True)
                ' Stops the click even if the load never pumped messages, so it cannot fire in a
                ' later test.
                Click.Stop()
            End Using
            ' Page 2 must still hold its one text record, type 1700, and none of page 1's records.
            Assert.Equal(1, MelviNo.Guardian.Page02Base.Count)
            Assert.Equal("1700", Split(CStr(MelviNo.Guardian.Page02Base(0)), "|")(2))
            Assert.Equal(1, F.PageIndex)
            Assert.Equal(PageOne, MelviNo.Guardian.ObjectBase.Count)
        Finally
            F.PageMemory(0, False)
            MelviNo.Guardian.Page01Base.Clear()
            MelviNo.Guardian.Page02Base.Clear()
            MelviNo.Guardian.Page03Base.Clear()
            MelviNo.Guardian.SelectedOf = -1
        End Try
    End Sub

    <Fact>
    Public Sub StraightLinesDraggedAlongTheirOwnDirectionAreAdded()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim Count As Integer = MelviNo.Guardian.ObjectBase.Count
        Try
            ' A vertical line 1140 dragged from (100, 10) to (100, 80), a horizontal line 1150
            ' from (10, 40) to (60, 40).
            F.StateOf = 1140
            ' The arguments after the id are the type, then the press point x, y and the release
            ' point x, y.
            F.SetSettings(True, MelviNo.Guardian.GenerateIdentity(), 1140, 100, 10, 100, 80)
            F.StateOf = 1150
            F.SetSettings(True, MelviNo.Guardian.GenerateIdentity(), 1150, 10, 40, 60, 40)
            Assert.Equal(Count + 2, MelviNo.Guardian.ObjectBase.Count)
            Dim Vertical() As String = Split(CStr(MelviNo.Guardian.ObjectBase(Count)), "|")
            Dim Horizontal() As String = Split(CStr(MelviNo.Guardian.ObjectBase(Count + 1)), "|")
            ' The vertical drag covers 70 px down and no width, so the width becomes 1. The
            ' horizontal drag gives 50 across and a height of 1.
            Assert.Equal({"1140", "1", "70"}, {Vertical(2), Vertical(6), Vertical(7)})
            Assert.Equal({"1150", "50", "1"}, {Horizontal(2), Horizontal(6), Horizontal(7)})
        Finally
            F.StateOf = 0
            ' Removes only the records this test appended, leaving earlier ones in place.
            Do While MelviNo.Guardian.ObjectBase.Count > Count
                MelviNo.Guardian.ObjectBase.RemoveAt(Count)
            Loop
        End Try
    End Sub

    <Fact>
    Public Sub PageContentPastesOntoAnotherPageButNotOntoItsOwn()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        ' Adds a text so the page has content to copy.
        F.InsertNewText()
        Dim Count As Integer = MelviNo.Guardian.ObjectBase.Count
        MelviNo.Guardian.PageCopyContent()
        ' Pasting onto the page that was copied is refused with one message.
        Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() MelviNo.Guardian.PagePasteContent(F.PageIndex, MelviNo.Guardian.CommandFileName)))
        Try
            F.PageMemory(4, False)
            Assert.Equal(0, StudioCoreTests.AnsweringDialogs(Sub() MelviNo.Guardian.PagePasteContent(F.PageIndex, MelviNo.Guardian.CommandFileName)))
            ' Equal counts show that the copied records arrived. This holds only if the page at
            ' index 4 held nothing before the paste.
            Assert.Equal(Count, MelviNo.Guardian.ObjectBase.Count)
        Finally
            MelviNo.Guardian.ObjectBase.Clear()
            MelviNo.Guardian.SelectedOf = -1
            F.PageMemory(0, False)
        End Try
    End Sub

End Class
