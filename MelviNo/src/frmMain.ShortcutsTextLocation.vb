' Handles the AD menu commands, builds a clipboard list of menu shortcuts, bulk-corrects the
' geometry or text of kind "1700" objects, and routes zoom-box mouse and drag events into drawing
' coordinates. Most commands act on Guardian's shared state: the ObjectBase records, the
' SelectedOf index and the ChangesOf flag. After Guardian changes, several handlers follow the
' same order: raise ChangesOf, then start TmTech at 50 ms. FixedTextLocation also saves the
' library itself once it has applied its edits.
Imports System.Drawing.Imaging
Imports System.IO
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Works in two passes: first it gathers "caption(Split)keys" records from CMPD and one level
    ''' of its submenus, then it formats each record as one text line and puts the whole list on the
    ''' clipboard.
    ''' </summary>
    Public Sub GetShortcutKeys()
        On Error Resume Next
        Dim ASplit() As String
        Dim ThisKeys As String
        Dim MsgText As String = ""
        Dim mColl As New Collection
        Dim BSplit() As String
        mColl.Clear()
        For Each item In CMPD.Items
            Select Case item.Name
                ' Listed top-level menus add a header record whose key part is empty, which the
                ' second pass prints as a section caption. Background gets no header, but its own
                ' shortcut and its children's shortcuts are still listed below.
                Case FileToolStripMenuItem.Name, StyleToolStripMenuItem.Name, ColorsToolStripMenuItem.Name, TextToolStripMenuItem.Name
                    mColl.Add(item.Text & "(Split)" & "")
                Case BackgroundToolStripMenuItem.Name
                Case ImageToolStripMenuItem.Name, ZorderToolStripMenuItem.Name, LinksToolStripMenuItem.Name, GridToolStripMenuItem.Name, ShowToolStripMenuItem.Name
                    mColl.Add(item.Text & "(Split)" & "")
            End Select
            ThisKeys = item.ShortcutKeys.ToString
            If ThisKeys <> "None" Then
                ThisKeys = item.Text & "(Split)" & item.ShortcutKeys.ToString
                ' The record is also its own key, so a second item with the same caption and keys
                ' raises a duplicate-key error, and On Error Resume Next skips that Add. Header
                ' records carry no key and may repeat.
                mColl.Add(ThisKeys, ThisKeys)
            End If
            ' Only direct DropDownItems are read, so shortcuts in deeper submenus are not listed.
            For Each subitem In item.DropDownItems
                ThisKeys = subitem.ShortcutKeys.ToString
                If ThisKeys = "None" Then Continue For
                ThisKeys = subitem.Text & "(Split)" & subitem.ShortcutKeys.ToString
                mColl.Add(ThisKeys, ThisKeys)
            Next
        Next
        ' With no records, the clipboard is left as it was.
        If mColl.Count = 0 Then Exit Sub
        For Each Arecords As String In mColl
            ASplit = Split(Arecords, "(Split)")
            Dim ItemText As String = ""
            Dim KeyText = ASplit(1)
            ' Keys.ToString writes a combined shortcut as the key followed by its modifiers. So
            ' "S, Shift, Control" becomes "Shift+Ctrl+S", and "S, Control" becomes "Ctrl+S".
            Select Case KeyText.Contains(", ")
                Case True
                    KeyText = Replace(KeyText, "Control", "Ctrl")
                    BSplit = Split(KeyText, ", ")
                    Dim alen = Len(BSplit(0))
                    Dim blen = Len(BSplit(1))
                    ' With only two parts, BSplit(2) is out of range. On Error Resume Next skips
                    ' this line, so clen keeps its default 0 and the two-part text from the line
                    ' above stands.
                    Dim clen = Len(BSplit(2))
                    ItemText = BSplit(1) + "+" + BSplit(0)
                    If clen = 0 Then
                        If blen = 0 Then
                            GoTo Deb
                        Else
                            ItemText = BSplit(1) + "+" + BSplit(0)
                        End If
                    Else
                        ItemText = BSplit(1) + "+" + BSplit(2) + "+" + BSplit(0)
                    End If
                Case Else
                    ItemText = KeyText
            End Select
Deb:
            Dim txPut As String
            txPut = ""
            ' An empty key text marks a header, printed as the caption and a colon between line
            ' breaks. Other captions are padded with dots to 30 columns, so "Save" gets 26 dots
            ' before its keys. Math.Max keeps captions longer than 30 from giving a negative
            ' count.
            If ItemText = "" Then
                txPut = vbNewLine + ASplit(0) + ":" + vbNewLine
            Else
                txPut = ASplit(0) + StrDup(Math.Max(0, 30 - Len(ASplit(0))), ".") + ItemText
            End If
            MsgText = MsgText + txPut + vbNewLine
        Next
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(MsgText)
    End Sub
    Private Sub AD01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD01ToolStripMenuItem.Click
        On Error Resume Next
        Select Case AD01ToolStripMenuItem.Checked
            Case True
                AD01ToolStripMenuItem.Checked = False
            Case False
                AD01ToolStripMenuItem.Checked = True
        End Select
        ' Asks pDRAW to repaint after the check mark flips.
        pDRAW.Invalidate()
    End Sub
    Private Sub AD02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD02ToolStripMenuItem.Click
        On Error Resume Next
        ' Does nothing when no object is selected (-1) or TmVariant is already running, so a
        ' repeated click does not restart a run in progress. Otherwise it resets VariantStudy to 0
        ' and starts the timer at 500 ms.
        Select Case Guardian.SelectedOf
            Case -1
            Case Else
                If TmVariant.Enabled = True Then Exit Sub
                VariantStudy = 0
                TmVariant.Interval = 500
                TmVariant.Enabled = True
        End Select
    End Sub
    Private Sub AD03ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD03ToolStripMenuItem.Click
        On Error Resume Next
        Dim ASkip As Integer
        ASkip = MsgBox("Do you want to Set Default Settings?", vbYesNo Or vbQuestion, Guardian.ApplicationTitle)
        ' Defaults are applied only after a Yes answer, and CommandOf(3, "None") runs only after
        ' DefaultSettings.
        If ASkip = vbNo Then Exit Sub
        DefaultSettings()
        CommandOf(3, "None")
    End Sub
    Private Sub AD04ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD04ToolStripMenuItem.Click
        On Error Resume Next
        GetShortcutKeys()
    End Sub
    Private Sub AD05ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD05ToolStripMenuItem.Click
        On Error Resume Next
        ' Copies the selected object's stored record from ObjectBase to the clipboard. It exits
        ' when ObjectBase is empty or nothing is selected.
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        Dim CountOf As String
        Dim Acount As Integer = Guardian.SelectedOf
        If Acount = -1 Then Exit Sub
        CountOf = Guardian.ObjectBase.Item(Guardian.SelectedOf)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(CountOf)
    End Sub
    Private Sub AD06ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD06ToolStripMenuItem.Click
        On Error Resume Next
        Guardian.ResizeStart()
    End Sub
    Private Sub AD07ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD07ToolStripMenuItem.Click
        On Error Resume Next
        ' Converts each .wmf file under the subfolders of the Clipart folder beside the executable
        ' into a .png with the same name and pixel size.
        Dim WMF_IMGOf As String = Path.Combine(Application.StartupPath, "Clipart")
        Dim DirCount As String
        ' GetDirectories yields only subfolders, so .wmf files lying directly in Clipart are not
        ' visited. A file in a nested folder is already reached through its first listed ancestor.
        For Each foundDir As String In Directory.GetDirectories(WMF_IMGOf, "*.*", SearchOption.AllDirectories)
            For Each foundFile As String In Directory.GetFiles(foundDir, "*.wmf", SearchOption.AllDirectories)
                Select Case Microsoft.VisualBasic.Right(UCase(foundFile), 4)
                    Case UCase(".wmf")
                        ' Clearing Err for each file stops an error from an earlier file from
                        ' blocking this file's deletion further down.
                        Err.Clear()
                        DirCount = Path.GetFileName(foundFile)
                        DirCount = Microsoft.VisualBasic.Left(DirCount, Len(DirCount) - 4)
                        ' This first load is kept only for its width and height. The image is then
                        ' re-rendered from a Metafile and scaled back to that size before saving.
                        Dim pProfile As Bitmap = New Bitmap(foundFile)
                        Dim pWidth As Integer = pProfile.Width
                        Dim pHeight As Integer = pProfile.Height
                        Dim fi As String = foundFile
                        fi = fi.Substring(fi.LastIndexOf(".") + 1).ToLower
                        Dim X As String
                        Dim pProfile2 As Bitmap, RESMg As Metafile
                        Select Case fi
                            Case "wmf"
                                RESMg = New Metafile(foundFile)
                                pProfile.Dispose()
                                pProfile = New Bitmap(RESMg)
                                RESMg.Dispose()
                        End Select
                        ' Dropping the last four characters strips ".wmf", so "a.wmf" is saved as
                        ' "a.png" in the same folder.
                        X = Microsoft.VisualBasic.Left(foundFile, Len(foundFile) - 4) + ".png"
                        pProfile2 = New Bitmap(pProfile, pWidth, pHeight)
                        pProfile2.Save(X, ImageFormat.Png)
                        pProfile2.Dispose()
                        pProfile.Dispose()
                        ' The .wmf is deleted only when no step of its conversion raised an error.
                        If Err.Number = 0 AndAlso File.Exists(foundFile) = True Then
                            File.Delete(foundFile)
                        End If
                End Select
            Next
        Next
        MsgBox("Done...")
    End Sub
    Private Sub AD08ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD08ToolStripMenuItem.Click
        On Error Resume Next
        Select Case AD08ToolStripMenuItem.Checked
            Case True
                AD08ToolStripMenuItem.Checked = False
            Case False
                AD08ToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub AD09ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD09ToolStripMenuItem.Click
        On Error Resume Next
        Guardian.MultiplyOpenAndSave()
    End Sub
    Private Sub AD10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD10ToolStripMenuItem.Click
        On Error Resume Next
        Select Case AD10ToolStripMenuItem.Checked
            Case True
                AD10ToolStripMenuItem.Checked = False
            Case False
                AD10ToolStripMenuItem.Checked = True
        End Select
        ' Copies the new check state into Guardian, so the setting always matches the menu.
        Guardian.TemplateForDanish = AD10ToolStripMenuItem.Checked
    End Sub
    Private Sub AD11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD11ToolStripMenuItem.Click
        On Error Resume Next
        Select Case AD11ToolStripMenuItem.Checked
            Case True
                AD11ToolStripMenuItem.Checked = False
            Case False
                AD11ToolStripMenuItem.Checked = True
        End Select
        Guardian.AsFreeTemplates = AD11ToolStripMenuItem.Checked
        Guardian.ChangesOf = True
    End Sub
    Private Sub AD12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD12ToolStripMenuItem.Click
        On Error Resume Next
        Guardian.DisarmingWhiteColors()
        Guardian.ChangesOf = True
        ' Follows the shared pattern: raise ChangesOf, then start TmTech at 50 ms.
        TmTech.Interval = 50 : TmTech.Enabled = True
    End Sub
    Private Sub AD13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD13ToolStripMenuItem.Click
        On Error Resume Next
        ' Runs the horizontal rule and then the vertical rule. Each call saves the library
        ' separately if it changed anything.
        FixedTextLocation(1)
        FixedTextLocation(2)
    End Sub
    Private Sub AD14ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ad14ToolStripMenuItem.Click
        On Error Resume Next
        Select Case Ad14ToolStripMenuItem.Checked
            Case True
                Ad14ToolStripMenuItem.Checked = False
            Case False
                Ad14ToolStripMenuItem.Checked = True
        End Select
        Guardian.StructureItemsMaxOverride = Ad14ToolStripMenuItem.Checked
    End Sub
    Private Sub AD15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ad15ToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CommunityGroup("-(None)-", True)
        MsgBox("Group are in Clipboard...")
    End Sub
    Private Sub AD16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD16ToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the default instance first makes VB's default-form accessor create a fresh
        ' frmTooltip for ShowDialog.
        frmTooltip.Dispose() : frmTooltip.ShowDialog()
    End Sub
    ''' <summary>
    ''' First collects replacement values for matching kind "1700" records, then writes them back
    ''' through Guardian.ObjectChange and saves. CodeOf picks the rule: 1 adjusts left and width, 2
    ''' snaps top, 3 keeps the current values, and 4 collects texts.
    ''' </summary>
    Public Sub FixedTextLocation(ByVal CodeOf As Integer)
        On Error Resume Next
        Dim mCollecting As New Collection
        Dim ASplit() As String
        Dim mCount As Integer = 0
        For Each Arecords As String In Guardian.ObjectBase
            ASplit = Split(Arecords, "|")
            ' In each "|"-separated record, field 2 is the kind, 3 left, 4 top, 6 width, 7 height
            ' and 28 the text. Only kind "1700" is examined.
            Dim ObjectKind As String = ASplit(2), DataLeft As Integer, DataTop As Integer
            Dim DataWith As Integer, DataHeight As Integer
            Select Case ObjectKind
                Case "1700"
                    DataLeft = CInt(ASplit(3))
                    DataTop = CInt(ASplit(4))
                    DataWith = CInt(ASplit(6))
                    DataHeight = CInt(ASplit(7))
                    Select Case CodeOf
                        Case 1
                            Select Case DataLeft
                                ' For example, left 400 with top 100 becomes left 420 and width
                                ' 372, while top and height are kept. Left 490–510 with top 60–70
                                ' or 640–650 becomes left 525 and width 267.
                                Case 380 To 415
                                    mCollecting.Add(CStr(mCount) + "|" + CStr(420) + "|" + CStr(DataTop) + "|" + CStr(372) + "|" + CStr(DataHeight))
                            End Select
                            Select Case DataLeft
                                Case 490 To 510
                                    Select Case DataTop
                                        Case 60 To 70
                                            mCollecting.Add(CStr(mCount) + "|" + CStr(525) + "|" + CStr(DataTop) + "|" + CStr(267) + "|" + CStr(DataHeight))
                                        Case 640 To 650
                                            mCollecting.Add(CStr(mCount) + "|" + CStr(525) + "|" + CStr(DataTop) + "|" + CStr(267) + "|" + CStr(DataHeight))
                                    End Select
                            End Select
                        Case 2
                            Select Case DataLeft
                                ' When left is over 350, a top in 400–500 snaps to 477, and a top
                                ' in 1050–1065 snaps to 1062.
                                Case Is > 350
                                    Select Case DataTop
                                        Case 400 To 500
                                            mCollecting.Add(CStr(mCount) + "|" + CStr(DataLeft) + "|" + CStr(477) + "|" + CStr(DataWith) + "|" + CStr(DataHeight))
                                        Case 1050 To 1065
                                            mCollecting.Add(CStr(mCount) + "|" + CStr(DataLeft) + "|" + CStr(1062) + "|" + CStr(DataWith) + "|" + CStr(DataHeight))
                                    End Select
                            End Select
                        Case 3
                            mCollecting.Add(CStr(mCount) + "|" + CStr(DataLeft) + "|" + CStr(DataTop) + "|" + CStr(DataWith) + "|" + CStr(DataHeight))
                        Case 4
                            Dim GetText As String = ASplit(28)
                            If GetText.Contains("Copyright ©  ") = True Then
                                mCollecting.Add(CStr(mCount) + "|" + CStr(DataLeft) + "|" + CStr(DataTop) + "|" + CStr(DataWith) + "|" + CStr(DataHeight) + "|" + GetText)
                            End If
                    End Select
            End Select
            ' mCount counts every record, not just the matching ones, so it is the record's
            ' position in ObjectBase and serves as the index for ObjectChange.
            mCount += 1
        Next
        ' When nothing matched, ChangesOf is not raised and nothing is saved.
        If mCollecting.Count = 0 Then Exit Sub
        Select Case CodeOf
            Case 4
                For Each Arecords As String In mCollecting
                    ASplit = Split(Arecords, "|")
                    Dim mIndex As Integer, TagText As String
                    mIndex = CInt(ASplit(0))
                    TagText = ASplit(5)
                    TagText = Replace(TagText, "Copyright ©  ", "Copyright © ")
                    Guardian.ObjectChange(mIndex, 28, TagText, False)
                Next
            Case Else
                For Each Arecords As String In mCollecting
                    ASplit = Split(Arecords, "|")
                    Dim mIndex As Integer, DataLeft, DataTop, DataWith, DataHeight As Integer
                    mIndex = CInt(ASplit(0))
                    DataLeft = CInt(ASplit(1))
                    DataTop = CInt(ASplit(2))
                    DataWith = CInt(ASplit(3))
                    DataHeight = CInt(ASplit(4))
                    ' Writes all four geometry fields and sets field 9 to 0 for each collected
                    ' record. Under CodeOf 3 the values are unchanged, but field 9 is still reset
                    ' and the library is saved.
                    Guardian.ObjectChange(mIndex, 3, DataLeft, False)
                    Guardian.ObjectChange(mIndex, 4, DataTop, False)
                    Guardian.ObjectChange(mIndex, 6, DataWith, False)
                    Guardian.ObjectChange(mIndex, 7, DataHeight, False)
                    Guardian.ObjectChange(mIndex, 9, 0, False)
                Next
        End Select
        ' After the edits, raises ChangesOf, starts TmTech at 50 ms and saves the library to
        ' CommandFileName.
        Guardian.ChangesOf = True : TmTech.Interval = 50 : TmTech.Enabled = True
        Guardian.SaveLibrary(Guardian.CommandFileName, "None", True)
    End Sub
    Private Sub PZOOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PZOOM.Click
        On Error Resume Next
        sender.Focus()
    End Sub
    Private Sub PZOOM_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PZOOM.DragDrop
        On Error Resume Next
        Dim xZoomV, yZoomV As Integer
        ' Converts the drop point to drawing coordinates: with ZoomValue 2, xZoom 100, the drop at
        ' box x 40 and ZoomHorizontal 20, x is 50 + 20 + 10 = 80. e.X and e.Y are screen points.
        Dim DropAt As Point = PZOOM.PointToClient(New Point(e.X, e.Y))
        ' Each added term is a Double, and the sum is rounded back to Integer on assignment. With
        ' ZoomValue above 1, the result is rounded once here and again on each += below.
        xZoomV = CInt(xZoom / ZoomValue) : yZoomV = CInt(yZoom / ZoomValue)
        xZoomV += (DropAt.X / ZoomValue) + (ZoomHorizontal / ZoomValue)
        yZoomV += (DropAt.Y / ZoomValue) + (ZoomVertical / ZoomValue)
        Application.DoEvents()
        ' DoEvents before and after this call lets pending window messages be processed around the
        ' drop handling.
        DragDropObject(sender, e, xZoomV, yZoomV)
        Application.DoEvents()
    End Sub
    Private Sub PZOOM_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PZOOM.DragEnter
        On Error Resume Next
        Dim xZoomV, yZoomV As Integer
        ' Same conversion as DragDrop, from the point where the drag enters the box.
        Dim DropAt As Point = PZOOM.PointToClient(New Point(e.X, e.Y))
        xZoomV = CInt(xZoom / ZoomValue) : yZoomV = CInt(yZoom / ZoomValue)
        xZoomV += (DropAt.X / ZoomValue) + (ZoomHorizontal / ZoomValue)
        yZoomV += (DropAt.Y / ZoomValue) + (ZoomVertical / ZoomValue)
        Application.DoEvents()
        DragEnterObject(sender, e, xZoomV, yZoomV)
        Application.DoEvents()
    End Sub
    Private Sub PZOOM_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PZOOM.MouseDoubleClick
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Only a left double-click calls ObjectHandle. Other buttons do nothing.
                ObjectHandle()
        End Select
    End Sub
    Private Sub PZOOM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PZOOM.MouseDown
        On Error Resume Next
        Dim xZoomV, yZoomV As Integer
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' A left press with both e.X and e.Y in 5–20 calls ZoomStart and returns before
                ' the focus call. Any other left press is converted like a drop, from e.X and e.Y,
                ' which are already box coordinates, and passed to NavigateMouseDown with pDRAW.
                Select Case e.X
                    Case 5 To 20
                        Select Case e.Y
                            Case 5 To 20
                                Call ZoomStart() : Exit Sub
                        End Select
                End Select
                xZoomV = CInt(xZoom / ZoomValue) : yZoomV = CInt(yZoom / ZoomValue)
                xZoomV += (e.X / ZoomValue) + (ZoomHorizontal / ZoomValue)
                yZoomV += (e.Y / ZoomValue) + (ZoomVertical / ZoomValue)
                NavigateMouseDown(pDRAW, e, xZoomV, yZoomV, False)
        End Select
        ' Presses with buttons other than the left one only give the box focus.
        sender.Focus()
    End Sub
End Class
