''' <summary>
''' Keeps an undo history for the drawing as text snapshots and rolls it back one step at a time.
''' UndoPoint turns the entries of UndoArrayList, the drawing surface size and the six page
''' background colours into one tagged string and pushes it onto ReadBase, skipping a state already
''' stored. UndoCreate takes the snapshot at UndoIndex, refills UndoArrayList, and restores the size
''' and the current page's colour. It then drops that snapshot and steps UndoIndex back. Both share
''' the UndoBusy flag so neither runs while the other is in progress, and both carry on past runtime
''' errors with On Error Resume Next.
''' </summary>
Public Class UndoSystem
    Dim UndoBusy As Boolean = False
    ''' <summary>
    ''' Live list whose entries are written into each snapshot; on undo it is cleared and refilled
    ''' from the snapshot being restored.
    ''' </summary>
    Public UndoArrayList As ArrayList
    Dim SeekPoint As Long = 0
    ''' <summary>
    ''' Stack of snapshot strings, each added under itself as key; the VB Collection is 1-based, so
    ''' the newest snapshot sits at position Count.
    ''' </summary>
    Dim ReadBase As New Collection
    ''' <summary>
    ''' Position in ReadBase of the snapshot the next undo restores; UndoPoint raises it for each
    ''' new snapshot and UndoCreate lowers it after removing one, so with three snapshots it is 3
    ''' and one undo leaves 2.
    ''' </summary>
    Dim UndoIndex As Integer = 0
    Sub UndoPoint()
        On Error Resume Next
        Dim LocalStr As String
        Dim Count As Integer
        ' UndoBusy blocks re-entry while a snapshot or an undo is in progress.
        Select Case UndoBusy
            Case True : Exit Sub
            Case False : UndoBusy = True
        End Select
        ' The snapshot is a flat tagged string: the list entries first, then a PSD record with
        ' width and height, then one BCn,R,G,B record per page colour, e.g.
        ' <UNITEM><Value>PSD,800,600</Value>...</UNITEM>.
        LocalStr = "<UNITEM>"
        Count = UndoArrayList.Count
        If Count = 0 Then
        Else
            For Each FL As String In UndoArrayList
                LocalStr = LocalStr & "<Value>" & FL & "</Value>"
            Next
        End If
        LocalStr = LocalStr & "<Value>" & "PSD," & frmMain.pDRAW.Width & "," & frmMain.pDRAW.Height & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC1," & BackColorPage1.Color.R & "," & BackColorPage1.Color.G & "," & BackColorPage1.Color.B & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC2," & BackColorPage2.Color.R & "," & BackColorPage2.Color.G & "," & BackColorPage2.Color.B & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC3," & BackColorPage3.Color.R & "," & BackColorPage3.Color.G & "," & BackColorPage3.Color.B & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC4," & BackColorPage4.Color.R & "," & BackColorPage4.Color.G & "," & BackColorPage4.Color.B & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC5," & BackColorPage5.Color.R & "," & BackColorPage5.Color.G & "," & BackColorPage5.Color.B & "</Value>"
        LocalStr = LocalStr & "<Value>" & "BC6," & BackColorPage6.Color.R & "," & BackColorPage6.Color.G & "," & BackColorPage6.Color.B & "</Value>"
        LocalStr = LocalStr & "</UNITEM>"
        ' Because the whole string is its own key, a state identical to any stored snapshot, not
        ' only the newest, is not stored again; this also keeps Add from failing on a duplicate
        ' key.
        Select Case ReadBase.Contains(LocalStr)
            Case True
                'Dont Add
            Case False
                ReadBase.Add(LocalStr, LocalStr)
                UndoIndex += 1
        End Select
        UndoBusy = False
    End Sub
    Sub UndoCreate()
        On Error Resume Next
        Dim Count As Integer
        Dim Temp As String
        Dim FindStartBitsRange As String
        Dim LocalStr As String
        Dim WorkArray() As String
        Dim ExtractArray() As String
        Count = ReadBase.Count
        ' With no snapshots, or with UndoIndex at zero below, there is nothing to undo and the
        ' drawing is left untouched.
        Select Case Count
            Case 0 : UndoBusy = False : Exit Sub
            Case Else
        End Select
        Select Case UndoIndex
            Case Is < 0 : UndoIndex = 0
        End Select
        Select Case UndoIndex
            Case 0 : UndoBusy = False : Exit Sub
            Case Else
        End Select
        Select Case UndoBusy
            Case True : Exit Sub
            Case False : UndoBusy = True
        End Select
        ' Reads the snapshot at UndoIndex; as long as every added snapshot raised UndoIndex, this
        ' is the most recent one.
        Temp = ReadBase(UndoIndex)
        Select Case Temp
            Case ""
                UndoBusy = False
                Exit Sub
        End Select
        Cursor.Current = Cursors.WaitCursor
        FindStartBitsRange = Left(Temp, Len("<UNITEM>"))
        ' Only a string wrapped in both markers is restored; otherwise the entry stays in ReadBase
        ' and UndoIndex is unchanged, so the next undo meets the same entry.
        If FindStartBitsRange = "<UNITEM>" Then
            FindStartBitsRange = Right(Temp, Len("</UNITEM>"))
            If FindStartBitsRange = "</UNITEM>" Then
                Temp = Left(Temp, Len(Temp) - Len("</UNITEM>"))
                Temp = Right(Temp, Len(Temp) - Len("<UNITEM>"))
                ' Width and height start at the current size, so a snapshot without a PSD record
                ' causes no resize.
                Dim RestoreWidth As Integer = frmMain.pDRAW.Width
                Dim RestoreHeight As Integer = frmMain.pDRAW.Height
                UndoArrayList.Clear()
                ' Splitting on the closing tag leaves a trailing empty piece, which Case "" skips;
                ' every other piece has the form <Value>text, so index 1 of the next split is the
                ' text.
                WorkArray = Split(Temp, "</Value>", -1)
                For SeekIndex As Long = 0 To UBound(WorkArray)
                    LocalStr = WorkArray(SeekIndex)
                    Select Case LocalStr
                        Case ""
                        Case Else
                            ExtractArray = Split(LocalStr, "<Value>")

                            Dim ItemText As String = ExtractArray(1)
                            ' Only entries that begin with # go back into UndoArrayList.
                            Select Case Left(ItemText, 1)
                                Case "#"
                                    UndoArrayList.Add(ItemText)
                            End Select
                            Select Case Left(ItemText, 4)
                                Case "PSD,"
                                    Dim ItemParts() As String = Split(ItemText, ",")
                                    RestoreWidth = ItemParts(1)
                                    RestoreHeight = ItemParts(2)
                                ' A page colour record is applied only when it belongs to the page
                                ' being shown, PageIndex 0 to 5 for BC1 to BC6; e.g. BC3,10,20,30
                                ' with PageIndex 2 replaces BackColorPage3 with an opaque pen of
                                ' RGB 10,20,30, and the other five records are ignored.
                                Case "BC1,"
                                    Select Case frmMain.PageIndex
                                        Case 0
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage1.Dispose()
                                            BackColorPage1 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                                Case "BC2,"
                                    Select Case frmMain.PageIndex
                                        Case 1
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage2.Dispose()
                                            BackColorPage2 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                                Case "BC3,"
                                    Select Case frmMain.PageIndex
                                        Case 2
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage3.Dispose()
                                            BackColorPage3 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                                Case "BC4,"
                                    Select Case frmMain.PageIndex
                                        Case 3
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage4.Dispose()
                                            BackColorPage4 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                                Case "BC5,"
                                    Select Case frmMain.PageIndex
                                        Case 4
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage5.Dispose()
                                            BackColorPage5 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                                Case "BC6,"
                                    Select Case frmMain.PageIndex
                                        Case 5
                                            Dim ItemParts() As String = Split(ItemText, ",")
                                            BackColorPage6.Dispose()
                                            BackColorPage6 = New Pen(Color.FromArgb(255, ItemParts(1), ItemParts(2), ItemParts(3)))
                                    End Select
                            End Select
                    End Select
                Next
                ' The surface is resized and PaperUpdate called only when width or height differs
                ' from the snapshot; e.g. a stored 800,600 against a current 800,500 sets both
                ' values.
                Dim sizeChange As Boolean = False
                Select Case RestoreWidth
                    Case frmMain.pDRAW.Width
                    Case Else : sizeChange = True
                End Select
                Select Case RestoreHeight
                    Case frmMain.pDRAW.Height
                    Case Else : sizeChange = True
                End Select
                Select Case sizeChange
                    Case True
                        frmMain.pDRAW.Width = RestoreWidth
                        frmMain.pDRAW.Height = RestoreHeight
                        frmMain.PaperUpdate()
                End Select
                ' The restored snapshot is removed and UndoIndex moved back by one, so the
                ' following undo takes the snapshot before it; CreateWorld and UpdateChanges then
                ' run with the restored state.
                ReadBase.Remove(UndoIndex)
                UndoIndex -= 1
                CreateWorld(frmMain.pDRAW, True)
                UpdateChanges(Require.ObjectModify)
            End If
        End If
        ' Reached both after a restore and after a rejected entry, so in either case the busy flag
        ' and the wait cursor are cleared here.
        UndoBusy = False
        Cursor.Current = Cursors.Default
    End Sub
End Class
