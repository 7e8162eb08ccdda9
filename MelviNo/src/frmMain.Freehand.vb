' Keeps freehand strokes for the selected object as text and edits them in response to pointer,
' key and menu events. DrawingFreehand takes an event code. Mouse down picks a start point, moves
' either draw live segments or repaint, and mouse up writes DrawingMouseString into field 12 of
' the object record through Guardian.ObjectChange. Form-level state (DrawingMouseX/Y,
' DrawingMouseString, DrawingEditIndex, DrawingEditCode, DrawingCopyString, PreventMouse) carries
' a stroke across calls, so a down must come before the moves and the up that use it. Code 3 locks
' a stroke and copies its bounds from Guardian.PointBase, and DrawingPointPaste adds copied points
' to the current stroke text.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Xml.Serialization
Imports System.Windows.Forms
Imports Cratic
Imports GrafS
Imports CalvaVex
Imports WIA
Imports MetroFramework

Imports System.Drawing.Text
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Printing.PrintDocument


Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Ideal"

#End Region

#Region "Can"

#End Region

#Region "Line"

#End Region

#Region "Circle - Ellipse"

#End Region

#Region "Arc"

#End Region

#Region "Star"

#End Region

#Region "Polygon"

#End Region

#Region "Text"

#End Region

#Region "Whirl"

#End Region

#Region "Freehand"

    ''' <summary>
    ''' Handles one input event for the selected object, and only when its field 2 is "700". CodeOf
    ''' 0 is mouse down, 1 move, 2 up, 3 Open File (locks the stroke), 4 drag a point, 5 delete, 6
    ''' add and 7 copy. The stroke is kept in field 12 as segments "x1,y1,x2,y2" joined by '#'.
    ''' Field 13 set to "1" marks it locked. The first item of field 10 picks the mode: "1000" is
    ''' live freehand and "1010" is click to click. Returns True only from an unlocked mouse down,
    ''' move or up; every other path returns False.
    ''' </summary>
    Public Function DrawingFreehand(ByVal CodeOf As Integer, ByVal xOf As Integer, ByVal yOf As Integer)
        ' Any runtime error moves on to the next statement instead of throwing, so a short record
        ' or a non-numeric coordinate gives partial processing rather than an exception.
        On Error Resume Next
        ' Holds the return value; it stays False unless an unlocked down, move or up sets it.
        Dim tmpBoolean As Boolean = False

        Dim tmpArr() As String
        Dim tmpPrev As String
        Dim tmpText As String
        Dim tmpDraw As String

        Dim MultiX As Integer
        Dim MultiY As Integer

        Dim tmpArray() As String
        Dim tmpX1, tmpY1, tmpX2, tmpY2 As Integer
        Dim StitchSize As Integer

        ' PreventMouse is raised only while code 3 rewrites the object's fields, so events
        ' arriving in that window are ignored.
        If PreventMouse = True Then
            Return tmpBoolean
        End If

        ' A SelectedOf of -1 skips everything and the method returns False.
        Select Case Guardian.SelectedOf
            Case -1 'return nothing selected

            Case Else
                ' The selected record is a '|'-separated list; item 2 is the type code, 10 the
                ' mode list, 12 the stroke text, 13 the lock flag and 45 the pen description.
                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                Select Case tmpArr(2)
                    Case Is = "700"
                        Select Case CodeOf
                            Case 0 '-- MouseDown
