' Menu and mouse handlers of the main form that add and edit text objects and resize the page.
' Objects live in ObjectBase as pipe-delimited strings whose field 0 is the object's name and
' field 2 its type code: 1700 for text made by InsertNewText, 9000 for text boxes and 9001 for
' checkboxes. The selection is held in SelectedOf (an index, -1 for none), CheckString (a
' comma-separated list of names) and CheckBase. Edits generally call UndoPoint first, change
' objects through SetSettings or ObjectChange, set ChangesOf and then invalidate the canvas. The
' pHOLD handlers work as a pair: MouseMove arms PaperResize from grip zones beside pDRAW and
' records the pointer in xRuler/yRuler, and MouseUp applies those values to the page size.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports MetroFramework
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm


    ''' <summary>
    ''' Toggles property 21 on every selected text box, passing 1 when the menu item becomes checked
    ''' and 0 when it becomes unchecked. The check mark flips before the type test, so it changes
    ''' even when the selected object is not a 9000 text box.
    ''' </summary>
    Private Sub TextFormStyleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextFormStyleToolStripMenuItem.Click
        On Error Resume Next
        Dim Index As Integer
        Dim c0 As Object = CheckObjectSelected(True, False, False) : If c0 = False Then Exit Sub

        Index = 0
        Select Case TextFormStyleToolStripMenuItem.Checked
            Case True
                TextFormStyleToolStripMenuItem.Checked = False
                Index = 0
            Case False
                TextFormStyleToolStripMenuItem.Checked = True
                Index = 1
        End Select

        ' Only a selected object of type 9000 triggers the change; any other type falls through to
        ' the redraw only.
        Dim y As String() = Split(ObjectBase(SelectedOf), "|")
        Select Case y(2)
            Case "9000"

                ' A CheckString without a comma holds no multi-selection list, so it is replaced
                ' by the selected object's name and the loop below then finds just that object.
                If CheckString.Contains(",") = False Then
                    Dim m As String() = Split(ObjectBase(SelectedOf), "|")
                    CheckString = m(0)
                End If

                Dim t4 As New ArrayList
                t4.Clear()
                For i As Integer = 0 To ObjectBase.Count - 1

                    Dim m As String() = Split(ObjectBase(i), "|")
                    ' Membership is a substring test of the object's name against CheckString, not
                    ' a split on commas.
                    Select Case CheckString.Contains(m(0))
                        Case True
                            t4.Add(i)
                    End Select
                Next


                ' With no matches the Select is left before UndoPoint runs, so no undo step is
                ' recorded.
                Dim Qty As Integer = t4.Count
                If Qty = 0 Then Exit Select

                UndoPoint()
                For Each i As Integer In t4
                    ObjectChange(i, 21, Index, False)
                Next

                ChangesOf = True
                ' After the False calls on each match, the selected object is changed once more
                ' with the last flag set to True.
                ObjectChange(SelectedOf, 21, Index, True)
        End Select
        pDRAW.Invalidate()

    End Sub

    ''' <summary>
    ''' Flips the menu check and copies the new state into the DontPrintZeroValues setting, marking
    ''' the document as changed.
    ''' </summary>
    Private Sub DontPrintZeroValuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DontPrintZeroValuesToolStripMenuItem.Click
        On Error Resume Next
        Select Case DontPrintZeroValuesToolStripMenuItem.Checked
            Case True
                DontPrintZeroValuesToolStripMenuItem.Checked = False
            Case False
                DontPrintZeroValuesToolStripMenuItem.Checked = True
        End Select

        ChangesOf = True
        DontPrintZeroValues = DontPrintZeroValuesToolStripMenuItem.Checked

    End Sub

    ''' <summary>
    ''' Empties the text of every selected text box, both on its control inside pDRAW and in its
    ''' stored property 28. The command is refused with a message unless the primary selected object
    ''' is a 9000 text box.
    ''' </summary>
    Private Sub ClearFormTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearFormTextToolStripMenuItem.Click
        On Error Resume Next
        Dim c0 As Object = CheckObjectSelected(True, False, False) : If c0 = False Then Exit Sub
        Dim y As String() = Split(ObjectBase(SelectedOf), "|")

        Select Case y(2)
            Case "9000"
            Case Else
                MsgBox(mLang.I10230A, MsgBoxStyle.Information, ApplicationTitle)
                Exit Sub
        End Select


        UndoPoint()
        If CheckString.Contains(",") = False Then
            Dim m As String() = Split(ObjectBase(SelectedOf), "|")
            CheckString = m(0)
        End If

        Dim t4 As New ArrayList
        t4.Clear()
        For i As Integer = 0 To ObjectBase.Count - 1
            Dim m As String() = Split(ObjectBase(i), "|")
            ' Selected objects of other types are skipped, so a mixed selection clears only its
            ' text boxes.
            Select Case CheckString.Contains(m(0))
                Case True
                    Select Case m(2)
                        Case "9000"
                            t4.Add(i)
                            ' The canvas control is looked up by the object's name, so the name in
                            ' field 0 must match the control's Name.
                            pDRAW.Controls(m(0)).Text = ""
                    End Select
            End Select
        Next

        For Each i As Integer In t4
            ObjectChange(i, 28, "", False)
        Next

        ChangesOf = True
    End Sub

    ''' <summary>
    ''' Selects every 1700 text object. It rebuilds CheckBase and CheckString from scratch and makes
    ''' the last such object the primary selection. Example: entries A (1700), B (9000), C (1700)
    ''' give CheckString "A,C", SelectedOf 2 and BodyIndex 3.
    ''' </summary>
    Private Sub SelectAllTextLabelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllTextLabelsToolStripMenuItem.Click
        On Error Resume Next
        If ObjectBase.Count = 0 Then Exit Sub

        SelectedOf = -1
        CheckString = ""
        CheckBase.Clear()
        pDRAW.Focus()

        Dim m As String()
        Dim ListOfObjects As String = ""
        Dim PreviousIndex As Integer = 0

        For Each i As String In ObjectBase
            m = Split(i, "|")

            Dim n As String = CStr(PreviousIndex)
            Select Case m(2)
                Case "1700"

                    ' Add takes the name as the item and its ObjectBase index as the key.
                    CheckBase.Add(m(0), n)
                    ListOfObjects = ListOfObjects + m(0) + ","

            End Select
            PreviousIndex = PreviousIndex + 1
        Next

        Dim xtype As String = Strings.Right(ListOfObjects, 1)
        ' Drops the trailing comma left by the loop, so "A,C," becomes "A,C".
        If xtype = "," Then ListOfObjects = Strings.Left(ListOfObjects, Len(ListOfObjects) - 1)

        Dim count As Integer = CheckBase.Count
        ' CheckBase(count) is the last entry added, so the primary selection becomes the last
        ' matching object in ObjectBase order.
        Dim [nameof] As String = CheckBase(count)

        PreviousIndex = 0
        SelectedOf = -1

        ' A second pass is needed to turn that name back into an ObjectBase index for SelectedOf.
        For Each i As String In ObjectBase
            m = Split(i, "|")
            Select Case m(0)
                Case [nameof]
                    SelectedOf = PreviousIndex
                    Exit For
            End Select
            PreviousIndex = PreviousIndex + 1
        Next


        ' BodyIndex here is SelectedOf plus one, while the insert routines below assign SelectedOf
        ' unchanged.
        UView1.BodyIndex = SelectedOf + 1
        CheckString = ListOfObjects
        PIMG.Invalidate()

        ' Starts TmTech after a short 50 ms interval once the selection is set up.
        TmTech.Interval = 50
        TmTech.Enabled = True

    End Sub

    ''' <summary>
    ''' Same procedure as the text-label version but for type 9000 text boxes: every text box is
    ''' collected into CheckBase and CheckString, and the last one becomes SelectedOf.
    ''' </summary>
    Private Sub SelectAllTextBoxesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllTextBoxesToolStripMenuItem.Click
        On Error Resume Next
        If ObjectBase.Count = 0 Then Exit Sub

        SelectedOf = -1
        CheckString = ""
        CheckBase.Clear()
        pDRAW.Focus()

        Dim m As String()
        Dim ListOfObjects As String = ""
        Dim PreviousIndex As Integer = 0

        For Each i As String In ObjectBase
            m = Split(i, "|")

            Dim n As String = CStr(PreviousIndex)
            Select Case m(2)
                Case "9000"

                    CheckBase.Add(m(0), n)
                    ListOfObjects = ListOfObjects + m(0) + ","

            End Select
            PreviousIndex = PreviousIndex + 1
        Next

        Dim xtype As String = Strings.Right(ListOfObjects, 1)
        If xtype = "," Then ListOfObjects = Strings.Left(ListOfObjects, Len(ListOfObjects) - 1)

        Dim count As Integer = CheckBase.Count
        Dim [nameof] As String = CheckBase(count)

        PreviousIndex = 0
        SelectedOf = -1

        For Each i As String In ObjectBase
            m = Split(i, "|")
            Select Case m(0)
                Case [nameof]
                    SelectedOf = PreviousIndex
                    Exit For
            End Select
            PreviousIndex = PreviousIndex + 1
        Next


        UView1.BodyIndex = SelectedOf + 1
        CheckString = ListOfObjects
        PIMG.Invalidate()

        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    Private Sub InsertNewTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertNewTextToolStripMenuItem.Click
        On Error Resume Next
        InsertNewText()
    End Sub

    Private Sub AddLabelColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddLabelColumnsToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the default form instance first makes the next reference create a fresh
        ' frmColumn, so each dialog opens with new state.
        frmColumn.Dispose()
        frmColumn.ShowDialog()
    End Sub

    Private Sub InsertCheckboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertCheckboxToolStripMenuItem.Click, InsertCheckboxToolStripMenuItem1.Click
        On Error Resume Next
        InsertCheckbox()
    End Sub

    ''' <summary>
    ''' Adds a 1700 text object at (10,10), sized 310 by 30, holding the localized default text.
    ''' StateOf carries the type code into SetSettings and is reset to 0 afterwards. Nothing is left
    ''' selected.
    ''' </summary>
    Sub InsertNewText()
        On Error Resume Next
        UndoPoint()
        Dim NewText As String = mLang.I10240A
        ResetAll()
        TextString = NewText

        StateOf = 1700
        Dim Identity As String = GenerateIdentity()
        SetSettings(True, Identity, StateOf, 10, 10, 310, 30)
        ChangesOf = True

        SelectedOf = -1
        StateOf = 0

        GraphicsUpdate()

    End Sub

    ''' <summary>
    ''' Adds an empty 9000 text box at (10,10), sized 310 by 21, and selects it. This relies on
    ''' SetSettings appending the new object as the last ObjectBase entry.
    ''' </summary>
    Sub InsertTextbox()
        On Error Resume Next
        UndoPoint()
        ResetAll()
        TextString = ""

        StateOf = 9000
        Dim Identity As String = GenerateIdentity()
        SetSettings(True, Identity, StateOf, 10, 10, 310, 21)
        ChangesOf = True

        SelectedOf = ObjectBase.Count - 1

        ' Sets the new box's text property 28 to empty with the True flag.
        ObjectChange(SelectedOf, 28, "", True)
        StateOf = 0
        GraphicsUpdate()

        UView1.BodyIndex = SelectedOf
    End Sub

    ''' <summary>
    ''' Adds a 9001 checkbox with the same position and size as a text box and selects it. Unlike
    ''' the text routines, it sets no text.
    ''' </summary>
    Sub InsertCheckbox()
        On Error Resume Next
        UndoPoint()
        ResetAll()


        StateOf = 9001
        Dim Identity As String = GenerateIdentity()
        SetSettings(True, Identity, StateOf, 10, 10, 310, 21)
        ChangesOf = True

        SelectedOf = ObjectBase.Count - 1

        StateOf = 0
        GraphicsUpdate()

        UView1.BodyIndex = SelectedOf

    End Sub

    ''' <summary>
    ''' Creates a 1700 object holding the clipboard text, sized 232 by 132 (32+200 by 32+100), with
    ''' TextAutoMeasure turned off before creation. It then selects the new object and refreshes the
    ''' selection state through CheckOfObject.
    ''' </summary>
    Sub TextAddFromClipboard()
        On Error Resume Next
        UndoPoint()
        Dim ThisText As String = My.Computer.Clipboard.GetText
        ResetAll()

        TextString = ThisText
        StateOf = 1700
        TextAutoMeasure = False
        Dim Identity As String = GenerateIdentity()

        Dim Chirs As Integer = 32
        SetSettings(True, Identity, StateOf, 10, 10, Chirs + 200, Chirs + 100)
        SelectedOf = ObjectBase.Count - 1

        ObjectChange(SelectedOf, 28, ThisText, True)
        UView1.BodyIndex = SelectedOf
        CheckBase.Clear()
        CheckOfObject(True)
        StateOf = 0
        GraphicsUpdate()
    End Sub

    ''' <summary>
    ''' Replaces the selected object's text property 28 with the clipboard text. It does nothing
    ''' when there are no objects, nothing is selected or the clipboard holds no text, and in those
    ''' cases no undo point is recorded.
    ''' </summary>
    Sub TextInsertFromClipboard()
        On Error Resume Next
        If ObjectBase.Count = 0 Then Exit Sub
        Select Case SelectedOf
            Case -1
                Exit Sub
        End Select

        If My.Computer.Clipboard.ContainsText = False Then Exit Sub
        UndoPoint()
        Dim m As String = My.Computer.Clipboard.GetText
        ObjectChange(SelectedOf, 28, m, False)
        pDRAW.Invalidate()
        TmTech.Interval = 50
        TmTech.Enabled = True


    End Sub

    ''' <summary>
    ''' Opens the CMPD menu at the pointer unless it is already showing.
    ''' </summary>
    Private Sub PIDRM_Click(sender As Object, e As EventArgs) Handles PIDRM.Click
        On Error Resume Next
        If CMPD.Visible = True Then Exit Sub

        CMPD.Show()
        CMPD.Left = Cursor.Position.X
        CMPD.Top = Cursor.Position.Y

    End Sub

    ''' <summary>
    ''' Refuses to open while PNTM is visible. Otherwise it calls DrawingFreehand with mode 3, stops
    ''' any object move and sets PreventMouse, which the pHOLD mouse handlers check before they
    ''' resize the page.
    ''' </summary>
    Private Sub CMPD_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMPD.Opening
        On Error Resume Next
        Select Case PNTM.Visible
            Case True
                e.Cancel = True
                Exit Sub
            Case False
        End Select


        DrawingFreehand(3, 0, 0)

        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y

        MoveObject = False
        PreventMouse = True

        ' Turning the timer off and on restarts its 500 ms countdown instead of letting an earlier
        ' one finish.
        TmRelease.Enabled = False
        TmRelease.Interval = 500
        TmRelease.Enabled = True

        TmEnabled.Interval = 200
        TmEnabled.Enabled = True


    End Sub

    ''' <summary>
    ''' Pins the menu to the pointer whenever its visibility changes, on both show and hide.
    ''' </summary>
    Private Sub CMPD_VisibleChanged(sender As Object, e As EventArgs) Handles CMPD.VisibleChanged
        On Error Resume Next

        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler; it just forwards to
    ''' CursorsHandle, as pPANC does.
    ''' </summary>
    Private Sub pPANA_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub pPANB_MouseMove(sender As Object, e As MouseEventArgs) Handles pPANB.MouseMove
        On Error Resume Next

        CursorsHandle(sender, e)
    End Sub

    Private Sub pPANC_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    ''' <summary>
    ''' A click on the area around the page clears the selection and redraws, unless TmPixel is
    ''' running. Any such press also clears PaperResize, whatever the button; the next MouseMove
    ''' inside a grip re-arms it for a drag.
    ''' </summary>
    Private Sub pHOLD_MouseDown(sender As Object, e As MouseEventArgs) Handles pHOLD.MouseDown

        On Error Resume Next
        Select Case TmPixel.Enabled
            Case True
            Case Else
                PaperResize = 0
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Right
                    Case Else
                        SelectedOf = -1
                        ThumbnailShow = False
                        PIMG.Invalidate()


                        CheckBase.Clear()
                        GraphicsUpdate()
                        MoveObject = False
                        PRUX.Invalidate()
                        pDRAW.Invalidate()


                        ' The ruler information is refreshed only when CHLC is checked.
                        Select Case CHLC.Checked
                            Case True
                                RulerInfo()
                        End Select

                End Select
        End Select
    End Sub


    Private Sub pHOLD_MouseLeave(sender As Object, e As EventArgs) Handles pHOLD.MouseLeave
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Applies a page resize on left-button release. PaperResize picks the edge: 1 sets the width,
    ''' 2 the height and 3 both. Every exit path resets PaperResize to 0, so the next drag must be
    ''' armed again by MouseMove.
    ''' </summary>
    Private Sub pHOLD_MouseUp(sender As Object, e As MouseEventArgs) Handles pHOLD.MouseUp

        On Error Resume Next
        Select Case PreventMouse
            Case True
                PaperResize = 0 : Exit Sub
            Case Else
        End Select

        If pDRAW.Enabled = False Then PaperResize = 0 : Exit Sub
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Else
                PaperResize = 0
                Exit Sub
        End Select

        ' pHOLD is kept 60 pixels larger than pDRAW on each resized axis. Example: a release 500
        ' pixels right of pDRAW.Left gives pHOLD.Width 560 and pDRAW.Width 500.
        Dim Samt As Integer = 60

        Select Case PaperResize
            Case 1, 2, 3
                UndoPoint()
        End Select
        Select Case PaperResize
            Case 1
                pHOLD.Width = xRuler + Samt
                pDRAW.Width = pHOLD.Width - Samt

            Case 2
                pHOLD.Height = yRuler + Samt
                pDRAW.Height = pHOLD.Height - Samt

            Case 3

                pHOLD.Width = xRuler + Samt
                pHOLD.Height = yRuler + Samt

                pDRAW.Width = pHOLD.Width - Samt
                pDRAW.Height = pHOLD.Height - Samt

        End Select
        Select Case PaperResize
            Case 1, 2, 3
                ' Shows the new page size converted through CalculateSize into the current ruler
                ' unit. After that the world is rebuilt and the page image is re-rendered at the
                ' new size.
                InfoB_Block = CalculateSize(pDRAW.Width, 1, RulerIndex, RulerIndex) & ", " & CalculateSize(pDRAW.Height, 1, RulerIndex, RulerIndex) & RulerText
                pHOLD.Invalidate()
                pDRAW.Invalidate()
                PBUI.Invalidate()
                Call CreateWorld(pDRAW, True)
                ChangesOf = True
                pDRAW.Image = DynamicImage(pDRAW, ShowShapeStartpoint, ShowShapeIndex, True)
        End Select
        PaperResize = 0
    End Sub

    Private Sub pHOLD_MouseWheel(sender As Object, e As MouseEventArgs) Handles pHOLD.MouseWheel
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Tracks the pointer relative to pDRAW for the position readout and for MouseUp. It then arms
    ''' a resize mode when the pointer is in a grip zone.
    ''' </summary>
    Private Sub pHOLD_MouseMove(sender As Object, e As MouseEventArgs) Handles pHOLD.MouseMove
        On Error Resume Next
        InfoA_Block = CalculateSize(e.X - pDRAW.Left, 1, RulerIndex, RulerIndex) & ", " & CalculateSize(e.Y - pDRAW.Top, 1, RulerIndex, RulerIndex) & RulerText
        xRuler = e.X - pDRAW.Left
        yRuler = e.Y - pDRAW.Top

        ' TmRuler is started only when it is not already running, so continuous movement does not
        ' keep restarting its 30 ms interval.
        If TmRuler.Enabled = True Then
        Else
            TmRuler.Interval = 30
            TmRuler.Enabled = True
        End If

        CursorsHandle(sender, e)


        ' TmPixel, PreventMouse or a disabled pDRAW each cancel any armed resize.
        Select Case TmPixel.Enabled
            Case True
                PaperResize = 0 : Exit Sub
            Case Else
        End Select
        Select Case PreventMouse
            Case True
                PaperResize = 0 : Exit Sub
            Case Else
        End Select
        If pDRAW.Enabled = False Then PaperResize = 0 : Exit Sub


        Dim XLeftOfPanel As Integer = pDRAW.Left + pDRAW.Width
        ' CInt rounds halves to even, so a height of 601 gives a middle of 300.
        Dim YLeftOfPanel As Integer = pDRAW.Top + CInt(pDRAW.Height / 2)
        Select Case e.X
            ' Each grip is a 9 by 9 box from 2 to 10 pixels beyond an edge. Example: with pDRAW at
            ' Left 30, Top 30, Width 400 and Height 600, the right grip spans x 432 to 440 and y
            ' 332 to 340. Grips are tested in the order right, corner, bottom, and the first hit
            ' wins.
            Case XLeftOfPanel + 2 To XLeftOfPanel + 10
                Select Case e.Y
                    Case YLeftOfPanel + 2 To YLeftOfPanel + 10
                        resizeDir = ResizeDirection.Right
                        PaperResize = 1
                        Exit Sub
                End Select
        End Select

        XLeftOfPanel = pDRAW.Left + pDRAW.Width
        YLeftOfPanel = pDRAW.Top + pDRAW.Height
        Select Case e.X
            Case XLeftOfPanel + 2 To XLeftOfPanel + 10
                Select Case e.Y
                    Case YLeftOfPanel + 2 To YLeftOfPanel + 10
                        resizeDir = ResizeDirection.BottomRight
                        PaperResize = 3
                        Exit Sub
                End Select
        End Select


        XLeftOfPanel = pDRAW.Left + CInt(pDRAW.Width / 2)
        YLeftOfPanel = pDRAW.Top + pDRAW.Height
        Select Case e.X
            Case XLeftOfPanel + 2 To XLeftOfPanel + 10
                Select Case e.Y
                    Case YLeftOfPanel + 2 To YLeftOfPanel + 10
                        resizeDir = ResizeDirection.Bottom
                        PaperResize = 2
                        Exit Sub
                End Select
        End Select

        ' Outside every grip only resizeDir is cleared; PaperResize keeps its value, so a drag
        ' that began on a grip stays armed after the pointer moves away.
        resizeDir = ResizeDirection.None
        Exit Sub
    End Sub

End Class
