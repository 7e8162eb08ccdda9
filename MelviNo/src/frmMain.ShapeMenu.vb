' Runs the shape-related menu commands of the main form's drawing canvas, and marks every object
' that shares colours or shape kind with the selected one. Objects live in ObjectBase as
' "|"-delimited records: field 0 is an id and field 2 is a type code. The selection is SelectedOf,
' an index, plus CheckString, a comma list of ids that holds a comma only when several objects are
' selected. Edits check the selection first, call UndoPoint, apply changes through ObjectChange,
' then set ChangesOf and start TmTech at 50 ms. Every routine uses On Error Resume Next, so a
' failing statement is skipped and execution continues.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Normalises one comma-separated colour field by forcing its first component to "1" and
    ''' keeping components 1 to 4, so two fields that differ only in that first component compare
    ''' equal. Example: "0,255,10,20,30" becomes "1,255,10,20,30". With fewer than five components
    ''' the Return statement fails, the error is skipped, and the function returns Nothing.
    ''' </summary>
    Private Function MarkColorOf(ByVal StringOf As String)
        On Error Resume Next
        Dim TmParts() As String = Split(StringOf, ",")
        Return "1," & TmParts(1) & "," & TmParts(2) & "," & TmParts(3) & "," & TmParts(4)
    End Function
    Private Sub DeselectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeselectToolStripMenuItem.Click
        On Error Resume Next
        DeselectAllItems()
    End Sub
    Private Sub SetToSolidShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetToSolidShapeToolStripMenuItem.Click
        On Error Resume Next
        ' Code 1 asks for a solid shape; ObjectDrawMode maps it to 2 for type "700" objects.
        ObjectDrawMode(1)
    End Sub
    Private Sub SetToRubberbandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetToRubberbandToolStripMenuItem.Click
        On Error Resume Next
        ObjectDrawMode(0)
    End Sub
    Private Sub LockShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LockShapeToolStripMenuItem.Click
        On Error Resume Next
        LockShapes()
    End Sub
    Private Sub AddSurroundEffectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSurroundEffectToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        ' Disposing the default instance first makes ShowDialog open a freshly created form, so no
        ' state is left over from the last time it was shown.
        frmSurround.Dispose()
        frmSurround.ShowDialog()
    End Sub
    Private Sub SelectionOfLockedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectionOfLockedToolStripMenuItem.Click
        On Error Resume Next
        ' Only flips the check mark; other code reads this menu state later.
        Select Case SelectionOfLockedToolStripMenuItem.Checked
            Case Is = True
                SelectionOfLockedToolStripMenuItem.Checked = False
            Case Else
                SelectionOfLockedToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub ShowLocationArrowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLocationArrowToolStripMenuItem.Click
        On Error Resume Next
        Select Case ShowLocationArrowToolStripMenuItem.Checked
            Case Is = True
                ShowLocationArrowToolStripMenuItem.Checked = False
            Case Else
                ShowLocationArrowToolStripMenuItem.Checked = True
        End Select
        ' Repaints the canvas so the arrow appears or disappears at once.
        pDRAW.Invalidate()
    End Sub

    Private Sub RenameShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameShapeToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        frmName.Dispose()
        frmName.ShowDialog()
    End Sub
    ''' <summary>
    ''' Sets property 1 (draw mode) to CodeOf on every selected object, with one exception: a
    ''' request for 1 becomes 2 on type "700" objects. Example: with CodeOf = 1 and a "700" and a
    ''' "1700" selected, the first gets 2 and the second gets 1. A request for 0 passes through
    ''' unchanged for every type.
    ''' </summary>
    Sub ObjectDrawMode(ByVal CodeOf As Integer)
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        ' CodeSET holds the value actually written per object; each branch of the Select below
        ' recomputes it.
        Dim CodeSET As Integer = CodeOf
        ' The undo point is recorded before any object is changed, so a single undo restores the
        ' whole batch.
        UndoPoint()
        ' A comma in CheckString means a multi-selection, which is resolved from ids to ObjectBase
        ' indices; otherwise only SelectedOf is changed.
        Select Case CheckString.Contains(",")
            Case Is = True
                Dim Parts() As String
                Dim CheckString2 As String = ""
                Dim ctr2 As Integer = 0
                ' Walks ObjectBase in order and collects the position of every record whose id is
                ' in CheckString, giving a list such as "3,7,".
                For Each sOf As String In ObjectBase
                    Parts = Split(sOf, "|")
                    Select Case IdInList(CheckString, Parts(0))
                        Case Is = True
                            CheckString2 = CheckString2 & ctr2 & ","
                    End Select
                    ctr2 = ctr2 + 1
                Next
                ' Drops the trailing comma so that Split does not produce an empty last element.
                Select Case Strings.Right(CheckString2, 1)
                    Case Is = ","
                        CheckString2 = Strings.Left(CheckString2, Len(CheckString2) - 1)
                End Select
                Parts = Split(CheckString2, ",")
                For ctr As Integer = 0 To UBound(Parts)
                    ' Each collected position is a string and is used directly as the ObjectBase
                    ' index.
                    Dim drPARTS() As String = Split(ObjectBase(Parts(ctr)), "|")
                    Select Case drPARTS(2)
                        Case Is = "700"
                            Select Case CodeOf
                                Case Is = 1
                                    CodeSET = 2
                            End Select
                        Case Else
                            CodeSET = CodeOf
                    End Select

                    ObjectChange(Parts(ctr), 1, CodeSET, False)
                Next
            Case Is = False
                Dim DrawParts() As String = Split(ObjectBase(SelectedOf), "|")
                Select Case DrawParts(2)
                    Case Is = "700"
                        Select Case CodeOf
                            Case Is = 1
                                CodeSET = 2
                        End Select
                    Case Else
                        CodeSET = CodeOf
                End Select
                ObjectChange(SelectedOf, 1, CodeSET, False)
        End Select
        ' Flags unsaved changes and starts TmTech at 50 ms after the edit.
        ChangesOf = True
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub
    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        On Error Resume Next
        UndoCreate()
    End Sub

    Private Sub GraphicLabelHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphicLabelHelpToolStripMenuItem.Click
        On Error Resume Next
        Select Case GraphicLabelHelpToolStripMenuItem.Checked
            Case Is = True
                GraphicLabelHelpToolStripMenuItem.Checked = False
            Case Else
                GraphicLabelHelpToolStripMenuItem.Checked = True
        End Select
        pDRAW.Invalidate()
    End Sub

    Private Sub ChangeFontAndSizeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ChangeFontAndSizeToolStripMenuItem1.Click
        On Error Resume Next
        FontShowDialog()
    End Sub
    Private Sub DynamicTextResizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DynamicTextResizeToolStripMenuItem.Click
        On Error Resume Next
        ' Only a text object (type "1700") can carry dynamic resizing; for any other type a
        ' message is shown and nothing changes.
        Select Case CheckObjectSelected(True, False, False)
            Case Is = True
                Dim Parts() As String = Split(ObjectBase(SelectedOf), "|")
                Select Case Parts(2)
                    Case Is = "1700" 'Text
                        ' The check mark is flipped before UndoPoint and CurrentSet, so CurrentSet
                        ' sees the new state.
                        Select Case DynamicTextResizeToolStripMenuItem.Checked
                            Case Is = True
                                DynamicTextResizeToolStripMenuItem.Checked = False
                            Case Else
                                DynamicTextResizeToolStripMenuItem.Checked = True
                        End Select
                        UndoPoint()
                        CurrentSet(SelectedOf)
                    Case Else
                        MsgBox(mLang.I10230A, MsgBoxStyle.Information, ApplicationTitle)
                        Exit Sub
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Toggles label centring and writes it as property 22 (1 = centred, 0 = not) to every selected
    ''' object.
    ''' </summary>
    Private Sub CenterLabelTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterLabelTextToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        Select Case CenterLabelTextToolStripMenuItem.Checked
            Case Is = True
                CenterLabelTextToolStripMenuItem.Checked = False
                TextCenterOf = 0
            Case Else
                CenterLabelTextToolStripMenuItem.Checked = True
                TextCenterOf = 1
        End Select
        ' For a single selection CheckString is replaced by that object's id, so the one
        ' id-matching loop below serves both cases. The replacement stays in CheckString after the
        ' routine returns.
        If CheckString.Contains(",") Then
        Else
            Dim Parts() As String = Split(ObjectBase(SelectedOf), "|")
            CheckString = Parts(0)
        End If
        UndoPoint()
        Dim SelList As New ArrayList
        SelList.Clear()
        Dim ctr2 As Integer
        ' Collects the ObjectBase index of every record whose id is in CheckString; if none match,
        ' the routine returns before any object is changed.
        For ctr2 = 0 To ObjectBase.Count - 1

            Dim drPARTS() As String = Split(ObjectBase(ctr2), "|")
            Select Case IdInList(CheckString, drPARTS(0))
                Case Is = True
                    SelList.Add(ctr2)
            End Select
        Next

        Dim FoundCount As Integer = SelList.Count
        Select Case FoundCount
            Case Is = 0
                Exit Sub
        End Select
        For Each selNUM As Integer In SelList
            ObjectChange(selNUM, 22, TextCenterOf, False)
        Next
        ChangesOf = True
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    Private Sub EditShapeTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditShapeTextToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = True
                Dim Parts() As String = Split(ObjectBase(SelectedOf), "|")
                ' When CHIT is checked, any selected object may have its text edited; otherwise
                ' only types "1700", "9000" and "9001" may, and other types show mLang.I10230A.
                Select Case CHIT.Checked
                    Case Is = True
                        frmText.Dispose()
                        frmText.ShowDialog()
                    Case Else
                        Select Case Parts(2)
                            Case Is = "1700", "9000", "9001"
                                frmText.Dispose()
                                frmText.ShowDialog()
                            Case Else
                                MsgBox(mLang.I10230A, MsgBoxStyle.Information, ApplicationTitle)
                                Exit Sub
                        End Select
                End Select
        End Select
    End Sub
    Private Sub AddATextboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddATextboxToolStripMenuItem.Click
        On Error Resume Next
        InsertTextbox()
    End Sub
    Private Sub DrawRoundedCornersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawRoundedCornersToolStripMenuItem.Click
        On Error Resume Next
        Select Case DrawRoundedCornersToolStripMenuItem.Checked
            Case Is = True
                DrawRoundedCornersToolStripMenuItem.Checked = False
            Case Else
                DrawRoundedCornersToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub ShowTextboxGrabpointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowTextboxGrabpointToolStripMenuItem.Click
        On Error Resume Next
        Select Case ShowTextboxGrabpointToolStripMenuItem.Checked
            Case Is = True
                ShowTextboxGrabpointToolStripMenuItem.Checked = False
            Case Else
                ShowTextboxGrabpointToolStripMenuItem.Checked = True
        End Select
        ' Repaints so the grabpoint display follows the new setting immediately.
        pDRAW.Invalidate()
    End Sub

    ''' <summary>
    ''' Selects every object whose sixteen colour fields (45 to 60), normalised by MarkColorOf,
    ''' equal those of the currently selected object. The selected object itself always matches, so
    ''' at least one is found when its fields are well formed.
    ''' </summary>
    Sub MarkColorOnly()
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        Cursor.Current = Cursors.WaitCursor
        ' Clears the previous selection state before rebuilding it from the matches.
        CheckString = ""
        CheckBase.Clear()
        Dim TmCheck As String = ""
        Dim ctr As Integer = 0
        Dim findCount As Integer = 0
        Dim CParts() As String
        Dim SParts() As String
        Dim TmStr As String = ObjectBase(SelectedOf)
        SParts = Split(TmStr, "|")
        For Each stOR As String In ObjectBase
            CParts = Split(stOR, "|")

            ' Builds the comparison key from fields 45 to 60, joined by "|", for the candidate
            ' (TmStr3) and for the selected object (TmStr4).
            Dim TmStr3 As String = MarkColorOf(CParts(45)) & "|" & MarkColorOf(CParts(46)) & "|" & MarkColorOf(CParts(47)) & "|" & MarkColorOf(CParts(48)) & "|" & MarkColorOf(CParts(49)) & "|" & MarkColorOf(CParts(50)) & "|" & MarkColorOf(CParts(51)) & "|" & MarkColorOf(CParts(52)) & "|" & MarkColorOf(CParts(53)) & "|" & MarkColorOf(CParts(54)) & "|" & MarkColorOf(CParts(55)) & "|" & MarkColorOf(CParts(56)) & "|" & MarkColorOf(CParts(57)) & "|" & MarkColorOf(CParts(58)) & "|" & MarkColorOf(CParts(59)) & "|" & MarkColorOf(CParts(60))
            Dim TmStr4 As String = MarkColorOf(SParts(45)) & "|" & MarkColorOf(SParts(46)) & "|" & MarkColorOf(SParts(47)) & "|" & MarkColorOf(SParts(48)) & "|" & MarkColorOf(SParts(49)) & "|" & MarkColorOf(SParts(50)) & "|" & MarkColorOf(SParts(51)) & "|" & MarkColorOf(SParts(52)) & "|" & MarkColorOf(SParts(53)) & "|" & MarkColorOf(SParts(54)) & "|" & MarkColorOf(SParts(55)) & "|" & MarkColorOf(SParts(56)) & "|" & MarkColorOf(SParts(57)) & "|" & MarkColorOf(SParts(58)) & "|" & MarkColorOf(SParts(59)) & "|" & MarkColorOf(SParts(60))
            Select Case TmStr3
                Case Is = TmStr4
                    Dim NumString As String = ctr
                    ' Stores the id under a key made from the ObjectBase position. Positions never
                    ' repeat, so the keys stay unique.
                    CheckBase.Add(CParts(0), NumString)
                    TmCheck = TmCheck & CParts(0) & ","
                    findCount = findCount + 1
            End Select
            ctr = ctr + 1
        Next
        ' Shows the number of matches only when counting is switched on, in Danish when the Danish
        ' language file is loaded and in English otherwise.
        Select Case UView1.CountFoundItemsToolStripMenuItem.Checked
            Case Is = True
                Select Case mLang.LanguagesFile
                    Case Is = "Danish.txt"
                        MsgBox("Jeg har fundet " & findCount & " objekt(er)", MsgBoxStyle.Information, ApplicationTitle)
                    Case Else
                        MsgBox("I have found " & findCount & " object(s)", MsgBoxStyle.Information, ApplicationTitle)
                End Select
        End Select
        Select Case Strings.Right(TmCheck, 1)
            Case Is = ","
                TmCheck = Strings.Left(TmCheck, Len(TmCheck) - 1)
        End Select
        ctr = 0
        SelectedOf = -1
        ' CheckBase.Item(CheckBase.Count) is read as the last match added, so selection focus
        ' moves to the last matching object in ObjectBase order.
        Dim ControlNumber As Integer = CheckBase.Count
        Dim LastFoundKey As String = CheckBase.Item(ControlNumber)
        ' Looks that id up again in ObjectBase to turn it back into an index. SelectedOf stays -1
        ' if it is not found.
        For Each stOR As String In ObjectBase
            CParts = Split(stOR, "|")
            Select Case CParts(0)
                Case Is = LastFoundKey
                    SelectedOf = ctr
                    Exit For
            End Select
            ctr = ctr + 1
        Next
        ' BodyIndex is SelectedOf plus one; it is 0 when SelectedOf stays -1.
        UView1.BodyIndex = SelectedOf + 1
        ' The comma list of matched ids becomes the new multi-selection, so the other commands in
        ' this form act on all the matches.
        CheckString = TmCheck
        PIMG.Invalidate()
        pDRAW.Focus()
        TmTech.Interval = 50
        TmTech.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works like MarkColorOnly but matches on shape kind. The key is the type code (field 2) plus
    ''' the first comma component of field 10. Example: a selected record with type "700" and field
    ''' 10 "3,5" gives "700,3", and every object producing "700,3" is marked.
    ''' </summary>
    Sub MarkShapeOnly()
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
        End Select
        Cursor.Current = Cursors.WaitCursor
        CheckString = ""
        CheckBase.Clear()
        Dim TmCheck As String = ""
        Dim ctr As Integer = 0
        Dim findCount As Integer = 0
        Dim CParts() As String
        Dim SParts() As String
        Dim TmStr As String = ObjectBase(SelectedOf)
        SParts = Split(TmStr, "|")
        Dim steP1 As String = SParts(2)
        Dim steP2 As String = SParts(10)
        Dim steP3() As String = Split(steP2, ",")
        ' SelOf is computed once for the selected object and compared against each record's FindOf
        ' in the loop below.
        Dim SelOf As String = steP1 & "," & steP3(0)
        For Each stOR As String In ObjectBase
            CParts = Split(stOR, "|")
            Dim steP4 As String = CParts(2)
            Dim steP5 As String = CParts(10)
            Dim steP6() As String = Split(steP5, ",")
            Dim FindOf As String = steP4 & "," & steP6(0)
            Select Case FindOf
                Case Is = SelOf
                    Dim NumString As String = ctr
                    CheckBase.Add(CParts(0), NumString)
                    TmCheck = TmCheck & CParts(0) & ","
                    findCount = findCount + 1
            End Select
            ctr = ctr + 1
        Next
        Select Case UView1.CountFoundItemsToolStripMenuItem.Checked
            Case Is = True
                Select Case mLang.LanguagesFile
                    Case Is = "Danish.txt"
                        MsgBox("Jeg har fundet " & findCount & " objekt(er)", MsgBoxStyle.Information, ApplicationTitle)
                    Case Else
                        MsgBox("I have found " & findCount & " object(s)", MsgBoxStyle.Information, ApplicationTitle)
                End Select
        End Select
        Select Case Strings.Right(TmCheck, 1)
            Case Is = ","
                TmCheck = Strings.Left(TmCheck, Len(TmCheck) - 1)
        End Select
        ctr = 0
        SelectedOf = -1
        ' As in MarkColorOnly, the last match added becomes SelectedOf, and CheckString receives
        ' every matched id.
        Dim ControlNumber As Integer = CheckBase.Count
        Dim LastFoundKey As String = CheckBase.Item(ControlNumber)
        For Each stOR As String In ObjectBase
            CParts = Split(stOR, "|")
            Select Case CParts(0)
                Case Is = LastFoundKey
                    SelectedOf = ctr
                    Exit For
            End Select
            ctr = ctr + 1
        Next
        UView1.BodyIndex = SelectedOf + 1
        CheckString = TmCheck
        PIMG.Invalidate()
        pDRAW.Focus()
        TmTech.Interval = 50
        TmTech.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

End Class