#Region "MouseDown"
                                ' The press point becomes the start of the next segment.
                                DrawingMouseX = xOf
                                DrawingMouseY = yOf

                                ' Grid fit snaps to the nearest multiple of GridWidth; with
                                ' GridWidth 10, x 37 gives 3.7, rounded to 4, so 40. Math.Round
                                ' rounds halves to even, so 35 snaps to 40 but 25 snaps to 20.
                                If UShape1.FreehandGridfitToolStripMenuItem.Checked = True Then
                                    MultiX = Math.Round(xOf / Guardian.GridWidth)
                                    MultiY = Math.Round(yOf / Guardian.GridWidth)
                                    Dim GridX, GridY As Integer
                                    GridX = Guardian.GridWidth * MultiX
                                    GridY = Guardian.GridWidth * MultiY
                                    DrawingMouseX = GridX
                                    DrawingMouseY = GridY
                                End If
                                ' The status text uses the raw, unsnapped press position converted
                                ' by CalculateSize.
                                InfoH_Block = CalculateSize(CStr(xOf), 1, RulerIndex, RulerIndex) & ", " & CalculateSize(CStr(yOf), 1, RulerIndex, RulerIndex) & RulerText

                                ' In StateOf 8 (point editing), a press on an existing point
                                ' returns True at once, before DrawingEditIndex and
                                ' DrawingEditCode are reset below, so the hit state is kept for a
                                ' following drag.
                                Select Case StateOf
                                    Case Is = 8 'free hand point
                                        Select Case DrawingGetIndex(xOf, yOf)
                                            Case Is = True 'exist
                                                tmpBoolean = True
                                                Return tmpBoolean
                                        End Select
                                    Case Else 'edit mode

                                End Select

                                ' Clearing the edit state makes later code 4 calls save nothing
                                ' until a point is hit again.
                                DrawingEditIndex = -1
                                DrawingEditCode = 0
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"
                                        ' tmpPrev holds the stored stroke text, which
                                        ' click-to-click mode resumes from.
                                        tmpPrev = tmpArr(12)

                                        ' Field 13 "0" means unlocked and "1" locked; any other
                                        ' value leaves tmpBoolean False without preparing
                                        ' anything.
                                        Select Case tmpArr(13) 'resume
                                            Case Is = "0"
                                                tmpArray = Split(tmpArr(10), ",")
                                                Select Case tmpArray(0)
                                                    ' Live mode draws straight onto a fresh Graphics
                                                    ' from pDRAW; the earlier one is disposed first so
                                                    ' each press holds only one.
                                                    Case Is = "1000"
                                                        If DrawingGraphics IsNot Nothing Then DrawingGraphics.Dispose()
                                                        DrawingGraphics = pDRAW.CreateGraphics
                                                        DrawingGraphics.SmoothingMode = SmoothingMode.AntiAlias
                                                        ' Without DrawingResume the stroke text is cleared
                                                        ' and a new stroke begins; with it, new segments are
                                                        ' appended to the existing text.
                                                        If DrawingResume = False Then
                                                            DrawingMouseString = ""
                                                        Else

                                                        End If

                                                    ' Click-to-click resumes from the end point of the
                                                    ' last stored segment: "0,0,10,5#10,5,20,8#" loses
                                                    ' its trailing '#', the text after the last '#' is
                                                    ' "10,5,20,8", and the start becomes (20,8).
                                                    Case Is = "1010"
                                                        ' The trailing '#' is removed first, or LastIndexOf
                                                        ' would find the terminator and leave an empty last
                                                        ' segment.
                                                        tmpText = Strings.Right(tmpPrev, 1)
                                                        Select Case tmpText
                                                            Case "#"
                                                                tmpPrev = Strings.Left(tmpPrev, Len(tmpPrev) - 1)
                                                        End Select
                                                        Select Case tmpPrev.Contains("#")
                                                            Case True
                                                                MultiY = tmpPrev.LastIndexOf("#") + 1
                                                                tmpPrev = Strings.Right(tmpPrev, Len(tmpPrev) - MultiY)
                                                                tmpArray = Split(tmpPrev, ",")
                                                                DrawingMouseX = CInt(tmpArray(2))
                                                                DrawingMouseY = CInt(tmpArray(3))

                                                                ' Only the multi-segment branch snaps the resumed
                                                                ' point to the grid; a single stored segment is used
                                                                ' as stored.
                                                                If UShape1.FreehandGridfitToolStripMenuItem.Checked = True Then
                                                                    MultiX = Math.Round(DrawingMouseX / Guardian.GridWidth)
                                                                    MultiY = Math.Round(DrawingMouseY / Guardian.GridWidth)
                                                                    Dim GridX, GridY As Integer
                                                                    GridX = Guardian.GridWidth * MultiX
                                                                    GridY = Guardian.GridWidth * MultiY
                                                                    DrawingMouseX = GridX
                                                                    DrawingMouseY = GridY
                                                                End If

                                                            ' With one segment and no separator, the whole text
                                                            ' is that segment and items 2 and 3 give its end
                                                            ' point.
                                                            Case False
                                                                tmpArray = Split(tmpPrev, ",")
                                                                DrawingMouseX = CInt(tmpArray(2))
                                                                DrawingMouseY = CInt(tmpArray(3))
                                                        End Select
                                                        ' Repaints pDRAW after the start point has moved.
                                                        pDRAW.Invalidate()

                                                End Select
                                                ' Both modes report True for an unlocked press.
                                                tmpBoolean = True
                                            Case Is = "1"
                                                tmpBoolean = False
                                        End Select
                                End Select

                                ' DrawingResume applies to one press only and is cleared here.
                                Select Case DrawingResume
                                    Case Is = True
                                        DrawingResume = False
                                End Select

                                pDRAW.Focus()
