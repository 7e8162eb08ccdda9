Imports System.Drawing.Drawing2D
Imports MelviNo.Guardian

Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' CalvaVex's path builder. The catalogue cells of the shape families 1300 to 1395 are drawn
    ''' with it.
    ''' </summary>
    Private ComposingFusion As New Global.CalvaVex.Fusion
    ''' <summary>
    ''' The object record that the entries of one catalogue reload are built on. ComposingCategory
    ''' makes it on the first call of a reload and reuses it for the others.
    ''' </summary>
    Private ComposingTemplate As String = ""

#Region "Catalogue"

    ''' <summary>
    ''' Adds one entry to the shape catalogue: TextOf &amp; "&lt;Value&gt;" &amp; record &amp;
    ''' "&lt;Value&gt;" &amp; ModifyOf, under the key "Code.Figure" (the key style of ComposingKey and
    ''' ModifyBase). The record is a whole object record as frmMain.SetSettings builds it, with
    ''' field 2 set to CodeOf, field 10 to the figure with its default values, and fields 12 and 13
    ''' to an empty, unlocked stroke; those are the fields ItemClick reads. FlagOf is False on the
    ''' first call of a reload: the template record is made then and FlagOf is set, so the other
    ''' calls of the reload reuse it. ModifyOf marks a shape whose geometry frmModify edits.
    ''' </summary>
    Private Sub ComposingCategory(ByVal TextOf As String, ByVal CodeOf As Integer, ByVal FigureOf As Integer, ByRef FlagOf As Boolean, Optional ByVal ModifyOf As Boolean = False)
        On Error Resume Next
        Select Case FlagOf
            Case False
                ComposingTemplate = ComposingRecord(CodeOf, 0, 0, ComposingBody, ComposingBody)
                FlagOf = True
        End Select
        Dim RecordOf() As String = Split(ComposingTemplate, "|")
        ' A template that SetSettings could not give ("Error", or nothing while the main form is
        ' not there) becomes a record of 71 "0" fields, so the catalogue still holds every code
        ' and figure.
        Select Case UBound(RecordOf)
            Case Is < 70
                ReDim RecordOf(70)
                For FieldOf As Integer = 0 To 70
                    RecordOf(FieldOf) = "0"
                Next
        End Select
        RecordOf(2) = CStr(CodeOf)
        RecordOf(10) = CStr(FigureOf) & ",0,0,0,0,0,0,0,0"
        RecordOf(12) = "0"
        RecordOf(13) = "0"
        ComposingBase.Add(TextOf & "<Value>" & Join(RecordOf, "|") & "<Value>" & CStr(ModifyOf), CStr(CodeOf) & "." & CStr(FigureOf))
    End Sub

    ''' <summary>
    ''' Paints catalogue cell IndexOf (0-based) at xOf, yOf: its frame, highlighted when it is the
    ''' selected entry (ComposingIndex is 1-based), then its shape. MarkOf 0 and 1 are the pointer
    ''' and text cells of the first category; -1 draws the shape of the record TextOf.
    ''' </summary>
    Private Sub ComposingGraphics(ByVal Obj As Object, ByVal g As Graphics, ByVal IndexOf As Integer, ByVal TextOf As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal MarkOf As Integer)
        On Error Resume Next
        Dim RecordOf() As String = Split(TextOf, "|")
        Dim FigureOf() As String = Split(RecordOf(10), ",")
        ' The figure is drawn 7 pixels inside the cell. Cells are one pixel larger than the step,
        ' so the frames of neighbouring cells share their border line.
        Dim PadOf As Integer = 7
        Dim ShapePen As New Pen(Color.FromArgb(81, 82, 80))
        Select Case IndexOf + 1
            Case ComposingIndex
                DrawRoundEdged(g, True, False, New Pen(Color.FromArgb(255, 243, 214)), xOf + 1, yOf + 1, wOf - 3, hOf - 3, 6)
                DrawRoundEdged(g, False, False, New Pen(Color.FromArgb(254, 184, 10)), xOf + 1, yOf + 1, wOf - 3, hOf - 3, 6)
            Case Else
                DrawRoundEdged(g, False, False, New Pen(Color.FromArgb(235, 235, 235)), xOf, yOf, wOf - 1, hOf - 1, 0)
        End Select
        Dim CodeOf As Integer = -1
        Select Case MarkOf
            Case 0 : CodeOf = 9999
            Case 1 : CodeOf = 1700
            Case Else : CodeOf = CInt(RecordOf(2))
        End Select
        Dim IconX As Integer = xOf + ((wOf - 16) \ 2)
        Dim IconY As Integer = yOf + ((hOf - 16) \ 2)
        Select Case CodeOf
            Case 9999
                ' The pointer is the icon of the arrow tool (PTLA).
                g.DrawImage(ImageAdjustColor(My.Resources.XI01R.ToBitmap, frmMain.MenuIconColorOf, True), IconX, IconY, 16, 16)
            Case 1700
                g.DrawImage(My.Resources.IM02B.ToBitmap, IconX, IconY, 16, 16)
            Case 700
                ' The two freehand models show the icons DrawObject shows for an empty stroke.
                Select Case FigureOf(0)
                    Case "1000" : g.DrawImage(My.Resources.IM01X.ToBitmap, IconX, IconY, 16, 16)
                    Case "1010" : g.DrawImage(My.Resources.IM02X.ToBitmap, IconX, IconY, 16, 16)
                End Select
            Case 1300 To 1399
                Dim PathOf As New GraphicsPath(FillMode.Alternate)
                ComposingFusion.ShapesUniverse(CodeOf, PathOf, xOf + PadOf, yOf + PadOf, wOf - (PadOf * 2) - 1, hOf - (PadOf * 2) - 1, RecordOf(10))
                g.DrawPath(ShapePen, PathOf)
            Case Else
                ' The lines and arrows (1100 to 1183) are drawn by DrawObject, outlined in the
                ' catalogue's colour and shown whatever the template's visibility.
                Dim CellOf() As String = Split(CStr(LayoutLocationChange(TextOf, xOf + PadOf, yOf + PadOf, wOf - (PadOf * 2) - 1, hOf - (PadOf * 2) - 1)), "|")
                CellOf(1) = "0"
                CellOf(39) = "True"
                CellOf(45) = "1,255,81,82,80"
                CellOf(46) = "1,255,81,82,80"
                CellOf(47) = "1,255,81,82,80"
                DrawObject(g, Join(CellOf, "|"), False, False)
        End Select
        ' A shape whose geometry frmModify edits (ModifyOf, the third part of the entry) gets a
        ' small corner mark.
        Select Case Split(CStr(ComposingBase(IndexOf + 1)), "<Value>")(2)
            Case "True"
                Dim MarkPath As New GraphicsPath(FillMode.Alternate)
                MarkPath.AddPolygon(New Point() {New Point(xOf + wOf - 9, yOf + 2), New Point(xOf + wOf - 3, yOf + 2), New Point(xOf + wOf - 3, yOf + 8)})
                g.FillPath(New SolidBrush(Color.FromArgb(126, 131, 182)), MarkPath)
        End Select
    End Sub

    ''' <summary>
    ''' Makes the catalogue entry of RecordOf's shape (field 2 and the first item of field 10) the
    ''' selected one: ComposingKey, which drives the PIMG preview, and ComposingIndex, which is -1
    ''' when the current category does not hold that shape.
    ''' </summary>
    Public Sub ComposingSet(ByVal RecordOf As String)
        On Error Resume Next
        Dim RecordSplit() As String = Split(RecordOf, "|")
        ComposingKey = RecordSplit(2) & "." & Split(RecordSplit(10), ",")(0)
        ComposingIndex = ComposingFind(ComposingKey)
        PTEM.Invalidate()
    End Sub

    ''' <summary>
    ''' True when RecordOf's shape ("type.figure") is one whose geometry frmModify edits.
    ''' </summary>
    Public Function ComposingCheck(ByVal RecordOf As String) As Boolean
        On Error Resume Next
        Dim RecordSplit() As String = Split(RecordOf, "|")
        Dim KeyOf As String = RecordSplit(2) & "." & Split(RecordSplit(10), ",")(0)
        Return ModifyBase.Contains(KeyOf)
    End Function

    ''' <summary>
    ''' An object record of type CodeOf in the current settings, from frmMain.SetSettings, which
    ''' builds it without adding it ("Error" when it is busy). SetSettings uses up the one-shot
    ''' SquareShape; the flag is kept here for the shape it was set for.
    ''' </summary>
    Private Function ComposingRecord(ByVal CodeOf As Integer, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer) As String
        On Error Resume Next
        Dim RecordOf As String = ""
        Dim SquareOf As Boolean = frmMain.SquareShape
        RecordOf = CStr(frmMain.SetSettings(False, "0", CodeOf, xOf, yOf, wOf, hOf))
        frmMain.SquareShape = SquareOf
        Return RecordOf
    End Function

    ''' <summary>
    ''' The 1-based position of the entry with key "Code.Figure" in ComposingBase, or -1.
    ''' </summary>
    Private Function ComposingFind(ByVal KeyOf As String) As Integer
        On Error Resume Next
        Dim IndexOf As Integer = 0
        For Each CollectionOf As String In ComposingBase
            IndexOf += 1
            Dim EntryKey As String = ""
            Dim RecordOf() As String = Split(Split(CollectionOf, "<Value>")(1), "|")
            EntryKey = RecordOf(2) & "." & Split(RecordOf(10), ",")(0)
            Select Case EntryKey
                Case KeyOf : Return IndexOf
            End Select
        Next
        Return -1
    End Function

