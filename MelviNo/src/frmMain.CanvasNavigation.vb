' Routes mouse input on the drawing canvas according to the tool state in StateOf: freehand
' drawing, hit-testing and selecting objects for moving, and cropping in state 5.
' NavigateMouseDown records the grab point, picks the selected object and sets MoveObject.
' NavigateMouseMove then schedules TmRefresh redraws while a move or crop is active, and
' NavigateMouseUp clears MoveObject and finishes the move or crop. While TmPixel is enabled, the
' handlers only raise PreventMouse and restart TmRelease. ObjectHandle chooses which editor or
' action to open for the selected object.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Drives canvas redraws during drags; the mouse handlers start it at 30 ms only when it is not
    ''' already enabled, so an active cycle is not reset.
    ''' </summary>
    Public WithEvents TmRefresh As System.Windows.Forms.Timer

    Public Sub NavigateMouseMove(sender As Object,
                                 e As MouseEventArgs,
                                 xPosOf As Integer,
                                 yPosOf As Integer,
                                 CanMoveObject As Boolean)

        ' Any runtime error, such as a bad conversion, is skipped and execution continues at the
        ' next statement, so a failing helper does not stop the handler.
        On Error Resume Next

        CursorsHandle(sender, e)

        ' Status text is the pointer coordinates converted by CalculateSize with RulerIndex for
        ' both unit arguments, joined as "x, y" and followed by RulerText.
        InfoA_Block = CalculateSize(xPosOf, 1, RulerIndex, RulerIndex) _
                    & ", " _
                    & CalculateSize(yPosOf, 1, RulerIndex, RulerIndex) _
                    & RulerText

        xRuler = xPosOf
        yRuler = yPosOf

        ' Starts the 50 ms ruler timer only when it is idle; the empty branch leaves a running
        ' timer unchanged.
        If TmRuler.Enabled = True Then
        Else
            TmRuler.Interval = 50
            TmRuler.Enabled = True
        End If

        ' While TmPixel runs, move events do nothing beyond the cursor and ruler updates above.
        If Not TmPixel.Enabled = True Then

            Select Case e.Button

                Case Windows.Forms.MouseButtons.Left

                    Select Case StateOf

                        Case 0

                            ' In state 0 each left-drag move feeds a freehand step; its result is
                            ' ignored, so the move handling below still runs.
                            Select Case DrawingFreehand(1, xPosOf, yPosOf)

                                Case True

                            End Select

                        Case 8

                            ' In state 8 a True result ends the handler, skipping the move, crop
                            ' and refresh logic.
                            Select Case DrawingFreehand(4, xPosOf, yPosOf)

                                Case True : Exit Sub

                            End Select

                    End Select

                Case Windows.Forms.MouseButtons.Right, Windows.Forms.MouseButtons.Middle

                    ' A right or middle drag cancels any move and raises PreventMouse; disabling
                    ' before re-enabling restarts the 500 ms TmRelease countdown from this event.
                    MoveObject = False
                    PreventMouse = True
                    TmRelease.Enabled = False
                    TmRelease.Interval = 500
                    TmRelease.Enabled = True

            End Select

            ' Only a caller that allows moving keeps MoveObject; otherwise it is cleared so no
            ' drag refresh starts below.
            Select Case CanMoveObject

                Case True

                    Select Case e.Button

                        Case Windows.Forms.MouseButtons.Left

                            Select Case SelectedOf

                                Case Is <> -1 : Cursor = Cursors.Cross

                            End Select

                    End Select

                Case Else : MoveObject = False

            End Select

            ' States 0 and 1 start the 30 ms TmRefresh only while an object is being moved; state
            ' 3 starts it on any move.
            If PreventMouse = False Then

                Select Case StateOf

                    Case 0, 1

                        Select Case MoveObject

                            Case True

                                If TmRefresh.Enabled = True Then
                                Else

                                    TmRefresh.Interval = 30
                                    TmRefresh.Enabled = True

                                End If

                            Case Else

                        End Select

                    Case 3

                        If TmRefresh.Enabled = True Then
                        Else

                            TmRefresh.Interval = 30
                            TmRefresh.Enabled = True

                        End If

                End Select

                Select Case e.Button

                    Case Windows.Forms.MouseButtons.Left

                        Select Case StateOf

                            Case 5

                                ' Crop updates are skipped while TmRefresh is running, so
                                ' CropMouseMove runs only when no refresh is pending, and each run
                                ' schedules the next refresh.
                                If TmRefresh.Enabled = True Then Exit Sub

                                CropMouseMove(sender, e)

                                TmRefresh.Interval = 30
                                TmRefresh.Enabled = True

                        End Select

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Ends a drag: records the release point and clears MoveObject, then, unless TmPixel is
    ''' running, finishes freehand, move or crop work for the current state.
    ''' </summary>
    Public Sub NavigateMouseUp(sender As Object, e As MouseEventArgs, xPosOf As Integer, yPosOf As Integer, CanMoveObject As Boolean)

        On Error Resume Next

        MouseUpX = xPosOf
        MouseUpY = yPosOf
        MoveObject = False

        If TmPixel.Enabled = True Then

            PreventMouse = True
            TmRelease.Enabled = False
            TmRelease.Interval = 500
            TmRelease.Enabled = True

        Else

            ' Freehand finish in state 0; a True result means the stroke consumed the release, so
            ' no move, cursor or crop handling follows.
            If StateOf = 0 Then
                Select Case DrawingFreehand(2, xPosOf, yPosOf)
                    Case True : Exit Sub
                End Select
            End If

            Select Case StateOf

                Case 0, 1

                    ' RoutineMove runs only when mouse input is not suppressed and the caller
                    ' allows moving.
                    If PreventMouse = True Then Exit Select
                    If StateOf = 6 Then Exit Select
                    If CanMoveObject <> True Then Exit Select
                    RoutineMove()

            End Select

            ' State 3 keeps its current cursor; every other state goes back to the arrow.
            Select Case StateOf
                Case 3 ' Do nothing
                Case Else : CursorsSetup(System.Windows.Forms.Cursors.Arrow)
            End Select

            Select Case StateOf

                Case 5

                    ' CropMouseUp completes the crop before ObjectStateArray runs.
                    CropMouseUp(sender, e)
                    ObjectStateArray()

            End Select

        End If

    End Sub

    Public Sub NavigateMouseDown(sender As Object, e As MouseEventArgs, xPosOf As Integer, yPosOf As Integer, CanMoveObject As Boolean)

        On Error Resume Next

        If TmPixel.Enabled = True Then

            PreventMouse = True
            TmRelease.Enabled = False
            TmRelease.Interval = 500
            TmRelease.Enabled = True

        Else

            Select Case e.Button

                Case Windows.Forms.MouseButtons.Left

                    Select Case StateOf

                        Case 0, 1

                            Select Case DrawingFreehand(0, xPosOf, yPosOf)
                                Case True : Exit Sub
                            End Select

                            ' Without Ctrl the existing selection is reset before the hit test;
                            ' with Ctrl it is left as is.
                            Select Case My.Computer.Keyboard.CtrlKeyDown
                                Case True : Exit Select
                                Case Else : ResetSelected()
                            End Select

                        Case 8

                            ' In state 8 the handler ends here whatever the freehand result, so
                            ' nothing below runs for left clicks in that state.
                            Select Case DrawingFreehand(0, xPosOf, yPosOf)
                                Case True : Exit Sub
                                Case False : Exit Sub
                            End Select

                    End Select

            End Select

            Select Case e.Button

                Case Windows.Forms.MouseButtons.Left

                    xPoint = xPosOf
                    yPoint = yPosOf

                    SquareShape = False
                    MoveObject = False
                    ' Cleared before the hit test so a click that hits nothing leaves no object
                    ' selected. In the area state (5) the picture stays selected for the crop.
                    If StateOf <> 5 Then Guardian.SelectedOf = -1

                    Select Case StateOf

                        Case 0, 1

                            Dim IndexOf As Integer = 0
                            Dim PatternOf() As String = Nothing
                            Dim PointOf() As String = Nothing
                            Dim xOf As Integer = Nothing
                            Dim yOf As Integer = Nothing
                            Dim widthOf As Integer = Nothing
                            Dim heightOf As Integer = Nothing
                            Dim xResize As Integer = Nothing
                            Dim yResize As Integer = Nothing

                            ' IndexOf counts positions in ObjectBase and is incremented for
                            ' skipped records too, through the Continue label, so it stays aligned
                            ' with the record being tested.
                            For Each Index As String In Guardian.ObjectBase

                                PatternOf = Split(Index.ToString, "|")

                                ' Unless selection of locked objects is enabled, records whose
                                ' field 37 is True are skipped.
                                If SelectionOfLockedToolStripMenuItem.Checked = True Then
                                Else

                                    Select Case PatternOf(37)
                                        Case True
                                            GoTo [Continue]
                                    End Select

                                End If

                                ' Geometry comes from PointBase at IndexOf + 1, whose fields 0 to
                                ' 3 hold x, y, width and height.
                                PointOf = Split(Guardian.PointBase.Item(IndexOf + 1), "|")

                                xOf = PointOf(0)
                                yOf = PointOf(1)
                                widthOf = PointOf(2)
                                heightOf = PointOf(3)

                                ' A click inside the bounds grown by 5 px gives xResize 0, and a
                                ' click within about 3 px of the centre gives 1. For example,
                                ' x=100, y=50, w=40, h=20 gives bounds 95..145 by 45..75 and a
                                ' centre of 117..123 by 57..63. A click at (120,60) therefore
                                ' scores 1, and one at (96,46) scores 0.
                                xResize = -1
                                Select Case xPosOf : Case xOf - 5 To xOf + widthOf + 5
                                    Select Case yPosOf : Case yOf - 5 To yOf + heightOf + 5
                                            ' A body hit also forces the state back to 0.
                                            StateOf = 0 : xResize = 0
                                    End Select
                                End Select

                                Select Case xPosOf : Case CInt(Val(PointOf(0)) + widthOf / 2 - 3) To CInt(Val(PointOf(0)) + widthOf / 2 + 3)
                                    Select Case yPosOf : Case CInt(Val(PointOf(1)) + heightOf / 2 - 3) To CInt(Val(PointOf(1)) + heightOf / 2 + 3)
                                            xResize = 1
                                    End Select
                                End Select

                                ' A hit selects this record and stores the grab offset from the
                                ' record's fields 3 and 4 for the drag. A body hit keeps scanning,
                                ' so a later matching record replaces the selection; a centre hit
                                ' stops at once.
                                Select Case xResize
                                    Case 0, 1
                                        Guardian.SelectedOf = IndexOf
                                        ' Status shows the 1-based object number followed by "c".
                                        InfoE_Block = Guardian.SelectedOf + 1 & "c"
                                        xPoint = xPosOf - Val(PatternOf(3))
                                        yPoint = yPosOf - Val(PatternOf(4))
                                        xStart = xPosOf : yStart = yPosOf
                                        Select Case xResize : Case 1 : Exit For : End Select
                                End Select