#End Region
                            Case 1 '-- MouseMove
#Region "MouseMove"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"
                                        ' The cross cursor is set for any freehand object, locked
                                        ' or not.
                                        Me.Cursor = Cursors.Cross
                                        Select Case tmpArr(13)
                                            Case Is <> "1"
                                                tmpBoolean = True

                                                ' Moves are snapped the same way as presses, so live
                                                ' segments join on grid points.
                                                If UShape1.FreehandGridfitToolStripMenuItem.Checked = True Then
                                                    MultiX = Math.Round(xOf / Guardian.GridWidth)
                                                    MultiY = Math.Round(yOf / Guardian.GridWidth)
                                                    Dim GridX, GridY As Integer
                                                    GridX = Guardian.GridWidth * MultiX
                                                    GridY = Guardian.GridWidth * MultiY
                                                    xOf = GridX
                                                    yOf = GridY
                                                End If

                                                ' Segments are handled only while TmTech.Enabled is
                                                ' False; otherwise the move only refocuses pDRAW.
                                                Select Case TmTech.Enabled
                                                    Case False

                                                        tmpArray = Split(tmpArr(10), ",")
                                                        Select Case tmpArray(0)
                                                            Case Is = "1000"

                                                                ' Moves within StitchSize of the last point on both
                                                                ' axes (inclusive) are ignored, which limits how
                                                                ' short a segment can be. With StitchSize 3 and last
                                                                ' point (100,100), a move to (102,97) is skipped,
                                                                ' while (104,100) adds "100,100,104,100#".
                                                                StitchSize = UShape1.PointStitchSize
                                                                Select Case xOf
                                                                    Case DrawingMouseX - StitchSize To DrawingMouseX + StitchSize
                                                                        Select Case yOf
                                                                            Case DrawingMouseY - StitchSize To DrawingMouseY + StitchSize
                                                                                Return tmpBoolean
                                                                        End Select
                                                                End Select

                                                                ' Each segment is stored as "x1,y1,x2,y2#" from the
                                                                ' previous point to the current one, so consecutive
                                                                ' segments share end and start points.
                                                                tmpText = CStr(DrawingMouseX) & "," & CStr(DrawingMouseY) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                                                DrawingMouseString += tmpText

                                                                ' The segment is drawn with field 45's color and
                                                                ' width directly on screen; it reaches the object
                                                                ' record only on mouse up.
                                                                Dim cPen As Pen = New Pen(Guardian.ToColor(tmpArr(45)).Color, Guardian.ToColor(tmpArr(45)).Width)
                                                                DrawingGraphics.DrawLine(cPen, DrawingMouseX, DrawingMouseY, xOf, yOf)

                                                                ' While PNZO is visible, the same line is mirrored
                                                                ' onto ZoomGraphics, and ZoomUpdate runs when
                                                                ' ZoomScrollCheck reports True.
                                                                Select Case PNZO.Visible
                                                                    Case Is = True
                                                                        ZoomGraphics.DrawLine(cPen, DrawingMouseX, DrawingMouseY, xOf, yOf)
                                                                        Select Case ZoomScrollCheck()
                                                                            Case Is = True
                                                                                ZoomUpdate()
                                                                        End Select
                                                                End Select
                                                                ' The pen is created per move and disposed right
                                                                ' after both draws.
                                                                cPen.Dispose()

                                                                ' Advancing the start point makes the next move's
                                                                ' segment continue from here.
                                                                DrawingMouseX = xOf
                                                                DrawingMouseY = yOf
                                                            ' In click-to-click mode a move stores nothing. It
                                                            ' only repaints pDRAW, and only when the candidate
                                                            ' segment is not already in the stroke text and
                                                            ' pDRAW has focus.
                                                            Case Is = "1010"
                                                                tmpText = CStr(DrawingMouseX) & "," & CStr(DrawingMouseY) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                                                Select Case DrawingMouseString.Contains(tmpText)
                                                                    Case True
                                                                        'deny
                                                                    Case False
                                                                        Select Case pDRAW.Focused
                                                                            Case Is = True
                                                                                pDRAW.Invalidate()
                                                                            Case Is = False
                                                                                'deny
                                                                        End Select
                                                                End Select
                                                        End Select

                                                    Case Else

                                                End Select

                                                ' Refocusing pDRAW keeps keyboard events, such as
                                                ' delete, going to the drawing surface.
                                                pDRAW.Focus()

                                            Case Is = "1"

                                        End Select
                                End Select
