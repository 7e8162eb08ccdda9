' Handles the main form's menu commands for the grid, alignment, stacking order, shape links,
' images and scanning. Each object is one pipe-delimited string in Guardian.ObjectBase, so
' handlers split the entry at Guardian.SelectedOf and read fields by position: field 0 is the
' object's id, field 2 is compared with type codes such as 700 and 8000, and field 38 is tested
' for a comma or searched for another object's id. Most handlers call CheckObjectSelected first,
' stop on False, and take Guardian.UndoPoint before any change. The current selection is shared
' through Guardian.CheckString, a comma-joined list of ids, and Guardian.CheckBase, which
' MarkAllLinks and SendToUpdate rebuild. Every routine runs under On Error Resume Next, so a
' failing statement, such as reading a missing field, is skipped and the next statement runs.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Security
Imports System.Resources
Imports System.ComponentModel
Imports System.Threading
Imports System.Linq
Imports MetroFramework
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing


Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Restores stored settings from field 44 of the selected object, which holds three
    ''' '#'-separated parts. The first two parts become the check states of the two UStyle1 menu
    ''' items, and the third is stored in CloneSettings. For example, "True#False#abc" checks
    ''' UseSheetsForText, clears KeepShapeStyle and sets CloneSettings to "abc". When the third part
    ''' is empty or "0", message I10480A is shown and nothing is changed.
    ''' </summary>
    Private Sub OpenCloneDataFromToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenCloneDataFromToolStripMenuItem.Click
        On Error Resume Next
        ' CheckObjectState has no type, so it is an Object that holds whatever CheckObjectSelected
        ' returns. Only the False case is acted on.
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        ' These three flags ask CheckObjectSelected about a plain object selection. Most handlers
        ' below start with the same pattern, and a False result ends the handler before anything
        ' is touched.
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Dim QuickSplit() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim QuickSplit0 As String = QuickSplit(44)
        Dim QuickSplit1() As String = Split(QuickSplit0, "#")
        Dim QuickSplit2 As String = QuickSplit1(2)
        ' If field 44 is missing or has fewer than three '#' parts, the failed read is skipped and
        ' QuickSplit2 stays Nothing. VB string comparison treats Nothing as equal to "", so the
        ' message branch is taken.
        Select Case QuickSplit2
            Case Is = ""
                MsgBox(mLang.I10480A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
                Exit Sub
            Case Is = "0"
                MsgBox(mLang.I10480A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
                Exit Sub
        End Select
        ' The undo point is taken only after the stored value passes the check, so a rejected
        ' click adds no undo step.
        Guardian.UndoPoint()
        Dim X00 As String
        Dim X01 As String
        X00 = QuickSplit1(0)
        X01 = QuickSplit1(1)
        ' The string parts are converted implicitly to Boolean. A part that is not "True" or
        ' "False" raises a conversion error, which is skipped, so that check mark keeps its old
        ' state.
        UStyle1.UseSheetsForTextToolStripMenuItem.Checked = X00
        UStyle1.KeepShapeStyleToolStripMenuItem.Checked = X01
        CloneSettings = QuickSplit2
        MsgBox(mLang.I10490A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ColorSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSelectionToolStripMenuItem.Click
        On Error Resume Next
        ColorSelection()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ColorFromPointToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorFromPointToolStripMenuItem1.Click
        On Error Resume Next
        ' Returns while TmPixel is already running, so a second click neither restarts the timer
        ' nor changes ScreenCode during a run. ScreenCode and the 20 ms interval are set before
        ' Enabled, so both are in place when the timer starts.
        If Me.TmPixel.Enabled = True Then Exit Sub
        ScreenCode = 1
        Me.TmPixel.Interval = 20
        Me.TmPixel.Enabled = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PNGD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNGD.Click
        On Error Resume Next
        ' CMGD is shown only when it is not already open, so repeated clicks do not reopen it.
        If Me.CMGD.Visible = True Then Exit Sub
        CMGD.Show()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub CMGD_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMGD.Opening
        On Error Resume Next
        ' Opening and VisibleChanged both move the menu to the cursor position in screen
        ' coordinates. sender is typed Object, so Left and Top are resolved by late binding at run
        ' time.
        sender.Left = System.Windows.Forms.Cursor.Position.X
        sender.Top = System.Windows.Forms.Cursor.Position.Y
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub CMGD_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMGD.VisibleChanged
        On Error Resume Next
        sender.Left = System.Windows.Forms.Cursor.Position.X
        sender.Top = System.Windows.Forms.Cursor.Position.Y
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ShowGridToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGridToolStripMenuItem1.Click
        On Error Resume Next
        ' Ignored while frmLoad is visible. The clicked item flips its own check state, CHSG
        ' follows it, and the twin item ShowGridToolStripMenuItem copies it, so after either
        ' handler both menu entries and CHSG agree.
        If frmLoad.Visible = True Then Exit Sub
        Select Case ShowGridToolStripMenuItem1.Checked
            Case Is = True
                ShowGridToolStripMenuItem1.Checked = False
                Me.CHSG.Checked = False
            Case Is = False
                ShowGridToolStripMenuItem1.Checked = True
                CHSG.Checked = True
        End Select
        ShowGridToolStripMenuItem.Checked = ShowGridToolStripMenuItem1.Checked
        ' CreateWorld rebuilds pDRAW with the new grid setting, then TmTech is started at 50 ms.
        ' The twin handler below ends with the same two steps in the same order.
        Guardian.CreateWorld(pDRAW, True)
        Me.TmTech.Interval = 50
        Me.TmTech.Enabled = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ShowGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGridToolStripMenuItem.Click
        On Error Resume Next
        ' This handler mirrors the one above, with the roles of the two menu items swapped.
        If frmLoad.Visible = True Then Exit Sub
        Select Case ShowGridToolStripMenuItem.Checked
            Case Is = True
                ShowGridToolStripMenuItem.Checked = False
                CHSG.Checked = False
            Case Is = False
                ShowGridToolStripMenuItem.Checked = True
                CHSG.Checked = True
        End Select
        ShowGridToolStripMenuItem1.Checked = ShowGridToolStripMenuItem.Checked
        Guardian.CreateWorld(pDRAW, True)
        Me.TmTech.Interval = 50
        Me.TmTech.Enabled = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentToGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentToGridToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.UndoPoint()
        ' The two flags passed to ObjectGridFit follow the menu item: (True, True) here, (True,
        ' False) for the X-axis item and (False, True) for the Y-axis item.
        Guardian.ObjectGridFit(Guardian.SelectedOf, True, True)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentOnlyXaxisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentOnlyXaxisToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.UndoPoint()
        Guardian.ObjectGridFit(Guardian.SelectedOf, True, False)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentOnlyYaxisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentOnlyYaxisToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.UndoPoint()
        Guardian.ObjectGridFit(Guardian.SelectedOf, False, True)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentAllToGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentAllToGridToolStripMenuItem.Click
        On Error Resume Next
        ' The undo point is taken before the alignment in this handler.
        Guardian.UndoPoint()
        ' The undo point is recorded even when AlignmentAllToGrid returns early without moving
        ' anything, because no selection check comes first.
        AlignmentAllToGrid()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentSelectedToGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentSelectedToGridToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.UndoPoint()
        ' Unlike the handler for all objects, this one checks the selection before the undo point.
        ' A click with nothing selected therefore adds no undo step.
        AlignmentSelectedToGrid()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentAutoSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignmentAutoSelectedToolStripMenuItem.Click
        On Error Resume Next
        ' Only the check state is flipped here; the handler takes no other action.
        Select Case AlignmentAutoSelectedToolStripMenuItem.Checked
            Case Is = True
                AlignmentAutoSelectedToolStripMenuItem.Checked = False
            Case Is = False
                AlignmentAutoSelectedToolStripMenuItem.Checked = True
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentSelectedToGrid()
        ' Snaps to the grid every object whose id appears in Guardian.CheckString. It does nothing
        ' when ObjectBase is empty, nothing is selected, StateOf is 8, the selected object is type
        ' 700 with field 13 equal to "0", or the selected object's field 38 contains a comma.
        On Error Resume Next
        Dim QuickSplit() As String
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        Select Case Guardian.SelectedOf
            Case Is = -1
                Exit Sub
        End Select
        If StateOf = 8 Then Exit Sub
        Select Case Guardian.SelectedOf
            Case Is = -1
            Case Else
                QuickSplit = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                Dim QuickSplit1 As String = QuickSplit(2)
                Select Case QuickSplit1
                    Case Is = "700"
                        ' For type 700, field 13 equal to "0" vetoes the alignment. Other values,
                        ' and every other type, fall through to the field 38 test.
                        Dim QuickSplitT As String = QuickSplit(13)
                        Select Case QuickSplitT
                            Case Is = "0"
                                Exit Sub
                        End Select
                End Select
                Dim QuickSplitX As String = QuickSplit(38)
                Dim QuickCheck2 As Boolean = QuickSplitX.Contains(",")
                Select Case QuickCheck2
                    Case Is = True
                        Exit Sub
                End Select
        End Select
        ' A CheckString without a comma holds at most one id, so it is replaced with the selected
        ' object's id. A CheckString with a comma is kept as a multi-object list, and the jump
        ' skips the reset.
        If Guardian.CheckString.Contains(",") = True Then GoTo Conti
        QuickSplit = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Guardian.CheckString = QuickSplit(0)
Conti:
        Dim Ia As Integer
        ' Each object's id is checked with Contains, a substring test on the whole list text
        ' rather than a comparison with each id. With CheckString "12,40", the objects with ids
        ' "12" and "40" are fitted on both axes, in ObjectBase order.
        For Ia = 0 To Guardian.ObjectBase.Count - 1
            Dim Qy As String
            QuickSplit = Split(Guardian.ObjectBase(Ia), "|")
            Qy = QuickSplit(0)
            Dim Quick0 As Boolean = Guardian.CheckString.Contains(Qy)
            Select Case Quick0
                Case Is = True
                    Guardian.ObjectGridFit(Ia, True, True)
            End Select
        Next
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub AlignmentAllToGrid()
        ' Uses the same guards as AlignmentSelectedToGrid, except that no selection (-1) is
        ' allowed. When an object is selected, it can still veto the whole run through its type
        ' 700 field 13 or a comma in its field 38. Otherwise every object in ObjectBase is fitted
        ' on both axes, in list order.
        On Error Resume Next
        Dim QuickSplit() As String
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        If StateOf = 8 Then Exit Sub
        Select Case Guardian.SelectedOf
            Case Is = -1
            Case Else
                QuickSplit = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                Dim QuickSplit1 As String = QuickSplit(2)
                Select Case QuickSplit1
                    Case Is = "700"
                        Dim QuickSplitX As String = QuickSplit(13)
                        Select Case QuickSplitX
                            Case Is = "0"
                                Exit Sub
                        End Select
                End Select
                Dim QuickSplitZ As String = QuickSplit(38)
                Dim QuickCheck2 As Boolean = QuickSplitZ.Contains(",")
                Select Case QuickCheck2
                    Case Is = True
                        Exit Sub
                End Select
        End Select
        Dim Ia As Integer
        For Ia = 0 To Guardian.ObjectBase.Count - 1
            Guardian.ObjectGridFit(Ia, True, True)
        Next
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SendToUpdate()
        ' Called after each stacking-order change to reset the selection to the single object now
        ' at SelectedOf. CheckBase is cleared and given that object's id mapped to its index,
        ' CheckString becomes that id, UView1 is pointed at the index and PTEM is repainted. The
        ' entry is read after the Guardian reorder call, so the id comes from whichever object
        ' sits at SelectedOf once the reorder is done.
        On Error Resume Next
        Dim QuickSplit() As String
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        QuickSplit = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Guardian.CheckBase.Clear()
        Guardian.CheckString = QuickSplit(0)
        Guardian.CheckBase.Add(QuickSplit(0), Guardian.SelectedOf)
        ' BodyIndex is set before Invalidate, so the repaint already uses the new index.
        Me.UView1.BodyIndex = Guardian.SelectedOf
        Me.UView1.PTEM.Invalidate()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SendBackwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBackwardToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' The reorder runs first and SendToUpdate second, so the selection and view are rebuilt
        ' from the new order. The other three stacking handlers follow the same sequence.
        Guardian.ObjectBackward(Guardian.SelectedOf)
        SendToUpdate()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub SendForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendForwardToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectForward(Guardian.SelectedOf)
        SendToUpdate()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub SendToBackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectToBack(Guardian.SelectedOf)
        SendToUpdate()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub BringToFrontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectToFront(Guardian.SelectedOf)
        SendToUpdate()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub CopyLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLinksToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' LinkObject must hold a comma-joined list, meaning at least two entries. An empty value
        ' or a single entry ends the handler without copying.
        Dim QuickCheck As Boolean = LinkObject.Contains(",")
        Select Case QuickCheck
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectCopy(LinkObject, True)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PasteLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteLinksToolStripMenuItem.Click
        On Error Resume Next
        ' With a comma list in LinkObject, the paste goes through Guardian.ExternalAdress, with an
        ' undo point before it and ChangesOf set to True after it. Otherwise the request is passed
        ' to CommandOf as command 31 with "None".
        Select Case LinkObject.Contains(",")
            Case Is = True
                Guardian.UndoPoint()
                Guardian.ExternalAdress(1, True, False)
                Guardian.ChangesOf = True
            Case Is = False
                CommandOf(31, "None")
        End Select
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub LinkShapesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkShapesToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' A comma in CheckString shows that at least two objects are selected. That list is stored
        ' in LinkObject, and InsertValues is called with 38, the field index that other routines
        ' in this file test for a comma.
        Dim QuickCheck As Boolean = Guardian.CheckString.Contains(",")
        Select Case QuickCheck
            Case Is = False
                Exit Sub
        End Select
        LinkObject = Guardian.CheckString
        InsertValues(38)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------
    Private Sub UnlinkShapesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlinkShapesToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' An empty LinkObject or the value "0" is treated as nothing to unlink, so RoutineUnlink
        ' is not called.
        Select Case LinkObject
            Case Is = "", "0"
                Exit Sub
        End Select
        Call RoutineUnlink()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub MarkLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkLinksToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        MarkAllLinks()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SendLinksToBackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendLinksToBackToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectLinksToBack(Guardian.SelectedOf)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------
    Private Sub BringLinksToFrontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringLinksToFrontToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        Guardian.ObjectLinksToFront(Guardian.SelectedOf)
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub DeleteAllLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllLinksToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' MarkAllLinks fills CheckString, CheckBase and SelectedOf before CommandOf runs as
        ' command 32 with "None". If the selected object's field 38 has no comma, MarkAllLinks
        ' leaves the earlier selection in place.
        MarkAllLinks()
        CommandOf(32, "None")
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
    Private Sub MarkAllLinks()
        ' Replaces the current selection with every object whose field 38 contains the selected
        ' object's id. It returns without changing anything unless the selected object's own field
        ' 38 contains a comma.
        On Error Resume Next
        Dim QuickSplit() As String
        Dim LinksA As String = ""
        Dim IA As Integer = 0
        Dim IOf As Integer = 0
        QuickSplit = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' SelectedKey holds field 0, the selected object's id. Field 38 is
        ' tested on the next line.
        Dim SelectedKey As String = QuickSplit(0)
        Dim Check As Boolean = QuickSplit(38).Contains(",")
        Select Case Check
            Case Is = False
                Exit Sub
        End Select
        Dim Quick1 As Boolean
        Dim Quick2 As String
        ' The old selection is cleared before the scan. IA counts positions in ObjectBase in step
        ' with the For Each, so each match is stored in CheckBase under its id, with its index as
        ' a string.
        Guardian.CheckString = ""
        Guardian.CheckBase.Clear()
        For Each QuickSplit0 As String In Guardian.ObjectBase
            QuickSplit = Split(QuickSplit0, "|")
            ' Contains is a substring test, so the id only has to appear somewhere in the other
            ' object's field 38 text.
            Quick1 = QuickSplit(38).Contains(SelectedKey)
            Select Case Quick1
                Case Is = False
                    GoTo Skip
            End Select
            Dim Quick01 As String = CStr(IA)
            ' If the id is already in CheckBase, Add fails; the error is skipped and the id is
            ' still appended to LinksA.
            Guardian.CheckBase.Add(QuickSplit(0), Quick01)
            LinksA = LinksA & QuickSplit(0) & ","
            IOf = IA
Skip:
            IA = IA + 1
        Next
        ' Worked example: matches at indices 2 and 5 with ids "A" and "B" build "A,B,". The
        ' trailing comma is cut to give "A,B", and SelectedOf becomes 5, the last match. With no
        ' match, LinksA stays empty, CheckString becomes "" and SelectedOf is set to 0, the
        ' starting value of IOf.
        Quick2 = Microsoft.VisualBasic.Right(LinksA, 1)
        Select Case Quick2
            Case Is = ","
                LinksA = Microsoft.VisualBasic.Left(LinksA, Len(LinksA) - 1)
        End Select
        Guardian.CheckString = LinksA
        Guardian.SelectedOf = IOf
        ' TmTech is started at 50 ms only after CheckString and SelectedOf are set, the same
        ' interval the grid handlers use.
        Me.TmTech.Interval = 50
        Me.TmTech.Enabled = True
        Exit Sub
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------
    Private Sub SelectLinksAreaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectLinksAreaToolStripMenuItem1.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' The link search runs only when the selected object's field 38 contains a comma;
        ' otherwise the handler does nothing.
        Dim QuickSplit() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim QuickSplit0 As String = QuickSplit(38)
        Dim Quick0 As Boolean = QuickSplit0.Contains(",")
        Select Case Quick0
            Case Is = True
                FindShapesLinks()
            Case Is = False
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub OpenImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenImageToolStripMenuItem.Click
        On Error Resume Next
        ' The first argument to OpenOfImage, 0 here and 1 for the background handler, is the only
        ' difference between the two open commands. Both pass ImageFileName.
        OpenOfImage(0, ImageFileName)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub InsertBackgroundImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertBackgroundImageToolStripMenuItem.Click
        On Error Resume Next
        OpenOfImage(1, ImageFileName)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SaveImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageToolStripMenuItem.Click
        On Error Resume Next
        ' The image commands from here through CropSelectedArea only delegate to routines of this
        ' form, passing ImageFileName where a file name is taken.
        SaveOfImage(ImageFileName)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub CopyImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyImageToolStripMenuItem.Click
        On Error Resume Next
        CopyOfImage()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PasteImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteImageToolStripMenuItem.Click
        On Error Resume Next
        PasteOfImage()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ClearImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearImageToolStripMenuItem.Click
        On Error Resume Next
        ClearOfImage()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub EditImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditImageToolStripMenuItem.Click
        On Error Resume Next
        ImageEdit()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub RemoveSelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedArea.Click
        On Error Resume Next
        RemoveImageArea()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub CropSelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropSelectedArea.Click
        On Error Resume Next
        CropImageArea()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub UsingTransparentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingTransparentToolStripMenuItem.Click
        On Error Resume Next
        ' The check mark and the PTI08 icon are switched together: checked shows XA001F and
        ' unchecked shows XA002F.
        Select Case UsingTransparentToolStripMenuItem.Checked
            Case Is = True
                PTI08.Image = My.Resources.XA002F.ToBitmap
                UsingTransparentToolStripMenuItem.Checked = False
            Case Is = False
                PTI08.Image = My.Resources.XA001F.ToBitmap
                UsingTransparentToolStripMenuItem.Checked = True
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub MakeImageTransparentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeImageTransparentToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' Only objects whose field 2 is "8000" are handled, and only when field 70, the id passed
        ' to ImageSetStream, is not "0". Any other type falls through the Select with no change
        ' and no undo point.
        Dim QuickSplit() As String = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")
        Dim QuickSplit0 As String = QuickSplit(2)
        Select Case QuickSplit0
            Case Is = "8000"
                Dim QuickSplit70 As String = QuickSplit(70)
                Select Case QuickSplit70
                    Case Is = "0"
                        Exit Sub
                End Select
                Guardian.UndoPoint()
                Dim SourceImageID As String
                Dim ImageRelsID As String
                SourceImageID = QuickSplit(70)
                Dim X As Integer
                Dim Y As Integer
                ' The stored image is decoded into B1 and copied to B2 at the same size. The
                ' colour of pixel (1,1) is taken as the key colour and made transparent on the
                ' copy, so every pixel of exactly that colour becomes clear. An image narrower or
                ' shorter than 2 pixels makes GetPixel fail, and that error is skipped.
                Dim B1 As Bitmap = New Bitmap(Guardian.ImageSetStream(SourceImageID, 0, 0, False))
                X = B1.Width
                Y = B1.Height
                Dim B2 As New Bitmap(B1, X, Y)
                Dim C As Color
                C = B2.GetPixel(1, 1)
                B2.MakeTransparent(C)
                '-----------------------------------------------
                Dim IX As New Bitmap(X, Y, Imaging.PixelFormat.Format32bppArgb)
                Dim GR As Graphics = Graphics.FromImage(IX)
                GR.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                GR.DrawImage(B2, 0, 0)
                ImageRelsID = Guardian.ImageGetString(IX, Imaging.ImageFormat.Png)
                ' The Graphics object and the bitmaps are disposed only after the encoded string
                ' exists, because IX must still be valid while ImageGetString reads it.
                GR.Dispose()
                IX.Dispose()
                B2.Dispose()
                B1.Dispose()
                ImageObject = ImageRelsID
                ' The entry is split again, and its id is used to replace the ImageBase record:
                ' the old record is removed and the new PNG string added under the same id. Fields
                ' 0 and 70 are then rewritten with the id and the new string, and field 32 is set
                ' to "False". Only the last of the three ObjectChange calls passes True as its
                ' final argument.
                QuickSplit = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")
                Dim ObjectFileName As String
                ObjectFileName = QuickSplit(0)
                Guardian.ImageBase.Remove(ObjectFileName)
                Guardian.ImageAdd(ObjectFileName, ImageRelsID)
                Guardian.ObjectChange(Guardian.SelectedOf, 0, ObjectFileName, False)
                Guardian.ObjectChange(Guardian.SelectedOf, 70, ImageRelsID, False)
                Guardian.ObjectChange(Guardian.SelectedOf, 32, "False", True)
                Guardian.ChangesOf = True
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub InsertClipartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertClipartToolStripMenuItem.Click
        On Error Resume Next
        OpenOfClipart(ImageFileName)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ImportFromScannerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromScannerToolStripMenuItem.Click
        On Error Resume Next
        ' The scanner gets the current ScanOutputCount, and the stored count is increased before
        ' Scann is called. The next scan therefore gets the next number even if this one fails.
        Dim Scann As New cScanner
        Select Case Scann.ScanDeviceFound
            Case Is = True
                Scann.ScanDirectory = Guardian.ScanOutputDirectory
                Scann.ScanCount = Guardian.ScanOutputCount
                Guardian.ScanOutputCount = Guardian.ScanOutputCount + 1
                ' The document option is copied from the menu check state that the handler below
                ' toggles.
                Scann.ScanAsDocument = ScanAsDocumentToolStripMenuItem.Checked
                Scann.Scann()
                Exit Sub
            Case Else
                MsgBox(mLang.I10670A, MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ScanAsDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanAsDocumentToolStripMenuItem.Click
        On Error Resume Next
        Select Case ScanAsDocumentToolStripMenuItem.Checked
            Case Is = True
                ScanAsDocumentToolStripMenuItem.Checked = False
            Case Is = False
                ScanAsDocumentToolStripMenuItem.Checked = True
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub ScanOutputDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanOutputDirectoryToolStripMenuItem.Click
        On Error Resume Next
        ' PreventMouse is set before the folder dialog opens. After the dialog, TmRelease is
        ' started at 500 ms unless it is already running.
        PreventMouse = True
        Dim fb As New FolderBrowserDialog
        With fb
            .RootFolder = Environment.SpecialFolder.Desktop
            ' "None" is the stored value when no directory has been chosen. In that case the
            ' dialog starts at the user's Pictures folder; otherwise it starts at the stored
            ' directory.
            Select Case Guardian.ScanOutputDirectory
                Case Is = "None"
                    .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                Case Else
                    .SelectedPath = Guardian.ScanOutputDirectory
            End Select
            .Description = "Select Destination Directory"
            If .ShowDialog() = DialogResult.OK Then
                ' A backslash is always appended. When the chosen path already ends in one, as a
                ' drive root such as "C:\" does, the doubled "\\" is cut back to one, giving
                ' "C:\".
                Guardian.ScanOutputDirectory = .SelectedPath & "\"
                If Guardian.ScanOutputDirectory.EndsWith("\\") Then Guardian.ScanOutputDirectory = Microsoft.VisualBasic.Left(Guardian.ScanOutputDirectory, Len(Guardian.ScanOutputDirectory) - 1)
            End If
        End With
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub FullImageMarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullImageMarkToolStripMenuItem.Click
        On Error Resume Next
        FullImageMark()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub FindShapesArrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindShapesArrayToolStripMenuItem.Click
        On Error Resume Next
        FindShapesArray()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SaveFrameContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFrameContentToolStripMenuItem.Click
        On Error Resume Next
        SaveFrameContent()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SetAsDesktopWallpaperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAsDesktopWallpaperToolStripMenuItem.Click
        On Error Resume Next
        ImageAsWallpaper()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SelectSingleAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectSingleAreaToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        FindShapesSingle()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub SelectLinksAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectLinksAreaToolStripMenuItem.Click
        On Error Resume Next
        Dim CheckObjectState
        Dim CheckObject As Boolean = True
        Dim CheckObjectMacro As Boolean = False
        Dim CheckObjectLink As Boolean = False
        CheckObjectState = CheckObjectSelected(CheckObject, CheckObjectMacro, CheckObjectLink)
        Select Case CheckObjectState
            Case Is = False
                Exit Sub
        End Select
        ' Same check and action as SelectLinksAreaToolStripMenuItem1_Click, wired to the second
        ' menu entry.
        Dim QuickSplit() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim QuickSplit0 As String = QuickSplit(38)
        Dim Quick0 As Boolean = QuickSplit0.Contains(",")
        Select Case Quick0
            Case Is = True
                FindShapesLinks()
            Case Is = False
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PlaceImageToMiddleTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaceImageToMiddleTopToolStripMenuItem.Click
        On Error Resume Next
        ' AlignOfImage receives 1, 2 or 3 from the three placement items: middle top, middle and
        ' middle bottom.
        AlignOfImage(1)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PlaceImageToTheMiddleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaceImageToTheMiddleToolStripMenuItem.Click
        On Error Resume Next
        AlignOfImage(2)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub PlaceImageToMiddleBottomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaceImageToMiddleBottomToolStripMenuItem.Click
        On Error Resume Next
        AlignOfImage(3)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------

End Class