[Continue]:

                                IndexOf += 1

                            Next

                            ' With Ctrl held, moving is enabled at once and the object check runs
                            ' with False; if CHLC is checked, the view and ruler info are
                            ' refreshed.
                            Select Case My.Computer.Keyboard.CtrlKeyDown
                                Case True
                                    MoveObject = True
                                    Guardian.CheckOfObject(False) : Select Case CHLC.Checked : Case True : UView1.UpdateView() : RulerInfo()
                                    End Select
                                Case Else
                            End Select

                            ' Otherwise a selected object is loaded for editing: its record goes
                            ' to UShape1.ComposingSet and CurrentGet, the graphics are updated,
                            ' and MoveObject is set so later moves drag it.
                            Select Case MoveObject
                                Case True
                                Case Else

                                    Select Case SelectedOf
                                        Case -1
                                        Case Else

                                            ThumbnailShow = True

                                            PIMG.Invalidate()
                                            Guardian.CheckOfObject(True)

                                            UShape1.ComposingSet(Guardian.ObjectBase.Item(Guardian.SelectedOf))
                                            CurrentGet(Guardian.SelectedOf)

                                            GraphicsUpdate()

                                            MoveObject = True

                                            PRUX.Invalidate()
                                            Select Case CHLC.Checked : Case True : RulerInfo()
                                            End Select

                                    End Select

                            End Select

                        ' Other states take no hit-test action on mouse down.
                        Case 2

                        Case 3

                        Case 4

                        Case 5

                        Case 6

                        Case 7

                        Case 8

                        Case 9

                    End Select

                    Select Case StateOf : Case 5 : CropMouseDown(sender, e)
                    End Select

                Case Windows.Forms.MouseButtons.Right, Windows.Forms.MouseButtons.Middle

                    MoveObject = False
                    PreventMouse = True
                    TmRelease.Enabled = False
                    TmRelease.Interval = 500
                    TmRelease.Enabled = True

            End Select

            ' A caller that disallows moving cancels whatever MoveObject the hit test set.
            Select Case CanMoveObject : Case True : Case Else : MoveObject = False
            End Select

            ' A refresh is scheduled on every accepted mouse down unless one is already running.
            Select Case TmRefresh.Enabled : Case True : Case Else : TmRefresh.Interval = 30 : TmRefresh.Enabled = True
            End Select

            ' When ApplicationProvide is 0, a click in a strip near the bottom right of pDRAW
            ' (Width−250 to Width−20 across, Height−22 to Height−5 down) opens frmRegistered.
            ' Disposing the default instance first makes ShowDialog show a new one.
            Select Case ApplicationProvide
                Case 0

                    Select Case e.X
                        Case pDRAW.Width - 250 To pDRAW.Width - 20

                            Select Case e.Y
                                Case pDRAW.Height - 22 To pDRAW.Height - 5

                                    frmRegistered.Dispose()
                                    frmRegistered.ShowDialog()


                            End Select

                    End Select

                Case Else ' Do nothing

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Picks an action for the current selection. With nothing selected it runs ColorSelection;
    ''' otherwise the record's fields are checked in a fixed order, the first match opens its editor
    ''' and returns, and ColorSelection is the fallback.
    ''' </summary>
    Public Sub ObjectHandle()

        On Error Resume Next

        Select Case Guardian.SelectedOf
            Case -1
                ColorSelection()
        End Select

        If Guardian.ObjectBase.Count <> 0 Then
            Select Case Guardian.SelectedOf

                Case Is <> -1

                    Dim PatternOf() As String = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")

                    ' Field 2 holds the object type. For type "700", field 13 "0" or state 8 sends
                    ' it to freehand handling with mode 3, and field 32 True opens the text
                    ' dialog. For type "8000", a field 70 other than "0" opens the image editor.
                    Select Case PatternOf(2)

                        Case "700"

                            Select Case PatternOf(13)

                                Case "0"

                                    DrawingFreehand(3, 0, 0) : Exit Sub

                                Case "1"

                            End Select

                            Select Case StateOf : Case 8
                                    DrawingFreehand(3, 0, 0) : Exit Sub
                            End Select

                            Select Case PatternOf(32)
                                Case True
                                    frmText.Dispose() : frmText.ShowDialog() : Exit Sub
                                Case Else
                            End Select

                        Case "8000"

                            Select Case PatternOf(70)

                                Case "0"
                                Case Else : ImageEdit() : Exit Sub

                            End Select

                        Case Else ' Do nothing

                    End Select

                    ' Types 1700, 9000 and 9001, or any object while CHIT is checked, open the
                    ' text dialog.
                    Select Case PatternOf(2)

                        Case "1700", "9000", "9001"

                            frmText.Dispose()
                            frmText.ShowDialog() : Exit Sub

                    End Select

                    Select Case CHIT.Checked
                        Case True

                            frmText.Dispose()
                            frmText.ShowDialog() : Exit Sub

                    End Select

                    ' A field 65 other than "0" opens the image editor for any type that reached
                    ' this point.
                    Select Case PatternOf(65)

                        Case "0"
                        Case Else : ImageEdit() : Exit Sub

                    End Select

                    ' ComposingCheck looks up the type and the first comma part of field 10 in
                    ' ModifyBase. For example, type "500" with "3,4" gives "500.3".
                    Select Case UShape1.ComposingCheck(Guardian.ObjectBase.Item(Guardian.SelectedOf))

                        Case True

                            frmModify.Dispose()
                            frmModify.ShowDialog() : Exit Sub

                        Case False ' Do nothing

                    End Select

                    ' Objects that match none of the checks fall through to ColorSelection.
                    ColorSelection()

            End Select
        End If

    End Sub


End Class