#End Region
                            Case 2 '-- MouseUp
#Region "MouseUp"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"
                                        Select Case tmpArr(13)
                                            Case "1"

                                            Case Else
                                                ' An unlocked release always returns True, whichever
                                                ' mode the first item of field 10 holds.
                                                tmpBoolean = True

                                                If UShape1.FreehandGridfitToolStripMenuItem.Checked = True Then
                                                    MultiX = Math.Round(xOf / Guardian.GridWidth)
                                                    MultiY = Math.Round(yOf / Guardian.GridWidth)
                                                    Dim GridX, GridY As Integer
                                                    GridX = Guardian.GridWidth * MultiX
                                                    GridY = Guardian.GridWidth * MultiY
                                                    xOf = GridX
                                                    yOf = GridY
                                                End If

                                                ' The undo point is taken before field 12 is
                                                ' rewritten, so undo restores the stroke as it was
                                                ' before this release.
                                                Guardian.UndoPoint()

                                                tmpArray = Split(tmpArr(10), ",")
                                                Select Case tmpArray(0)
                                                    ' Live mode ends the stroke with a zero-length
                                                    ' segment at the release point; a release at (50,60)
                                                    ' appends "50,60,50,60#".
                                                    Case Is = "1000"
                                                        DrawingMouseX = xOf
                                                        DrawingMouseY = yOf

                                                        tmpText = CStr(DrawingMouseX) & "," & CStr(DrawingMouseY) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                                        DrawingMouseString += tmpText

                                                        ' The whole accumulated text replaces field 12, and
                                                        ' then pDRAW's image is rebuilt by
                                                        ' Guardian.DynamicImage.
                                                        Guardian.ObjectChange(Guardian.SelectedOf, 12, DrawingMouseString, True)
                                                        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, True)

                                                        ' The recursive code 3 call locks the stroke at
                                                        ' once, so a live stroke is one press-drag-release.
                                                        DrawingFreehand(3, 0, 0)
                                                    ' Click-to-click adds one segment from the previous
                                                    ' point to the release point per click and leaves
                                                    ' the stroke unlocked, so it grows until code 3 is
                                                    ' sent.
                                                    Case Is = "1010"
                                                        tmpText = CStr(DrawingMouseX) & "," & CStr(DrawingMouseY) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                            ' An empty string and "0" both count as no stroke, so
                                            ' the first segment replaces them instead of being
                                            ' appended.
                                            Select Case DrawingMouseString
                                                Case Is = ""
                                                    DrawingMouseString = tmpText
                                                Case Is = "0"
                                                    DrawingMouseString = tmpText
                                                Case Else
                                                    DrawingMouseString += tmpText
                                            End Select
                                                        Guardian.ObjectChange(Guardian.SelectedOf, 12, DrawingMouseString, True)
                                                        ' The release point becomes the start of the next
                                                        ' click's segment.
                                                        DrawingMouseX = xOf
                                                        DrawingMouseY = yOf
                                                End Select

                                                pDRAW.Focus()
                                        End Select
                                End Select