#End Region

#Region "Thumbnail"

    ''' <summary>
    ''' The record PIMG previews for the catalogue shape CodeOf / FigureOf, in the current style.
    ''' Mode 1 (the only one PIMG asks for) centres it on wMax, hMax and gives it wOf and hOf on
    ''' each side; PIMG passes a quarter and a half of its size, so the shape fills its middle half.
    ''' Returns "" when SetSettings gives no record.
    ''' </summary>
    Public Function ThumbnailShapeStructure(ByVal ModeOf As Integer, ByVal CodeOf As Integer, ByVal FigureOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal wMax As Integer, ByVal hMax As Integer) As String
        On Error Resume Next
        Dim StructureOf As String = ""
        Select Case ModeOf
            Case 1
                Dim RecordOf As String = ComposingRecord(CodeOf, wMax - wOf, hMax - hOf, wOf * 2, hOf * 2)
                Select Case RecordOf
                    Case "", "Error" : Return ""
                End Select
                Dim RecordSplit() As String = Split(RecordOf, "|")
                RecordSplit(10) = frmMain.RoutineCommand(FigureOf)
                RecordSplit(12) = "0"
                RecordSplit(13) = "0"
                StructureOf = CStr(LayoutLocationChange(Join(RecordSplit, "|"), wMax - wOf, hMax - hOf, wOf * 2, hOf * 2))
        End Select
        Return StructureOf
    End Function

    ''' <summary>
    ''' Draws a ThumbnailShapeStructure record on PIMG.
    ''' </summary>
    Public Sub ThumbnailDraw(ByVal Obj As Object, ByVal g As Graphics, ByVal DataOf As String)
        On Error Resume Next
        Select Case DataOf
            Case "" : Exit Sub
        End Select
        DrawObject(g, DataOf, False, False)
    End Sub

    ''' <summary>
    ''' Draws the selected object's record on PIMG in its own colours and style, scaled with its
    ''' proportions into the middle half of the box, where ThumbnailShapeStructure puts a
    ''' catalogue shape.
    ''' </summary>
    Public Sub ThumbnailDrawShape(ByVal Obj As Object, ByVal g As Graphics, ByVal RecordOf As String)
        On Error Resume Next
        Dim RecordSplit() As String = Split(RecordOf, "|")
        Dim wOf As Double = Val(RecordSplit(6))
        Dim hOf As Double = Val(RecordSplit(7))
        ' For example, a 200 x 100 shape on an 80 x 80 PIMG becomes 40 x 20 at 20, 30.
        Dim ScaleOf As Double = Math.Min((Obj.Width / 2) / wOf, (Obj.Height / 2) / hOf)
        Dim wNew As Integer = CInt(wOf * ScaleOf)
        Dim hNew As Integer = CInt(hOf * ScaleOf)
        DrawObject(g, CStr(LayoutLocationChange(RecordOf, CInt((Obj.Width - wNew) / 2), CInt((Obj.Height - hNew) / 2), wNew, hNew)), False, False)
    End Sub

