' Edits, hit-tests and loads freehand drawings, all stored as the point list in field 12 of a
' "|"-separated record in Guardian.ObjectBase. In that list, "#" separates groups and each group
' holds four comma-separated integers, read as a first and a second coordinate pair.
' DrawingGetIndex hit-tests a mouse position against the selected record's groups and sets
' DrawingEditIndex and DrawingEditCode; DrawingPointAdd and DrawingPointRemove then rely on that
' code to decide which pair they copy or keep. OpenOfDraw picks a file, OpenDrawFile parses its
' tagged lines into the DrawGeometry fields, and DrawGeometryObject turns those fields into a new
' selected record. DrawGeometryObject also starts TmTech, and both point editors return early
' while TmTech is enabled.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Inserts one group beside group IndexOf. The first pass takes NewX/NewY from group IndexOf
    ''' and then overwrites them with group IndexOf+1 when that group exists. For
    ''' "0,0,5,5#10,10,15,15" with IndexOf 0 this gives 10,10; for the last group it stays at that
    ''' group's own first pair.
    ''' </summary>
    Public Sub DrawingPointAdd(ByVal IndexOf As Integer)
        On Error Resume Next
        If IndexOf = -1 Then Exit Sub
        If DrawingEditCode = 0 Then Exit Sub
        Dim NewX As Integer = -999
        Dim NewY As Integer = -999
        ' Refuses edits while the timer started by DrawGeometryObject is still running.
        If TmTech.Enabled = True Then Exit Sub
        Dim Tag() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim Points As String = Tag(12)
        Dim NewPoints As String = ""
        Dim aBase() As String = Split(Points, "#")
        Dim x() As String
        Dim I As Long
        For I = LBound(aBase) To UBound(aBase) Step +1
            Dim uC As String = aBase(I)
            x = Split(uC, ",")
            Dim bX As Integer = CInt(x(0))
            Dim bY As Integer = CInt(x(1))
            Dim aW As Integer = CInt(x(2))
            Dim aH As Integer = CInt(x(3))
            Select Case I
                Case IndexOf
                    NewX = bX
                    NewY = bY
                Case IndexOf + 1
                    NewX = bX
                    NewY = bY
            End Select
        Next
        ' The second pass copies every group unchanged and adds a new group only at IndexOf.
        For I = LBound(aBase) To UBound(aBase) Step +1
            Dim uC As String = aBase(I)
            x = Split(uC, ",")
            Dim bX As Integer = CInt(x(0))
            Dim bY As Integer = CInt(x(1))
            Dim aW As Integer = CInt(x(2))
            Dim aH As Integer = CInt(x(3))
            Select Case I
                Case IndexOf
                    ' At index 0, code 1 prepends a zero-length group at the first pair:
                    ' "0,0,5,5#10,10,15,15" becomes "0,0,0,0#0,0,5,5#10,10,15,15". Code 2 appends
                    ' NewX,NewY with this group's second pair: "0,0,5,5#10,10,5,5#10,10,15,15".
                    If IndexOf = 0 Then
                        Select Case DrawingEditCode
                            Case 1
                                uC = CStr(bX) & "," & CStr(bY) & "," & CStr(bX) & "," & CStr(bY) & "#" & aBase(I)
                            Case 2
                                uC = aBase(I) & "#" & CStr(NewX) & "," & CStr(NewY) & "," & CStr(aW) & "," & CStr(aH)
                        End Select
                    Else
                        Select Case DrawingEditCode
                            Case 1
                                ' Code 1 appends a group running from this first pair to the next
                                ' group's first pair. With IndexOf 1 in
                                ' "0,0,5,5#10,10,15,15#20,20,25,25", the middle group is followed
                                ' by "10,10,20,20".
                                uC = uC & "#" & CStr(bX) & "," & CStr(bY) & "," & CStr(NewX) & "," & CStr(NewY)
                            Case 2
                                uC = uC & "#" & CStr(NewX) & "," & CStr(NewY) & "," & CStr(aW) & "," & CStr(aH)
                        End Select
                    End If

            End Select
            NewPoints = NewPoints & uC & "#"
        Next
        ' Every group was written with a trailing "#", so the last one is cut off to keep the list
        ' splittable.
        Dim Final As String = Strings.Right(NewPoints, 1)
        If Final = "#" Then
            NewPoints = Strings.Left(NewPoints, Len(NewPoints) - 1)
        End If
        ' The rebuilt list replaces field 12, and the panel is then repainted and refocused.
        Call Guardian.ObjectChange(Guardian.SelectedOf, 12, NewPoints, True)
        pDRAW.Invalidate()
        pDRAW.Focus()
    End Sub
    ''' <summary>
    ''' Drops group IndexOf and lets the group right after it absorb part of the dropped group. Code
    ''' 1 keeps the next group's first pair but takes the dropped second pair; code 2 takes the
    ''' dropped first pair and keeps its own second pair. In "0,0,5,5#10,10,15,15#20,20,25,25" with
    ''' IndexOf 1, code 1 gives "0,0,5,5#20,20,15,15" and code 2 gives "0,0,5,5#10,10,25,25".
    ''' </summary>
    Public Sub DrawingPointRemove(ByVal IndexOf As Integer)
        On Error Resume Next
        If IndexOf = -1 Then Exit Sub
        If DrawingEditCode = 0 Then Exit Sub
        ' -999 marks that no group has been dropped yet, or that the follower has already been
        ' rewritten.
        Dim NewX As Integer = -999
        Dim NewY As Integer = -999
        Dim Width As Integer = -999
        Dim Height As Integer = -999
        If TmTech.Enabled = True Then Exit Sub
        Dim Tag() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim Points As String = Tag(12)
        Dim NewPoints As String = ""
        Dim aBase() As String = Split(Points, "#")
        Dim x() As String
        Dim I As Long
        For I = LBound(aBase) To UBound(aBase) Step +1
            Dim uC As String = aBase(I)
            x = Split(uC, ",")
            Dim bX As Integer = CInt(x(0))
            Dim bY As Integer = CInt(x(1))
            Dim aW As Integer = CInt(x(2))
            Dim aH As Integer = CInt(x(3))
            ' Use is False only for the dropped group, so that group is never appended.
            Dim Use As Boolean = True
            Select Case I
                Case IndexOf
                    NewX = bX
                    NewY = bY
                    Width = aW
                    Height = aH
                    Use = False
                Case Else
                    ' Groups before the dropped one, and groups after its single follower, are
                    ' rebuilt unchanged.
                    If NewX = -999 Then
                        uC = CStr(bX) & "," & CStr(bY) & "," & CStr(aW) & "," & CStr(aH)
                    Else
                        Select Case DrawingEditCode
                            Case 1
                                uC = CStr(bX) & "," & CStr(bY) & "," & CStr(Width) & "," & CStr(Height)
                            Case 2
                                uC = CStr(NewX) & "," & CStr(NewY) & "," & CStr(aW) & "," & CStr(aH)
                        End Select
                        ' Resetting the marker limits the merge to exactly one following group.
                        ' When the last group is dropped, no group is altered.
                        NewX = -999
                    End If
            End Select
            If Use = True Then
                NewPoints = NewPoints & uC & "#"
            End If
        Next
        Dim Final As String = Strings.Right(NewPoints, 1)
        If Final = "#" Then
            NewPoints = Strings.Left(NewPoints, Len(NewPoints) - 1)
        End If
        Call Guardian.ObjectChange(Guardian.SelectedOf, 12, NewPoints, True)
        pDRAW.Invalidate()
        pDRAW.Focus()
    End Sub
    ''' <summary>
    ''' Returns True when the position lies within 5 units, inclusive on both axes, of a pair in the
    ''' selected record's list. It resets DrawingEditIndex to -1 and DrawingEditCode to 0 only for
    ''' records whose field 2 is "700".
    ''' </summary>
    Public Function DrawingGetIndex(ByVal xOf As Integer, ByVal yOf As Integer)
        On Error Resume Next
        DrawingGetIndex = False
        If Guardian.SelectedOf <> -1 Then
            Dim Tag() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
            Dim x() As String
            Select Case Tag(2)
                Case "700"
                    x = Split(Tag(10), ",")
                    Dim Code As String = x(0)
                    DrawingEditCode = 0
                    DrawingEditIndex = -1
                    Dim Points As String = Tag(12)
                    ' A list without "#" has a single group and is never hit-tested.
                    If Points.Contains("#") = True Then
                        Tag = Split(Points, "#")
                        Dim I As Long
                        For I = LBound(Tag) To UBound(Tag) Step +1
                            Dim aPoints As String = Tag(I)
                            x = Split(aPoints, ",")
                            Dim aX As Integer = CInt(x(0))
                            Dim aY As Integer = CInt(x(1))
                            Dim bX As Integer = CInt(x(2))
                            Dim bY As Integer = CInt(x(3))
                            ' When field 10 starts with "1010", the second pair is checked before
                            ' the first pair and a hit yields code 2. Example: bX 100 matches xOf
                            ' from 95 to 105.
                            If Code = "1010" Then
                                Select Case xOf
                                    Case bX - 5 To bX + 5
                                        Select Case yOf
                                            Case bY - 5 To bY + 5
                                                DrawingEditIndex = I
                                                DrawingEditCode = 2
                                                ' Exit For leaves the whole loop, so the earliest
                                                ' matching group wins. Within a group, a second-pair
                                                ' hit beats a first-pair hit.
                                                Exit For
                                        End Select

                                End Select
                            End If
                            Select Case xOf
                                Case aX - 5 To aX + 5
                                    Select Case yOf
                                        Case aY - 5 To aY + 5
                                            DrawingEditIndex = I
                                            DrawingEditCode = 1
                                            Exit For
                                    End Select

                            End Select
                        Next
                    End If
                    Select Case DrawingEditIndex
                        Case -1
                            DrawingGetIndex = False
                        Case Else
                            DrawingGetIndex = True
                    End Select
            End Select
        End If
        ' Zoom and repaint run even when nothing is selected or nothing was hit.
        ZoomCreate()
        ZoomUpdate()
        pDRAW.Invalidate()
        pDRAW.Focus()
    End Function
    ''' <summary>
    ''' Builds a ten-value settings string from the draw code and close flag: code 1 with close 0
    ''' gives "1,0,0,0,0,0,0,0,0,0".
    ''' </summary>
    Public Function DrawingDrawSettings()
        On Error Resume Next
        DrawingDrawSettings = CStr(DrawingDrawCode) & "," & CStr(DrawingDrawClose) & ",0,0,0,0,0,0,0,0"
    End Function
    Public Sub DrawGeometryObject()
        On Error Resume Next
        ' Runs only after OpenDrawFile has matched at least one tagged line.
        If DrawGeometryFile = False Then
            MsgBox(mLang.I10590A, vbInformation, Guardian.ApplicationTitle)
            Exit Sub
        End If
        ' The undo point is taken before the new record exists, so undoing removes the whole
        ' insertion.
        Call Guardian.UndoPoint()
        ' The record is built and added as the gallery's Freehand > Add does; the fields below
        ' then make it the drawing.
        DrawGeometryShape = SetSettings(True, Guardian.GenerateIdentity, DrawGeometryType, 10, 10, 60, 60)
        ' Assumes SetSettings appended the record as the last entry of ObjectBase.
        Guardian.SelectedOf = Guardian.ObjectBase.Count - 1
        DrawGeometryOf = CStr(Guardian.SelectedOf)
        UView1.BodyIndex = CInt(DrawGeometryOf)
        Dim X As Integer = CInt(pDRAW.Width / 2)
        Dim Y As Integer = CInt(pDRAW.Height / 2)
        Dim Tag() As String = Split(Guardian.ObjectBase(CInt(DrawGeometryOf)), "|")
        Dim W As Integer = CInt(Val(Tag(6)) / 2)
        Dim H As Integer = CInt(Val(Tag(7)) / 2)
        DrawGeometry = Guardian.ObjectMovePoints(DrawGeometry, 10, 10, 0, 0)
        Dim newTarget As String = Guardian.GenerateIdentity
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.ObjectProperty.Key, newTarget, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 1, 0, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.IndexOf.CodeOf, DrawGeometryType, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.IndexOf.PositionX, 10, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.IndexOf.PositionY, 10, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 10, RoutineCommand(DrawGeometryCode), True)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 1, DrawGeometryFill, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 12, DrawGeometry, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 13, 1, False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), 14, DrawGeometrySettings, True)
        ' Width and height are read only after the image has been rebuilt by DynamicImage.
        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, False)
        ' DrawGeometryOf is a string, so adding 1 is a numeric addition: "3" gives PointBase index
        ' 4, one above the ObjectBase index. Fields 2 and 3 of that entry become the width and
        ' height.
        Tag = Split(Guardian.PointBase(DrawGeometryOf + 1), "|")
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.IndexOf.WidthX, Tag(2), False)
        Call Guardian.ObjectChange(CInt(DrawGeometryOf), Guardian.IndexOf.WidthY, Tag(3), False)
        ' While this timer is enabled, DrawingPointAdd and DrawingPointRemove do nothing.
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' The dialog starts in the folder of FileName when that file exists. Otherwise it starts in
    ''' the Drawings folder under the startup path, or on the Desktop when that folder is missing.
    ''' </summary>
    Public Sub OpenOfDraw(Optional ByVal FileName As String = "")
        On Error Resume Next
        PreventMouse = True
        ' Clearing the flag makes OpenDrawFile build an object only from tags found in the newly
        ' chosen file.
        DrawGeometryFile = False
        Dim FileTitle As String
        FileTitle = System.IO.Path.GetFileName(FileName)
        FileTitle = Strings.Left(FileTitle, Len(FileTitle) - 0)
        Dim dlg As New OpenFileDialog
        With dlg
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Freehand Drawing File|*.efdrw|" &
                      "Freehand Text File|*.txt"
            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileTitle
                Case Else
                    Dim sPath As String = Application.StartupPath & "\Drawings"
                    Select Case System.IO.Directory.Exists(sPath)
                        Case True
                            .InitialDirectory = sPath
                        Case Else
                            .InitialDirectory = Environment.GetFolderPath _
                                (Environment.SpecialFolder.Desktop)
                    End Select
                    .FileName = ""
            End Select
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                OpenDrawFile(.FileName)
                Application.DoEvents()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Scans the file one line at a time. A tag counts only when the same line both starts with the
    ''' opening tag and ends with the closing tag, and the comparison is case-sensitive.
    ''' </summary>
    Private Sub OpenDrawFile(ByVal FileName As String)
        On Error Resume Next
        If System.IO.File.Exists(FileName) = True Then
            GeometryFileName = FileName
            Dim hFile As String = FreeFile()
            FileOpen(CInt(hFile), GeometryFileName, OpenMode.Input)
            Do While Not EOF(CInt(hFile))
                Dim Text As String = LineInput(CInt(hFile))
                ' Blank lines are skipped.
                If Text = "" Then Continue Do
                Dim X As String = Strings.Left(Text, Len("<Description>"))
                If X = "<Description>" Then
                    Dim Y As String = Strings.Right(Text, Len("</Description>"))
                    If Y = "</Description>" Then
                        Text = Replace(Text, "<Description>", "", , , vbBinaryCompare)
                        Text = Replace(Text, "</Description>", "", , , vbBinaryCompare)
                        ' Fields 1 to 4 are used and field 0 is ignored, so a description needs at
                        ' least five "|"-separated fields.
                        Dim z() As String = Split(Text, "|")
                        DrawGeometryFill = z(1)
                        DrawGeometryType = z(2)
                        DrawGeometryCode = z(3)
                        DrawGeometrySettings = z(4)
                        DrawGeometryFile = True
                    End If
                End If
                Dim aX As String = Strings.Left(Text, Len("<Points>"))
                If aX = "<Points>" Then
                    Dim aY As String = Strings.Right(Text, Len("</Points>"))
                    If aY = "</Points>" Then
                        Text = Replace(Text, "<Points>", "", , , vbBinaryCompare)
                        Text = Replace(Text, "</Points>", "", , , vbBinaryCompare)
                        ' The text between the Points tags is stored verbatim as the point list
                        ' that DrawGeometryObject writes to field 12.
                        DrawGeometry = Text
                        DrawGeometryFile = True
                    End If
                End If
                Dim bX As String = Strings.Left(Text, Len("<Region>"))
                If bX = "<Region>" Then
                    Dim bY As String = Strings.Right(Text, Len("</Region>"))
                    ' A Region line without its closing tag ends this line's handling. A complete
                    ' Region line only sets the flag, and its content is discarded.
                    If bY <> "</Region>" Then Continue Do
                    Text = Replace(Text, "<Region>", "", , , vbBinaryCompare)
                    Text = Replace(Text, "</Region>", "", , , vbBinaryCompare)
                    DrawGeometryFile = True
                End If
            Loop
            FileClose(CInt(hFile))
            ' The new drawing is built only after the whole file has been read and closed.
            Select Case DrawGeometryFile
                Case True
                    Call DrawGeometryObject()
            End Select
        End If
        ' TmRelease is started with a 500 ms interval even when the file was missing, unless it is
        ' already running.
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub
End Class