#End Region
                            Case 3 '-- Open File
#Region "Open File"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"
                                        ' A stroke with no text, "0", or only one segment (no '#')
                                        ' is left unchanged by code 3.
                                        Select Case tmpArr(12)
                                            Case "", "0"

                                            Case Else
                                                Select Case tmpArr(12).Contains("#")
                                                    Case Is = True

                                                        ' Outside StateOf 8 an already locked stroke
                                                        ' returns; in StateOf 8 it is processed again even
                                                        ' if locked.
                                                        Select Case StateOf
                                                            Case Is = 8
                                                            Case Else
                                                                Select Case tmpArr(13)
                                                                    Case Is = "1"
                                                                        Return tmpBoolean
                                                                End Select
                                                        End Select

                                                        ' Editing state is reset, leaving no point selected
                                                        ' and no drag pending.
                                                        StateOf = 0
                                                        DrawingMouseX = -999
                                                        DrawingMouseY = -999
                                                        DrawingEditIndex = -1
                                                        DrawingEditCode = 0
                                                        ' PreventMouse stays True only until the bounds and
                                                        ' lock flag below are written.
                                                        PreventMouse = True

                                                        ' Bounds come from Guardian.PointBase at SelectedOf
                                                        ' + 1. Its first four '|' items become PositionX,
                                                        ' PositionY, WidthX and WidthY, and only the last
                                                        ' ObjectChange in the sequence passes True.
                                                        tmpArr = Split(Guardian.PointBase(Guardian.SelectedOf + 1), "|")
                                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, tmpArr(0), False)
                                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, tmpArr(1), False)
                                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, tmpArr(2), False)
                                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, tmpArr(3), False)
                                                        ' Setting field 13 to "1" locks the stroke, so later
                                                        ' downs, moves and ups for it return False.
                                                        Guardian.ObjectChange(Guardian.SelectedOf, 13, CStr(1), True)

                                                        ' CurrentGet is called for the selected object after
                                                        ' its fields change.
                                                        CurrentGet(Guardian.SelectedOf)

                                                        PreventMouse = False

                                                    Case Else

                                                End Select

                                        End Select

                                End Select
#End Region
                            Case 4 '-- drag mouse
