' Edits the pipe-delimited object records held in the shared ObjectBase list: it rewrites single
' fields, moves and resizes objects, shifts polyline points, changes stacking order, regroups
' linked objects and builds a text listing of grouped objects. Each edit splits a record on "|",
' replaces some fields by position, joins it again with a trailing "|" and passes it through
' CorrectString before it is stored back. Edits that change stored records end by calling
' UpdateChanges, which raises ChangesOf when the selected record differs from
' frmMain.CompareSettings and starts frmMain.TmTech. The reordering methods call UndoPoint before
' changing ObjectBase and then set SelectedOf to the moved object's new index, so later calls that
' read SelectedOf see the same object.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports MetroFramework
Imports System.Runtime.InteropServices
Imports WIA
Imports System.Drawing.Text

Partial Module Guardian
    ''' <summary>
    ''' Returns TextOf with the field at position GetOf replaced by SetOf, without touching
    ''' ObjectBase. For example "a|b|c" with GetOf 1 and SetOf "x" becomes "a|x|c|" before
    ''' CorrectString. If GetOf is outside the field range, no field matches and the text is only
    ''' rebuilt.
    ''' </summary>
    Private Function GuidlineTextChange(ByVal TextOf As String, ByVal GetOf As Integer, ByVal SetOf As String)
        On Error Resume Next
        Dim Array() As String
        Dim Builder As String = ""
        Array = Split(TextOf, "|")
        For xOf = 0 To UBound(Array)
            Dim SubOf = Array(xOf)
            Select Case xOf
                Case GetOf
                    SubOf = SetOf
            End Select
            Builder &= SubOf & "|"
        Next

        Builder = CorrectString(Builder)
        Return Builder
    End Function
    ''' <summary>
    ''' Checks the name against the installed font families without regard to case. On a match it
    ''' returns SubjectOf as passed in, keeping the caller's casing rather than the family's own
    ''' spelling.
    ''' </summary>
    Public Function CheckFontName(ByVal SubjectOf As String)
        On Error Resume Next
        Dim Builder As String = ""
        Dim Fonts As New InstalledFontCollection
        For Each Family As FontFamily In Fonts.Families
            Select Case LCase(Family.Name)
                Case LCase(SubjectOf)
                    Builder = SubjectOf
            End Select
        Next
        Fonts.Dispose()
        ' No installed family matched, or SubjectOf was empty, so the name falls back to Arial.
        If Builder = "" Then
            Builder = "Arial"
        End If

        Return Builder
    End Function
    ''' <summary>
    ''' Sets the size fields 6 and 7 of one record from a target corner (wOf, hOf). Each size
    ''' becomes the corner minus the position stored in fields 3 and 4. CodeOf 0 changes both
    ''' fields, 1 only field 6 and 2 only field 7; any other code leaves the record's fields as they
    ''' were, though it is still rebuilt, stored and UpdateChanges is still called. No undo point is
    ''' taken here.
    ''' </summary>
    Public Sub ObjectResize(ByVal IndexOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal CodeOf As Integer)
        On Error Resume Next
        Dim Builder As String
        Dim Array() As String
        Dim OldW As Integer
        Dim OldH As Integer

        Select Case IndexOf
            Case Is <> -1
                Builder = ""
                OldW = 0
                OldH = 0
                Array = Split(ObjectBase(IndexOf), "|")

                ' Records of type 700 carry their shape in field 12 as a point list, so they are
                ' left out of resizing.
                Select Case Array(2)
                    Case "700"
                        Exit Sub
                End Select

                Select Case Array(37)
                    Case CStr(True)
                        'Disabled
                        Exit Sub
                End Select

                ' Fields 3 and 4 come before 6 and 7 in the loop, so OldW and OldH are already
                ' read by the time the sizes are worked out.
                For xOf = 0 To UBound(Array)
                    Dim SubOf = Array(xOf)
                    Select Case xOf
                        Case 3
                            OldW = CInt(Array(xOf))
                        Case 4
                            OldH = CInt(Array(xOf))
                    End Select

                    Select Case xOf
                        Case 6
                            Select Case CodeOf
                                Case 0, 1
                                    Dim RectangleOf As New Rectangle(Math.Min(OldW, wOf), Math.Min(OldH, hOf), Math.Abs(OldW - wOf), Math.Abs(OldH - hOf))
                                    ' With field 3 at 100 and wOf at 250, field 6 becomes 150.
                                    ' With wOf at 105 the result is 5, which the next step lifts
                                    ' to 10.
                                    SubOf = wOf - OldW

                                    ' Sizes are kept at 10 or more, so dragging the corner onto or
                                    ' behind the object's position cannot give a zero or negative
                                    ' size.
                                    Select Case CInt(SubOf)
                                        Case Is < 10
                                            SubOf = 10
                                    End Select
                            End Select
                        Case 7
                            Select Case CodeOf
                                Case 0, 2
                                    Dim RectangleOf As New Rectangle(Math.Min(OldW, wOf), Math.Min(OldH, hOf), Math.Abs(OldW - wOf), Math.Abs(OldH - hOf))
                                    SubOf = hOf - OldH

                                    Select Case CInt(SubOf)
                                        Case Is < 10
                                            SubOf = 10
                                    End Select
                            End Select
                    End Select
                    Builder &= SubOf & "|"
                Next

                Builder = CorrectString(Builder)
                ObjectBase(IndexOf) = Builder
                UpdateChanges()
        End Select
    End Sub
    ''' <summary>
    ''' Stores a new position (fields 3 and 4) for one record, refreshes its form control through
    ''' FormControlsHandle and schedules an update. Disabled records (field 37 "True") stay where
    ''' they are.
    ''' </summary>
    Public Sub ObjectMove(ByVal IndexOf As Integer, ByVal xOf As Integer, ByVal yOf As Integer)
        On Error Resume Next
        Dim Builder As String
        Dim Array() As String

        Select Case IndexOf
            Case Is <> -1
                Builder = ""
                Array = Split(ObjectBase(IndexOf), "|")
                Select Case Array(37)
                    Case CStr(True)
                        'Disabled
                        Exit Sub
                End Select

                ' Calc starts at "0", so a record that is not of type 700 jumps ahead and has
                ' field 12 written as "0" along with its new position.
                Dim Calc As String = "0"
                Select Case Array(2)
                    Case Is <> "700"
                        GoTo ApplyLines
                End Select

                ' For type 700 a field 13 of "0" ends the move with nothing stored. Any other
                ' value shifts the point list in field 12 so its top-left corner lands on (xOf,
                ' yOf).
                Select Case Array(13)
                    Case Is <> "0"
                        Calc = ObjectMovePoints(Array(12), xOf, yOf, 0, 0)
                    Case Else
                        Exit Sub
                End Select
ApplyLines:

                For Xy = 0 To UBound(Array)
                    Dim SubOf = Array(Xy)
                    Select Case Xy
                        Case 3
                            SubOf = xOf
                        Case 4
                            SubOf = yOf
                        Case 12
                            SubOf = Calc
                    End Select
                    Builder &= SubOf & "|"
                Next

                Builder = CorrectString(Builder)
                ObjectBase(IndexOf) = Builder
                FormControlsHandle(Builder, False)
                UpdateChanges()
        End Select
    End Sub
    ''' <summary>
    ''' Builds the record as it would look at (xOf, yOf) and returns it without writing to
    ''' ObjectBase or calling UpdateChanges. This lets a caller preview a drag. A disabled record is
    ''' returned unchanged.
    ''' </summary>
    Public Function ObjectDrawMove(ByVal IndexOf As Integer, ByVal xOf As Integer, ByVal yOf As Integer)
        On Error Resume Next
        Dim Builder As String = ""
        Dim Array() As String

        Array = Split(ObjectBase(IndexOf), "|")
        Select Case Array(37)
            Case CStr(True)
                'Disabled
                ObjectDrawMove = ObjectBase(IndexOf)
                Exit Function
        End Select

        Dim Calc As String = "0"
        Select Case Array(2)
            Case Is <> "700"
                GoTo ApplyLines
        End Select

        ' For type 700 a field 13 of "0" or "2" keeps the stored points, and "1" shifts them with
        ' the move. Any other value leaves Calc at "0", which clears field 12 in the returned
        ' text.
        Select Case Array(13)
            Case "0", "2"
                Calc = Array(12)
            Case "1"
                Calc = ObjectMovePoints(Array(12), xOf, yOf, 0, 0)
        End Select