#End Region

#Region "Freehand"

    ''' <summary>
    ''' Copies the freehand point under the last press of the point editor into
    ''' frmMain.DrawingCopyString (DrawingFreehand's copy step, code 7). With Ctrl held the points
    ''' gather.
    ''' </summary>
    Public Sub PointCopy()
        On Error Resume Next
        frmMain.DrawingFreehand(7, frmMain.DrawingMouseX, frmMain.DrawingMouseY)
    End Sub

    Public Sub PointPaste()
        On Error Resume Next
        frmMain.DrawingPointPaste()
    End Sub

    ''' <summary>
    ''' Reads field 14 of a freehand record ("code,close,0,0,0,0,0,0,0,0", as
    ''' frmMain.DrawingDrawSettings writes it) into DrawingDrawCode (0 line, 1 curve, 2
    ''' rectangles, 3 ellipses) and DrawingDrawClose (1 closes the figure), and ticks the matching
    ''' Draw As item and Close Figure. With SaveOf True the settings are also written back to the
    ''' selected freehand object.
    ''' </summary>
    Public Sub FreehandArchitecture(ByVal SettingsOf As String, ByVal SaveOf As Boolean)
        On Error Resume Next
        Dim ArchitectureOf() As String = Split(SettingsOf, ",")
        Dim CodeOf As Integer = 0
        Dim CloseOf As Integer = 0
        CodeOf = CInt(ArchitectureOf(0))
        CloseOf = CInt(ArchitectureOf(1))
        frmMain.DrawingDrawCode = CodeOf
        frmMain.DrawingDrawClose = CloseOf
        FreehandDrawAsLineToolStripMenuItem.Checked = (CodeOf = 0)
        FreehandDrawAsCurveToolStripMenuItem.Checked = (CodeOf = 1)
        FreehandDrawAsRectangleToolStripMenuItem.Checked = (CodeOf = 2)
        FreehandDrawAsEllipseToolStripMenuItem.Checked = (CodeOf = 3)
        FreehandConnectToolStripMenuItem.Checked = (CloseOf = 1)
        Select Case SaveOf
            Case False : Exit Sub
        End Select
        Select Case FreehandSelected()
            Case False : Exit Sub
        End Select
        UndoPoint()
        ObjectChange(SelectedOf, 14, CStr(frmMain.DrawingDrawSettings()), True)
    End Sub

    ''' <summary>
    ''' True when the selected object is a freehand drawing (type 700).
    ''' </summary>
    Private Function FreehandSelected() As Boolean
        On Error Resume Next
        Dim CodeOf As String = ""
        Select Case SelectedOf
            Case -1 : Return False
        End Select
        CodeOf = Split(CStr(ObjectBase(SelectedOf)), "|")(2)
        Return (CodeOf = "700")
    End Function

    ''' <summary>
    ''' Clears the lock of the selected freehand drawing (field 13), so the next press on the
    ''' canvas draws it again. ResumeOf keeps its stroke, so the drawing goes on from it.
    ''' </summary>
    Private Sub FreehandUnlockOf(ByVal ResumeOf As Boolean)
        On Error Resume Next
        Select Case FreehandSelected()
            Case False : Exit Sub
        End Select
        UndoPoint()
        frmMain.DrawingMouseString = Split(CStr(ObjectBase(SelectedOf)), "|")(12)
        frmMain.DrawingLockCode = 0
        frmMain.DrawingResume = ResumeOf
        ObjectChange(SelectedOf, 13, "0", True)
    End Sub

    Private Sub FreehandAddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandAddToolStripMenuItem.Click
        On Error Resume Next
        ' The live freehand tool (700.1000) is in the first category, so the catalogue turns to it
        ' when the current one does not hold the tool.
        Select Case ComposingFind("700.1000")
            Case -1 : ComposingSetup(1)
        End Select
        AddItem(ComposingFind("700.1000"), mLang.I10240A)
    End Sub

    Private Sub FreehandLockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandLockToolStripMenuItem.Click
        On Error Resume Next
        frmMain.DrawingFreehand(3, 0, 0)
    End Sub

    Private Sub FreehandUnlockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandUnlockToolStripMenuItem.Click
        On Error Resume Next
        FreehandUnlockOf(False)
    End Sub

    Private Sub FreehandResumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandResumeToolStripMenuItem.Click
        On Error Resume Next
        FreehandUnlockOf(True)
    End Sub

    Private Sub CopyPointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPointToolStripMenuItem.Click
        On Error Resume Next
        PointCopy()
    End Sub

    Private Sub PastePointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastePointToolStripMenuItem.Click
        On Error Resume Next
        PointPaste()
    End Sub

    ''' <summary>
    ''' Point editing is StateOf 8: a press grabs a point of the selected drawing and a drag moves
    ''' it, until the drawing is locked again.
    ''' </summary>
    Private Sub FreehandEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandEditingToolStripMenuItem.Click
        On Error Resume Next
        Select Case FreehandSelected()
            Case False : Exit Sub
        End Select
        frmMain.StateOf = 8
        frmMain.DrawingEditIndex = -1
        frmMain.DrawingEditCode = 0
        frmMain.pDRAW.Invalidate()
    End Sub

    ''' <summary>
    ''' The point steps of DrawingFreehand (6 add, 5 remove) act on the point under the last press
    ''' of the point editor.
    ''' </summary>
    Private Sub FreehandAddPointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandAddPointToolStripMenuItem.Click
        On Error Resume Next
        frmMain.DrawingFreehand(6, frmMain.DrawingMouseX, frmMain.DrawingMouseY)
    End Sub

    Private Sub FreehandRemovePointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandRemovePointToolStripMenuItem.Click
        On Error Resume Next
        frmMain.DrawingFreehand(5, frmMain.DrawingMouseX, frmMain.DrawingMouseY)
    End Sub

    Private Sub FreehandOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandOpenToolStripMenuItem.Click
        On Error Resume Next
        frmMain.OpenOfDraw(frmMain.GeometryFileName)
    End Sub

    Private Sub FreehandSaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandSaveAsToolStripMenuItem.Click
        On Error Resume Next
        frmMain.SaveOfDraw(frmMain.GeometryFileName)
    End Sub

    ''' <summary>
    ''' The tick is the setting itself: DrawingFreehand snaps points to the grid while it is on, and
    ''' the settings file keeps it.
    ''' </summary>
    Private Sub FreehandGridfitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandGridfitToolStripMenuItem.Click
        On Error Resume Next
        FreehandGridfitToolStripMenuItem.Checked = Not FreehandGridfitToolStripMenuItem.Checked
    End Sub

    Private Sub FreehandShowDistanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandShowDistanceToolStripMenuItem.Click
        On Error Resume Next
        FreehandShowDistanceToolStripMenuItem.Checked = Not FreehandShowDistanceToolStripMenuItem.Checked
        frmMain.pDRAW.Invalidate()
    End Sub

    Private Sub FreehandConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandConnectToolStripMenuItem.Click
        On Error Resume Next
        Select Case FreehandConnectToolStripMenuItem.Checked
            Case True : FreehandArchitecture(frmMain.DrawingDrawCode & ",0", True)
            Case Else : FreehandArchitecture(frmMain.DrawingDrawCode & ",1", True)
        End Select
    End Sub

    Private Sub FreehandDrawAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreehandDrawAsLineToolStripMenuItem.Click, FreehandDrawAsCurveToolStripMenuItem.Click, FreehandDrawAsRectangleToolStripMenuItem.Click, FreehandDrawAsEllipseToolStripMenuItem.Click
        On Error Resume Next
        Dim CodeOf As Integer = 0
        Select Case True
            Case sender Is FreehandDrawAsCurveToolStripMenuItem : CodeOf = 1
            Case sender Is FreehandDrawAsRectangleToolStripMenuItem : CodeOf = 2
            Case sender Is FreehandDrawAsEllipseToolStripMenuItem : CodeOf = 3
        End Select
        FreehandArchitecture(CodeOf & "," & frmMain.DrawingDrawClose, True)
    End Sub

    ''' <summary>
    ''' Sets the point distance of live freehand drawing (PointStitchSize, 2 to 20) from the item's
    ''' name, "StitchSize12ToolStripMenuItem" giving 12, and ticks that item alone.
    ''' </summary>
    Private Sub StitchSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StitchSize2ToolStripMenuItem.Click, StitchSize4ToolStripMenuItem.Click, StitchSize6ToolStripMenuItem.Click, StitchSize8ToolStripMenuItem.Click, StitchSize10ToolStripMenuItem.Click, StitchSize12ToolStripMenuItem.Click, StitchSize14ToolStripMenuItem.Click, StitchSize16ToolStripMenuItem.Click, StitchSize18ToolStripMenuItem.Click, StitchSize20ToolStripMenuItem.Click
        On Error Resume Next
        PointStitchSize = CInt(Val(Mid(sender.Name, Len("StitchSize") + 1)))
        StitchSize2ToolStripMenuItem.Checked = (PointStitchSize = 2)
        StitchSize4ToolStripMenuItem.Checked = (PointStitchSize = 4)
        StitchSize6ToolStripMenuItem.Checked = (PointStitchSize = 6)
        StitchSize8ToolStripMenuItem.Checked = (PointStitchSize = 8)
        StitchSize10ToolStripMenuItem.Checked = (PointStitchSize = 10)
        StitchSize12ToolStripMenuItem.Checked = (PointStitchSize = 12)
        StitchSize14ToolStripMenuItem.Checked = (PointStitchSize = 14)
        StitchSize16ToolStripMenuItem.Checked = (PointStitchSize = 16)
        StitchSize18ToolStripMenuItem.Checked = (PointStitchSize = 18)
        StitchSize20ToolStripMenuItem.Checked = (PointStitchSize = 20)
    End Sub

#End Region

#Region "Calendar"

    Private Sub AddAprilToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAprilToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 4
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddMayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMayToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 5
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddJuneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddJuneToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 6
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddJulyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddJulyToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 7
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddAugustToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAugustToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 8
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddSeptemberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSeptemberToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 9
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddOctoberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddOctoberToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 10
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddNovemberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNovemberToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 11
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddDecemberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDecemberToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 12
        CalendarAdd(True, SelectedOf)
    End Sub

#End Region

    ''' <summary>
    ''' A press on the control outside the catalogue brings the shape panel forward, as a click on
    ''' the catalogue does.
    ''' </summary>
    Private Sub uShape_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        frmMain.PNSD.BringToFront()
    End Sub

End Class