#Region "Drag Mouse"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"

                                        ' Point dragging is skipped while TmTech.Enabled is True.
                                        Select Case TmTech.Enabled
                                            Case Is = True

                                            Case Else
                                                ' The stored stroke is rebuilt segment by segment
                                                ' into tmpDraw, changing only the segments next to
                                                ' the grabbed point.
                                                tmpPrev = tmpArr(12)
                                                Select Case tmpPrev.Contains("#")
                                                    Case Is = True

                                                        If UShape1.FreehandGridfitToolStripMenuItem.Checked = True Then
                                                            MultiX = Math.Round(xOf / Guardian.GridWidth)
                                                            MultiY = Math.Round(yOf / Guardian.GridWidth)
                                                            Dim GridX, GridY As Integer
                                                            GridX = Guardian.GridWidth * MultiX
                                                            GridY = Guardian.GridWidth * MultiY
                                                            xOf = GridX
                                                            yOf = GridY
                                                        End If

                                                        ' The trailing '#' is removed so Split does not
                                                        ' produce an empty last item.
                                                        Select Case Strings.Right(tmpPrev, 1)
                                                            Case "#"
                                                                tmpPrev = Strings.Left(tmpPrev, Len(tmpPrev) - 1)
                                                        End Select

                                                        tmpDraw = ""
                                                        tmpArr = Split(tmpPrev, "#")
                                                        ' Each segment's four coordinates are parsed, and
                                                        ' segments not touching DrawingEditIndex are copied
                                                        ' unchanged.
                                                        For I As Long = 0 To UBound(tmpArr)
                                                            tmpText = tmpArr(I)
                                                            tmpArray = Split(tmpText, ",")
                                                            tmpX1 = CInt(tmpArray(0))
                                                            tmpY1 = CInt(tmpArray(1))
                                                            tmpX2 = CInt(tmpArray(2))
                                                            tmpY2 = CInt(tmpArray(3))

                                                            ' With DrawingEditCode 1, only the start of the
                                                            ' segment at DrawingEditIndex moves to the cursor;
                                                            ' its end stays.
                                                            Select Case DrawingEditCode
                                                                Case Is = 1 'mouse move
                                                                    Select Case I
                                                                        Case Is = DrawingEditIndex
                                                                            tmpText = CStr(xOf) & "," & CStr(yOf) & "," & CStr(tmpX2) & "," & CStr(tmpY2)
                                                                            Select Case DrawingEditCode
                                                                                Case Is = 2
                                                                                    Select Case I
                                                                                        Case Is = DrawingEditIndex + 1
                                                                                            tmpText = CStr(tmpX1) & "," & CStr(tmpY1) & "," & CStr(xOf) & "," & CStr(yOf)
                                                                                    End Select
                                                                            End Select
                                                                    End Select
                                                                ' With DrawingEditCode 2, the end of segment
                                                                ' DrawingEditIndex and the start of the next segment
                                                                ' both move to the cursor, so the chain stays
                                                                ' joined. Dragging index 0 of "0,0,10,10#10,10,20,0"
                                                                ' to (12,14) gives "0,0,12,14#12,14,20,0".
                                                                Case Is = 2 'mouse up
                                                                    Select Case I
                                                                        Case Is = DrawingEditIndex
                                                                            tmpText = CStr(tmpX1) & "," & CStr(tmpY1) & "," & CStr(xOf) & "," & CStr(yOf)
                                                                        Case Is = DrawingEditIndex + 1
                                                                            tmpText = CStr(xOf) & "," & CStr(yOf) & "," & CStr(tmpX2) & "," & CStr(tmpY2)
                                                                    End Select
                                                            End Select

                                                            Select Case tmpDraw.Contains(tmpPrev)
                                                                Case True
                                                                Case False
                                                                    tmpDraw &= tmpText & "#"
                                                            End Select
                                                        Next

                                                        ' The rebuilt text is saved without a trailing '#',
                                                        ' unlike the text written on mouse up.
                                                        Select Case Strings.Right(tmpDraw, 1)
                                                            Case "#"
                                                                tmpDraw = Strings.Left(tmpDraw, Len(tmpDraw) - 1)
                                                        End Select

                                                        ' With DrawingEditCode 0 no point is grabbed, so
                                                        ' nothing is saved and no undo point is taken.
                                                        Select Case DrawingEditCode
                                                            Case 0

                                                            Case Else
                                                                ' Each saving drag step takes its own undo point
                                                                ' before rewriting field 12.
                                                                Guardian.UndoPoint()
                                                                DrawingMouseX = xOf
                                                                DrawingMouseY = yOf

                                                                InfoH_Block = _
                                                                CalculateSize(CStr(xOf), 1, RulerIndex, RulerIndex) & ", " & _
                                                                CalculateSize(CStr(yOf), 1, RulerIndex, RulerIndex) & _
                                                                RulerText

                                                                Guardian.ObjectChange(Guardian.SelectedOf, 12, tmpDraw, True)
                                                        End Select

                                                    Case Else
                                                End Select
                                        End Select
                                End Select
#End Region
                            Case 5 '-- press key delete

#Region "press delete"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"

                                        ' Delete acts only when DrawingGetIndex finds a point at
                                        ' the position, then removes the point at DrawingEditIndex
                                        ' after taking an undo point.
                                        Select Case DrawingGetIndex(xOf, yOf)
                                            Case Is = True
                                                Guardian.UndoPoint()
                                                DrawingPointRemove(DrawingEditIndex)
                                                pDRAW.Invalidate()

                                                pDRAW.Focus()

                                            Case Else

                                        End Select
                                End Select
#End Region
                            Case 6 '-- add mode