ApplyLines:

        ' The record is split again from ObjectBase. Since nothing was stored in between, this
        ' gives the same fields as the first split.
        Array = Split(ObjectBase(IndexOf), "|")
        For Xy = 0 To UBound(Array)
            Dim SubOf = Array(Xy)
            Select Case Xy
                Case 3
                    SubOf = xOf
                Case 4
                    SubOf = yOf
                Case 12
                    SubOf = Calc
            End Select
            Builder &= SubOf & "|"
        Next

        Builder = CorrectString(Builder)
        ObjectDrawMove = Builder
    End Function
    ''' <summary>
    ''' Translates a point list of segments written "x1,y1,x2,y2#..." so that its smallest x and
    ''' smallest y land on (xOf, yOf). Segment sizes and spacing are kept. Coordinates are read with
    ''' Val, so a non-numeric part counts as 0.
    ''' </summary>
    Public Function ObjectMovePoints(ByVal PointString As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer)
        On Error Resume Next
        ' PointsMoveWorking guards against nested calls: while one call is running, another
        ' returns its input unchanged. The flag is cleared only at the end, so the final
        ' assignment must stay after all the work.
        Select Case PointsMoveWorking
            Case True
                ObjectMovePoints = PointString
                Exit Function
            Case Else
                PointsMoveWorking = True
        End Select

        Dim Builder As String = PointString
        ' An empty list or "0" means the object has no points and is returned as is.
        Select Case PointString
            Case "", "0"
                'Nothing
            Case Else
                ' The minimum search starts at 9999, so a list whose coordinates are all 9999 or
                ' more keeps 9999 as its reference corner.
                Dim ToX As Integer = 9999
                Dim ToY As Integer = 9999
                Builder = ""
                Dim Array() As String = Split(PointString, "#")
                For Each StringOf In Array
                    Select Case StringOf
                        Case ""
                            Continue For
                    End Select

                    Dim ArrayObjects() As String = Split(StringOf, ",")
                    Dim X1 As Integer = Val(ArrayObjects(0))
                    Dim X2 As Integer = Val(ArrayObjects(2))

                    Dim Y1 As Integer = Val(ArrayObjects(1))
                    Dim Y2 As Integer = Val(ArrayObjects(3))

                    Select Case X1
                        Case Is < ToX
                            ToX = X1
                    End Select

                    Select Case X2
                        Case Is < ToX
                            ToX = X2
                    End Select

                    Select Case Y1
                        Case Is < ToY
                            ToY = Y1
                    End Select

                    Select Case Y2
                        Case Is < ToY
                            ToY = Y2
                    End Select
                Next

                ' For "10,20,50,60#30,5,40,70#" the corner is (10, 5). Moving it to (100, 200)
                ' gives endX -90 and endY -195, so the first segment becomes "100,215,140,255#".
                Dim endX As Integer = ToX - xOf
                Dim endY As Integer = ToY - yOf
                Array = Split(PointString, "#")
                For Each StringOf In Array
                    Select Case StringOf
                        Case ""
                            Continue For
                    End Select

                    Dim ArrayObjects() As String = Split(StringOf, ",")
                    Dim X1 As Integer = Val(ArrayObjects(0)) - endX
                    Dim X2 As Integer = Val(ArrayObjects(2)) - endX

                    Dim Y1 As Integer = Val(ArrayObjects(1)) - endY
                    Dim Y2 As Integer = Val(ArrayObjects(3)) - endY

                    ' Each rebuilt segment ends with "#", so a non-empty result always has a
                    ' trailing separator. Empty segments from the input are dropped.
                    Builder &= X1 & "," & Y1 & "," & X2 & "," & Y2 & "#"
                Next
        End Select

        PointsMoveWorking = False
        ObjectMovePoints = Builder
    End Function
    ''' <summary>
    ''' Moves a record one step toward the end of ObjectBase by swapping it with the next record,
    ''' and the selection follows it. The last record and an index of -1 are left alone.
    ''' </summary>
    Public Sub ObjectForward(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim Prev As String
        Dim Curr As String

        Select Case IndexOf
            Case -1
                Exit Sub
            Case ObjectBase.Count - 1
                Exit Sub
        End Select

        ' The undo point is taken before the empty-record checks, so an undo point can be recorded
        ' even when the swap does not happen.
        UndoPoint()
        Prev = ObjectBase(IndexOf + 1)
        Curr = ObjectBase(IndexOf)

        Select Case Prev
            Case ""
                Exit Sub
        End Select

        Select Case Curr
            Case ""
                Exit Sub
        End Select

        ObjectBase(IndexOf + 1) = Curr
        ObjectBase(IndexOf) = Prev
        SelectedOf = IndexOf + 1
        UpdateChanges()
    End Sub
    ''' <summary>
    ''' Mirror of ObjectForward: swaps the record with the one before it and moves the selection to
    ''' IndexOf - 1. Index 0 and -1 are ignored.
    ''' </summary>
    Public Sub ObjectBackward(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim Next_Object As String
        Dim Curr As String

        Select Case IndexOf
            Case -1
                Exit Sub
            Case 0
                Exit Sub
        End Select

        UndoPoint()
        Next_Object = ObjectBase(IndexOf - 1)
        Curr = ObjectBase(IndexOf)

        Select Case Next_Object
            Case ""
                Exit Sub
        End Select

        Select Case Curr
            Case ""
                Exit Sub
        End Select

        ObjectBase(IndexOf - 1) = Curr
        ObjectBase(IndexOf) = Next_Object
        SelectedOf = IndexOf - 1
        UpdateChanges()
    End Sub
    ''' <summary>
    ''' Moves one record to the end of ObjectBase, keeping the order of all others. Copying the rest
    ''' into NewBase first lets ObjectBase be cleared and refilled without disturbing the loop over
    ''' it.
    ''' </summary>
    Public Sub ObjectToFront(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim Index As Integer
        Dim NewBase As ArrayList
        Dim Curr As String

        Select Case IndexOf
            Case -1
                Exit Sub
            Case ObjectBase.Count - 1
                Exit Sub
        End Select

        UndoPoint()
        NewBase = New ArrayList
        Curr = ObjectBase(IndexOf)
        ' Index starts at 0 and counts positions, so the one record skipped is the one at IndexOf.
        For Each ItemOf As String In ObjectBase
            Select Case Index
                Case IndexOf
                    'Ignore
                Case Else
                    NewBase.Add(ItemOf)
            End Select
            Index += 1
        Next

        ' An empty record leaves ObjectBase unchanged, but UpdateChanges still runs below.
        Select Case Curr
            Case ""
                'Nothing
            Case Else
                ObjectBase.Clear()
                For Each ItemOf As String In NewBase
                    ObjectBase.Add(ItemOf)
                Next
                ObjectBase.Add(Curr)

                SelectedOf = ObjectBase.Count - 1
        End Select
        UpdateChanges()
    End Sub
    ''' <summary>
    ''' Moves one record to position 0 by rebuilding ObjectBase with it first and the rest in their
    ''' old order. The selection then points at index 0.
    ''' </summary>
    Public Sub ObjectToBack(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim Index As Integer
        Dim NewBase As ArrayList
        Dim Curr As String

        Select Case IndexOf
            Case -1
                Exit Sub
            Case 0
                Exit Sub
        End Select

        UndoPoint()
        NewBase = New ArrayList
        Curr = ObjectBase(IndexOf)

        For Each ItemOf As String In ObjectBase
            Select Case Index
                Case IndexOf
                    'Ignore
                Case Else
                    NewBase.Add(ItemOf)
            End Select
            Index += 1
        Next

        Select Case Curr
            Case ""
                'Nothing
            Case Else
                ObjectBase.Clear()
                ObjectBase.Add(Curr)
                For Each ItemOf As String In NewBase
                    ObjectBase.Add(ItemOf)
                Next

                SelectedOf = 0
        End Select
        UpdateChanges()
    End Sub
    ''' <summary>
    ''' Moves an object's linked group to the end of ObjectBase. Records whose name is found in the
    ''' selected record's link field (field 38) go last, and all others keep their order ahead of
    ''' them. Afterwards the selection and CheckBase are set to the selected control's new index.
    ''' </summary>
    Public Sub ObjectLinksToFront(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim ObjectCount As Integer
        Dim Array() As String
        Dim ControlName As String
        Dim GetOf As String

        Select Case IndexOf
            Case Is <> -1
                ObjectCount = ObjectBase.Count
                Select Case ObjectCount
                    Case Is <> 0
                        Array = Split(ObjectBase(IndexOf), "|")
                        ControlName = Array(0)
                        GetOf = Array(38)

                        ' A link field of "" or "0" means the object has no links, so nothing is
                        ' reordered and no undo point is taken.
                        Select Case GetOf
                            Case ""
                                Exit Sub
                            Case "0"
                                Exit Sub
                        End Select

                        UndoPoint()
                        Dim NoLink As New Collection
                        Dim Links As New Collection

                        For xOf = 0 To ObjectBase.Count - 1
                            Dim Subject = ObjectBase(xOf)
                            Array = Split(Subject, "|")
                            Dim Compare = Array(0)

                            ' Matching uses String.Contains, so a name that only appears inside a
                            ' longer linked name also counts as linked. The selected record joins
                            ' the group only if its own name appears in field 38.
                            Select Case GetOf.Contains(Compare)
                                Case False
                                    NoLink.Add(Subject)
                                Case True
                                    Links.Add(Subject)
                            End Select
                        Next

                        ObjectBase.Clear()
                        For Each ObjectOf As String In NoLink
                            ObjectBase.Add(ObjectOf)
                        Next

                        For Each ObjectOf As String In Links
                            ObjectBase.Add(ObjectOf)
                        Next

                        ' RemoveDuplicates runs on the rebuilt list before indexes are searched,
                        ' so the selection index below is measured against the final list.
                        RemoveDuplicates(ObjectBase)
                        ObjectCount = 0
                        Dim IndexGetOf As Integer = 0
                        ' The new index is found by name. If several records share the name, the
                        ' last one wins. If none matches, the index stays 0.
                        For Each StringOf As String In ObjectBase
                            Array = Split(StringOf, "|")
                            Dim CompareTo = Array(0)

                            Select Case CompareTo
                                Case ControlName
                                    IndexGetOf = ObjectCount
                            End Select
                            ObjectCount += 1
                        Next

                        SelectedOf = IndexGetOf
                        ' CheckBase is reset to hold only this control and its index, and
                        ' CheckString names just this control. Any earlier multi-selection is
                        ' therefore dropped.
                        CheckBase.Clear()
                        CheckString = ControlName
                        Dim Value As String = SelectedOf
                        CheckBase.Add(ControlName, Value)

                        UpdateChanges()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Mirror of ObjectLinksToFront. The linked group is placed first in ObjectBase and all other
    ''' records follow in their old order.
    ''' </summary>
    Public Sub ObjectLinksToBack(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim ObjectCount As Integer
        Dim Array() As String
        Dim ControlName As String
        Dim GetOf As String

        Select Case IndexOf
            Case Is <> -1
                ObjectCount = ObjectBase.Count
                Select Case ObjectCount
                    Case Is <> 0
                        Array = Split(ObjectBase(IndexOf), "|")
                        ControlName = Array(0)
                        GetOf = Array(38)

                        Select Case GetOf
                            Case ""
                                Exit Sub
                            Case "0"
                                Exit Sub
                        End Select

                        UndoPoint()
                        Dim NoLink As New Collection
                        Dim Links As New Collection

                        For xOf = 0 To ObjectBase.Count - 1
                            Dim Subject = ObjectBase(xOf)
                            Array = Split(Subject, "|")
                            Dim Compare = Array(0)

                            Select Case GetOf.Contains(Compare)
                                Case False
                                    NoLink.Add(Subject)
                                Case True
                                    Links.Add(Subject)
                            End Select
                        Next

                        ObjectBase.Clear()
                        For Each ObjectOf As String In Links
                            ObjectBase.Add(ObjectOf)
                        Next

                        For Each ObjectOf As String In NoLink
                            ObjectBase.Add(ObjectOf)
                        Next

                        RemoveDuplicates(ObjectBase)
                        ObjectCount = 0
                        Dim IndexGetOf As Integer = 0
                        For Each StringOf As String In ObjectBase
                            Array = Split(StringOf, "|")
                            Dim CompareTo = Array(0)

                            Select Case CompareTo
                                Case ControlName
                                    IndexGetOf = ObjectCount
                            End Select
                            ObjectCount += 1
                        Next

                        SelectedOf = IndexGetOf
                        CheckBase.Clear()
                        CheckString = ControlName
                        Dim Value As String = SelectedOf
                        CheckBase.Add(ControlName, Value)

                        UpdateChanges()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Starts frmMain.TmTech with the given interval, 20 by default, so the refresh runs from the
    ''' timer rather than right away.
    ''' </summary>
    Public Sub UpdateChanges(Optional ByVal IntervalOf As Integer = 20)
        On Error Resume Next
        ' While the timer is already running, the call returns at once. Calls made close together
        ' therefore share one pending refresh, and the interval set by the first call is kept.
        Select Case frmMain.TmTech.Enabled
            Case True
                Exit Sub
        End Select

        Select Case frmMain.CompareSettings
            Case "None"
                GoTo SkipCompare
        End Select

        ' ChangesOf is set only when CompareSettings is not "None" and differs from the selected
        ' record's text. Matching text leaves ChangesOf as it was.
        Select Case frmMain.CompareSettings
            Case ObjectBase(SelectedOf)
                GoTo SkipCompare
        End Select

        ChangesOf = True
SkipCompare:
        frmMain.TmTech.Interval = IntervalOf
        frmMain.TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds a line-per-entry text of grouped objects. CodeOf 1 takes records of type 9000, CodeOf
    ''' 2 takes type 1700, and any other code selects nothing. For each chosen record the group text
    ''' comes from ObjectGetLinks, or its tooltip (field 28) is used when there is no group. A wait
    ''' cursor shows while the text is built.
    ''' </summary>
    Public Function ObjectGetStack(ByVal CodeOf As Integer, ByVal OnlySelected As Boolean)
        On Error Resume Next
        Dim Builder As String = ""
        Dim Count As Integer = ObjectBase.Count
        Select Case Count
            Case Is <> 0
                Cursor.Current = Cursors.WaitCursor
                Dim Array() As String

                Select Case SelectedOf
                    Case -1
                        'No Selection
                    Case Else
                        ' A comma in CheckString marks a multi-selection, which is kept. Otherwise
                        ' CheckString is reset to the selected record's name so the OnlySelected
                        ' filter follows the current selection.
                        Select Case CheckString.Contains(",")
                            Case False
                                Array = Split(ObjectBase(SelectedOf), "|")
                                CheckString = Array(0)
                        End Select
                End Select

                Dim Layers As String = "None"
                For Each StringOf As String In ObjectBase
                    Array = Split(StringOf, "|")
                    Dim ControlName As String = Array(0)
                    Dim ControlTooltip As String = Array(28)
                    Dim Parents As String = "0"
                    Dim ByPass As Boolean = False

                    Select Case CodeOf
                        Case 1
                            Select Case Array(2)
                                Case "9000"
                                    ByPass = True
                                    Parents = ObjectSeparateLinks(Array(38), CodeOf)
                            End Select
                        Case 2
                            Select Case Array(2)
                                Case "1700"
                                    ByPass = True
                                    Parents = ObjectSeparateLinks(Array(38), CodeOf)
                            End Select
                    End Select

                    ' With OnlySelected, a chosen record is kept only if its name appears in
                    ' CheckString. For a single selection its group is ignored and only its
                    ' tooltip is listed.
                    Select Case OnlySelected
                        Case True
                            Select Case ByPass
                                Case False
                                Case Else
                                    Select Case CheckString.Contains(ControlName)
                                        Case True
                                            Select Case CheckString.Contains(",")
                                                Case False
                                                    ByPass = True
                                                    Parents = "0"
                                                Case True
                                                Case Else
                                            End Select
                                        Case Else
                                            ByPass = False
                                    End Select
                            End Select
                    End Select

                    Select Case ByPass
                        Case True
                        Case Else
                            Continue For
                    End Select

                    ' Layers holds the group last written, so a group repeated by back-to-back
                    ' records is listed once. The same group appearing again after a different one
                    ' is listed again.
                    Select Case Parents
                        Case "0"
                            Builder &= ControlTooltip & vbCrLf
                        Case Else
                            Select Case Layers
                                Case Parents
                                    Continue For
                            End Select

                            Layers = Parents
                            Builder &= ObjectGetLinks(Parents, CodeOf)
                    End Select
                Next

                Dim Finale As String = ""
                ' One trailing tab is removed from each line. For "A" & vbTab & vbCrLf & "B" &
                ' vbCrLf the lines are "A", "B" and "", which rejoin as "A", "B" and an empty
                ' line. Dropping the final vbCrLf then leaves "A" & vbCrLf & "B" & vbCrLf.
                Array = Split(Builder, vbCrLf)
                For xOf = 0 To UBound(Array)
                    Dim SubOf = Array(xOf)
                    Dim Test As String = Right(SubOf, Len(vbTab))
                    Select Case Test
                        Case vbTab
                            SubOf = Left(SubOf, Len(SubOf) - Len(vbTab))
                    End Select
                    Finale &= SubOf & vbCrLf
                Next

                Builder = Finale
                ' Only one trailing line break is removed, so text that already ended with a break
                ' still ends with one.
                Dim Ending As String = Right(Builder, Len(vbCrLf))
                Select Case Ending
                    Case vbCrLf
                        Builder = Left(Builder, Len(Builder) - Len(vbCrLf))
                End Select
                Cursor.Current = Cursors.Default
        End Select

        ObjectGetStack = Builder
    End Function
End Module