#Region "add mode"
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"

                                        ' Add mode likewise needs a hit, then inserts at
                                        ' DrawingEditIndex through DrawingPointAdd after taking an
                                        ' undo point.
                                        Select Case DrawingGetIndex(xOf, yOf)
                                            Case Is = True
                                                Guardian.UndoPoint()
                                                DrawingPointAdd(DrawingEditIndex)
                                                pDRAW.Invalidate()

                                                pDRAW.Focus()

                                            Case Else

                                        End Select
                                End Select
#End Region
                            Case 7 '-- copy point
                                tmpArr = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                Select Case tmpArr(2)
                                    Case Is = "700"

                                        Select Case DrawingGetIndex(xOf, yOf)
                                            Case Is = True
                                                ' Copying also needs a nonzero DrawingEditCode; a
                                                ' hit with code 0 copies nothing.
                                                Select Case DrawingEditCode
                                                    Case Is = 0
                                                    Case Else
                                                        ' With Ctrl held, the cursor position is added to
                                                        ' the copy list as a zero-length segment "x,y,x,y#",
                                                        ' so several points can be collected.
                                                        Select Case My.Computer.Keyboard.CtrlKeyDown
                                                            Case Is = True
                                                                ' "0" marks an empty copy list and is cleared before
                                                                ' the first point is appended.
                                                                Select Case DrawingCopyString
                                                                    Case Is = "0"
                                                                        DrawingCopyString = ""
                                                                End Select

                                                                tmpText = CStr(xOf) & "," & CStr(yOf) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                                                ' A point already in the list is removed and then
                                                                ' appended again, so it appears once and moves to
                                                                ' the end.
                                                                Select Case DrawingCopyString.Contains(tmpText)
                                                                    Case Is = True
                                                                        DrawingCopyString = Replace(DrawingCopyString, tmpText, "")
                                                                    Case Else
                                                                End Select
                                                                DrawingCopyString &= tmpText
                                                            Case Is = False
                                                                ' Without Ctrl, the list is replaced by the single
                                                                ' point at the cursor.
                                                                DrawingCopyString = CStr(xOf) & "," & CStr(yOf) & "," & CStr(xOf) & "," & CStr(yOf) & "#"
                                                        End Select

                                                End Select
                                        End Select
                                End Select

                        End Select
                End Select
        End Select
        Return tmpBoolean
    End Function
    ''' <summary>
    ''' Pastes the copied points into the current stroke text and writes the result to field 12 of
    ''' the selected object.
    ''' </summary>
    Public Sub DrawingPointPaste()
        On Error Resume Next
        ' "0" means nothing has been copied, so nothing is pasted and no undo point is taken.
        Select Case DrawingCopyString
            Case Is = "0"
                Exit Sub
        End Select
        ' Pasting is skipped while TmTech.Enabled is True; otherwise an undo point is taken before
        ' anything changes.
        Select Case TmTech.Enabled
            Case Is = True
                Exit Sub
            Case Else
                Guardian.UndoPoint()
        End Select

        ' The copy list's trailing '#' is removed before joining.
        Select Case Strings.Right(DrawingCopyString, 1)
            Case "#"
                DrawingCopyString = Strings.Left(DrawingCopyString, Len(DrawingCopyString) - 1)
        End Select

        ' A stroke of "0" is replaced by the copied points; otherwise they are appended between
        ' separators.
        Select Case DrawingMouseString
            Case Is = "0"
                DrawingMouseString = DrawingCopyString
            Case Else
                DrawingMouseString &= "#" & DrawingCopyString & "#"
        End Select
        ' Collapsing "##" and removing the trailing '#' gives one separator between segments:
        ' "1,1,4,4#" plus "9,9,9,9" becomes "1,1,4,4##9,9,9,9#", then "1,1,4,4#9,9,9,9".
        DrawingMouseString = Replace(DrawingMouseString, "##", "#")
        Select Case Strings.Right(DrawingMouseString, 1)
            Case "#"
                DrawingMouseString = Strings.Left(DrawingMouseString, Len(DrawingMouseString) - 1)
        End Select

        ' The merged text replaces field 12 and pDRAW is repainted and refocused.
        Guardian.ObjectChange(Guardian.SelectedOf, 12, DrawingMouseString, True)
        pDRAW.Invalidate()
        pDRAW.Focus()

    End Sub

#End Region

End Class
