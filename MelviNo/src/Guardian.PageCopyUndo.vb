' Copies all objects of the current page to a fixed temp file and pastes them back, possibly into
' another page or file, giving pasted objects new keys and rebuilding their link groups from saved
' positions. It also holds helpers that read link groups, a temp file marker, per-page undo
' dispatch, default pens and the composed drawing image. Objects are pipe-separated strings in
' ObjectBase: field 0 is the key, 2 the command, 28 the text, 38 the stack (a comma list of linked
' keys, or "0") and 70 the image. PagePasteContent needs PageCopyContent to have written the temp
' file first, and the undo routines need UndoNew to have run.
Imports System.IO
Imports System.Threading

Partial Module Guardian

#Region "Layers"

    ''' <summary>
    ''' Returns True as soon as any object with command 1700 or 9000 has a stack other than "0",
    ''' meaning at least one such object belongs to a link group; it returns False for an empty
    ''' ObjectBase.
    ''' </summary>
    Function ObjectCheckStack() As Object
        On Error Resume Next
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' OBJECT CHECK STACK
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ObjectCheckStack = False
        Dim ListCount As Int32 = ObjectBase.Count
        If ListCount = 0 Then Exit Function
        Dim BaseList As String
        Dim SplitList As String()
        ' Values
        For Each BaseList In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim MySTACK As String = SplitList(38)
            Dim MyCOMMAND As String = SplitList(2)
            Select Case MyCOMMAND
                Case "1700", "9000"
                    If MySTACK = "0" Then
                    Else
                        ObjectCheckStack = True
                    End If
                Case Else
            End Select
        Next BaseList
    End Function
    ''' <summary>
    ''' Collects the field-28 text of every object whose key occurs as a substring of LinkObject:
    ''' CodeOf 1 takes only command 9000 objects, CodeOf 2 only 1700, and any other code returns
    ''' just vbCrLf.
    ''' </summary>
    Function ObjectGetLinks(LinkObject As String, CodeOf As Int32) As Object
        On Error Resume Next
        Dim ObjectList As String = ""
        Dim SplitList As String()
        ' Values
        For Each BaseList As String In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim KeyOf As String = SplitList(0)
            Dim TextOf As String = SplitList(28)
            Select Case CodeOf
                Case 1
                    Select Case SplitList(2)
                        Case "9000"
                            ' Entries are tab-separated, so keys "A" and "B" with texts "x" and
                            ' "y" build "x<tab>y<tab>" before the trailing tab is trimmed.
                            If LinkObject.Contains(KeyOf) = True Then ObjectList = ObjectList & TextOf & vbTab
                        Case Else
                    End Select
                Case 2
                    Select Case SplitList(2)
                        Case "1700"
                            If LinkObject.Contains(KeyOf) = True Then ObjectList = ObjectList & TextOf & vbTab
                        Case Else
                    End Select
                Case Else
            End Select
        Next BaseList
        ' Check
        Dim ReadEnd As String
        ReadEnd = Right(ObjectList, Len(vbCrLf))
        If ReadEnd = vbCrLf Then
            ObjectList = Left(ObjectList, Len(ObjectList) - Len(vbCrLf))
        End If
        ReadEnd = Right(ObjectList, Len(vbTab))
        If ReadEnd = vbTab Then
            ObjectList = Left(ObjectList, Len(ObjectList) - Len(vbTab))
        End If
        ' End
        Return String.Concat(ObjectList, vbCrLf)
    End Function
    ''' <summary>
    ''' Builds a key list from the objects whose keys occur in LinkObject: command 9000 keys for
    ''' CodeOf 1 and comma-separated command 1700 keys for CodeOf 2, with any trailing comma trimmed
    ''' and vbCrLf appended.
    ''' </summary>
    Function ObjectSeparateLinks(LinkObject As String, CodeOf As Int32) As Object
        On Error Resume Next
        Dim ObjectList As String = ""
        Dim SplitList As String()
        Dim GetLink As Boolean
        ' Values
        For Each BaseList As String In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim KeyOf As String = SplitList(0)
            GetLink = LinkObject.Contains(KeyOf)
            If GetLink = True Then
                Select Case CodeOf
                    Case 1
                        Select Case SplitList(2)
                            Case "9000"
                                ' Keys for code 1 are joined with no separator, so two matches "A"
                                ' and "B" give "AB".
                                ObjectList = ObjectList & KeyOf
                            Case Else
                        End Select
                    Case 2
                        Select Case SplitList(2)
                            Case "1700"
                                ObjectList = ObjectList & KeyOf & ","
                            Case Else
                        End Select
                    Case Else
                End Select
            End If
        Next BaseList
        ' Check
        Dim ReadEnd As String
        ReadEnd = Right(ObjectList, Len(","))
        If ReadEnd = "," Then
            ObjectList = Left(ObjectList, Len(ObjectList) - Len(","))
        End If
        ' End
        Return String.Concat(ObjectList, vbCrLf)
    End Function

#End Region

#Region "Page Copy"

    Sub PageCopyContent()
        On Error Resume Next
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' PAGE COPY PAGE CONTENT
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim ListCount As Int32
        Const PathFileY As Boolean = True
        ' Create Dynamic Temp File
        ListCount = ObjectBase.Count
        If ListCount = 0 Then Exit Sub
        ' GetTempPath already ends in a backslash, so the concatenation yields a doubled backslash
        ' that the Replace below collapses; PagePasteContent builds the same path the same way.
        Dim StreamPath As String = String.Concat(System.IO.Path.GetTempPath, "\PCC456F.dat")
        Dim FullStream As String
        StreamPath = Replace(StreamPath, "\\", "\")
        ' The old file is deleted first because OpenOrCreate does not truncate, and a longer
        ' earlier copy would otherwise leave stale lines after the new text.
        If File.Exists(StreamPath) = PathFileY Then
            File.Delete(StreamPath)
        End If
        FullStream = ""
        ' FILE COMMAND
        FullStream = String.Concat(FullStream, "ABC456F<Value>", CommandFileName, "</Value>" & vbCrLf)
        FullStream &= "ACC456F<Value>" & frmMain.PageIndex & "</Value>" & vbCrLf
        ' OBJECT LIST
        For Each BaseList As String In ObjectBase
            ' Line breaks inside an object would split its record across lines, so they are stored
            ' as {BR} and restored on paste.
            Dim TextOf As String = Replace(BaseList, vbCrLf, "{BR}")
            FullStream = String.Concat(FullStream, "PCC456F<Value>", TextOf, "</Value>" & vbCrLf)
        Next BaseList
        ' LINK LIST
        Dim LinkStack As New Collection
        Dim SplitList As String()
        For Each BaseList As String In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim KeyOf As String = SplitList(0)
            Dim CodeOf As String = SplitList(38)
            ' For each object, the positions of every object whose stack contains this key;
            ' members of one group produce the same list.
            Dim CreateLink As String = PageCopyGetLinks(KeyOf)
            If CreateLink = "" Then Continue For
            ' The list is also the collection key, so a repeated list raises a duplicate-key error
            ' that On Error Resume Next skips, and each distinct group is written only once.
            LinkStack.Add(CreateLink, CreateLink)
        Next BaseList
        ' Check Links
        If LinkStack.Count = 0 Then GoTo WriteFullStream
        For Each LinkOf As String In LinkStack
            FullStream = String.Concat(FullStream, "LIN456F<Value>", LinkOf, "</Value>" & vbCrLf)
        Next LinkOf
        ' Write
WriteFullStream:
        Using FileOf As New FileStream(StreamPath, FileMode.OpenOrCreate, FileAccess.Write, FileShare.Write, 4096, FileOptions.None)
            Using WriteOf As New System.IO.StreamWriter(FileOf, System.Text.Encoding.UTF8) ' AUTO(Encoding.Default, Encoding.UTF8, Encoding.UTF32)
                FileOf.Seek(0, SeekOrigin.Begin)
                WriteOf.Write(FullStream)
                WriteOf.Close()
            End Using
            FileOf.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns a comma list of the positions of all objects whose stack is not "0" and contains
    ''' KeyOf; for example, with stacks "0", "K1,K2", "K1,K2" and KeyOf "K1" it returns "1,2".
    ''' </summary>
    Private Function PageCopyGetLinks(KeyOf As String) As Object
        On Error Resume Next
        Dim ObjectList As String = ""
        Dim SplitList As String()
        Dim XA As Int32 = 0
        Const ReadTrueY As Boolean = True
        ' Values
        For Each BaseList As String In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim CodeOf As String = SplitList(38)
            Select Case CodeOf
                Case "0"
                    ' The counter still advances for skipped objects, keeping XA equal to the
                    ' object's position in ObjectBase.
                    GoTo JumpNext
                Case Else
            End Select
            ' Contains is a substring test on the whole stack text, not a comparison of single
            ' keys.
            Dim CheckKey As Boolean = CodeOf.Contains(KeyOf)
            Select Case CheckKey
                Case ReadTrueY
                    ObjectList = ObjectList & CStr(XA) & ","
                Case Else
            End Select
JumpNext:
            XA = XA + 1
        Next BaseList
        ' Check
        Dim ReadEnd As String
        ReadEnd = Right(ObjectList, Len(","))
        If ReadEnd = "," Then
            ObjectList = Left(ObjectList, Len(ObjectList) - Len(","))
        End If
        ' End
        Return ObjectList
    End Function
    ''' <summary>
    ''' Reads the temp file, refuses a paste onto the same page of the same file, then appends the
    ''' copied objects after the existing ones with new keys and rebuilt links, recording an undo
    ''' point first.
    ''' </summary>
    Sub PagePasteContent(ContentIndex As Int32, ContentFileName As String)
        On Error Resume Next
        Const PathFileY As Boolean = True
        Dim FullStream As String
        Dim StreamPath As String = String.Concat(System.IO.Path.GetTempPath, "\PCC456F.dat")
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' PAGE PASTE PAGE CONTENT
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        StreamPath = Replace(StreamPath, "\\", "\")
        Select Case File.Exists(StreamPath)
            Case PathFileY
            Case Else
                Exit Sub
        End Select
        ' Read
        Using FileOf As New FileStream(StreamPath, FileMode.Open, FileAccess.Read, FileShare.Read, 4096, FileOptions.None)
            Using ReadOf As New StreamReader(FileOf, System.Text.Encoding.Default) ' AUTO(Encoding.Default, Encoding.UTF8, Encoding.UTF32)
                FileOf.Seek(0, SeekOrigin.Begin)
                FullStream = ReadOf.ReadToEnd
                ReadOf.Close()
            End Using
            FileOf.Close()
        End Using
        ' A missing file exits above and an empty one exits here, so nothing changes and no undo
        ' point is taken.
        If FullStream = "" Then Exit Sub
        Dim PageContentBase As New Collection
        Dim LinkContentBase As New Collection
        Dim SplitImagePath As String
        Dim SplitCommandPage As String

        ' Translate File
        Dim SplitList As String()
        SplitImagePath = ""
        SplitCommandPage = ""
        For Each BaseList As String In Split(FullStream, vbCrLf)
            If BaseList = "" Then Continue For
            ' Splitting on "<Value>" leaves the tag in element 0 and "text</Value>" in element 1.
            Dim getList As String() = Split(BaseList, "<Value>")
            Select Case getList(0)
                Case "ABC456F"
                    SplitList = Split(getList(1), "</Value>")
                    SplitImagePath = SplitList(0)
                Case "ACC456F"
                    SplitList = Split(getList(1), "</Value>")
                    SplitCommandPage = SplitList(0)
                Case "PCC456F"
                    SplitList = Split(getList(1), "</Value>")
                    Dim ReadString As String = SplitList(0)
                    Dim TextOf As String = Replace(ReadString, "{BR}", vbCrLf)
                    PageContentBase.Add(TextOf)
                Case "LIN456F"
                    SplitList = Split(getList(1), "</Value>")
                    Dim KeyOf As String = SplitList(0)
                    LinkContentBase.Add(KeyOf)
                Case Else
            End Select
        Next BaseList

        ' The copy is rejected only when both the stored file name and the stored page index match
        ' the paste target.
        Select Case ContentFileName
            Case SplitImagePath
                Select Case ContentIndex
                    Case CInt(SplitCommandPage)
                        MsgBox(mLang.I10680A, MsgBoxStyle.Information, ApplicationTitle)
                        Exit Sub
                End Select
        End Select

        Dim ReadCount As Int32 = PageContentBase.Count
        If ReadCount = 0 Then
            MsgBox(mLang.I10690A, MsgBoxStyle.Information, ApplicationTitle)
            Exit Sub
        End If

        ' The undo point is taken before ObjectBase is touched, so an undo returns to the page as
        ' it was before the paste.
        UndoPoint()

        Dim ObjectStack As New Collection
        For Each BaseList As String In ObjectBase
            ObjectStack.Add(BaseList)
        Next BaseList
        ' The existing objects are set aside and ObjectBase briefly holds only the pasted ones, so
        ' the positions saved at copy time and the position XA in PagePasteCorrect address the
        ' pasted objects.
        ObjectBase.Clear()
        For Each BaseList As String In PageContentBase
            ObjectBase.Add(BaseList)
        Next BaseList

        ActivateDrawSurround = False
        SurroundProjectCheck(ObjectBase)
        RemoveDuplicates(ObjectBase)
        PagePasteCorrect(PageContentBase, LinkContentBase)

        ' The corrected pasted objects are saved, then the original objects are restored and the
        ' pasted ones appended after them.
        Dim LastStack As New Collection
        For Each BaseList As String In ObjectBase
            LastStack.Add(BaseList)
        Next BaseList

        ObjectBase.Clear()
        For Each BaseList As String In ObjectStack
            ObjectBase.Add(BaseList)
        Next BaseList
        For Each BaseList As String In LastStack
            ObjectBase.Add(BaseList)
        Next BaseList

        ' Selects the last appended object.
        SelectedOf = ObjectBase.Count - 1
        ChangesOf = True
        UpdateChanges(Require.ObjectModify)
    End Sub
    ''' <summary>
    ''' Gives the pasted object at each position a new key, resets its stack to "0" and reloads its
    ''' image and form controls, then rebuilds each saved link group from positions.
    ''' </summary>
    Private Sub PagePasteCorrect(PageContentBase As Collection, LinkContentBase As Collection)
        On Error Resume Next
        Dim XA As Int32 = 0
        XA = 0
        Dim SplitList As String()
        For Each BaseList As String In PageContentBase
            SplitList = Split(BaseList, "|")
            Dim KeyOf As String = GenerateIdentity()
            ' The short pause sits between successive GenerateIdentity calls, one per pasted
            ' object.
            Thread.Sleep(10)
            ObjectChange(XA, ObjectProperty.Key, KeyOf, False)
            ' Every stack is first reset to "0", so only groups listed in LinkContentBase are
            ' linked again afterwards.
            ObjectChange(XA, ObjectProperty.Stack, "0", False)
            Dim GetImage As String() = Split(BaseList, "|") ' AUTO CORRECT
            ' The image and controls are loaded from the copied string under the new key.
            ImageAdd(KeyOf, GetImage(70))
            FormControlsHandle(BaseList, True)
            XA = XA + 1
        Next BaseList
        If LinkContentBase.Count = 0 Then Exit Sub
        For Each LinkOf As String In LinkContentBase
            PageCopySetLinks(LinkOf)
        Next LinkOf
    End Sub
    ''' <summary>
    ''' Turns a comma list of positions such as "1,2" into the current keys of those objects, for
    ''' example "N1,N2", and writes that key list as the stack of every listed object.
    ''' </summary>
    Private Sub PageCopySetLinks(StringOf As String)
        On Error Resume Next
        Dim SaveData As String = ""
        Dim SplitString As String = StringOf
        Dim SplitList As String() = Split(SplitString, ",")
        Dim SplitOK As String()
        ' The first pass only reads keys; they must all be collected before any stack is written,
        ' because each member receives the full list.
        For XA As Int32 = 0 To UBound(SplitList)
            Dim GetValue As Int32 = CInt(SplitList(XA))
            Dim ObjectOf As String = ObjectBase(GetValue)
            SplitOK = Split(ObjectOf, "|")
            Dim KeyOf As String = SplitOK(ObjectProperty.Key)
            SaveData = String.Concat(SaveData, SplitOK(ObjectProperty.Key), ",")
        Next XA
        Dim ReadEnd As String
        ReadEnd = Right(SaveData, Len(","))
        If ReadEnd = "," Then
            SaveData = Left(SaveData, Len(SaveData) - Len(","))
        End If
        SplitList = Split(SplitString, ",")
        For XA As Int32 = 0 To UBound(SplitList)
            Dim GetValue As Int32 = CInt(SplitList(XA))
            ObjectChange(GetValue, ObjectProperty.Stack, SaveData, False)
        Next XA
    End Sub

#End Region

#Region "File Handle"

    ''' <summary>
    ''' GetTempFileName creates a new empty file; it is reopened with Create and deleted, leaving
    ''' ApplicationTempFile holding only a fresh, currently unused path.
    ''' </summary>
    Sub TempFileCreate()
        On Error Resume Next
        ApplicationTempFile = Path.GetTempFileName()
        Dim FileKey As New FileStream(ApplicationTempFile, FileMode.Create)
        FileKey.Close()
        TempFileDelete()
    End Sub
    Sub TempFileDelete()
        On Error Resume Next
        Const PathFileY As Boolean = True
        Select Case File.Exists(ApplicationTempFile)
            Case PathFileY
                File.Delete(ApplicationTempFile)
            Case Else
        End Select
    End Sub

#End Region

#Region "Undo Handle"

    ''' <summary>
    ''' Creates one UndoSystem per page, six in all: page 0 follows ObjectBase and pages 1 to 5
    ''' follow Page01Base to Page05Base, each recording an initial point.
    ''' </summary>
    Sub UndoNew()
        On Error Resume Next
        UndoBase01 = New UndoSystem
        UndoBase01.UndoArrayList = ObjectBase
        UndoBase01.UndoPoint()
        UndoBase02 = New UndoSystem
        UndoBase02.UndoArrayList = Page01Base
        UndoBase02.UndoPoint()
        UndoBase03 = New UndoSystem
        UndoBase03.UndoArrayList = Page02Base
        UndoBase03.UndoPoint()
        UndoBase04 = New UndoSystem
        UndoBase04.UndoArrayList = Page03Base
        UndoBase04.UndoPoint()
        UndoBase05 = New UndoSystem
        UndoBase05.UndoArrayList = Page04Base
        UndoBase05.UndoPoint()
        UndoBase06 = New UndoSystem
        UndoBase06.UndoArrayList = Page05Base
        UndoBase06.UndoPoint()
    End Sub
    ''' <summary>
    ''' Records a point only in the undo object of the page shown; a PageIndex outside 0 to 5
    ''' records nothing.
    ''' </summary>
    Sub UndoPoint()
        On Error Resume Next
        Select Case frmMain.PageIndex
            Case 0
                UndoBase01.UndoPoint()
            Case 1
                UndoBase02.UndoPoint()
            Case 2
                UndoBase03.UndoPoint()
            Case 3
                UndoBase04.UndoPoint()
            Case 4
                UndoBase05.UndoPoint()
            Case 5
                UndoBase06.UndoPoint()
        End Select
    End Sub
    ''' <summary>
    ''' Points the current page's undo object at ObjectBase, calls its UndoCreate, and then rebuilds
    ''' images, form controls and drawing state from whatever ObjectBase holds afterwards.
    ''' </summary>
    Sub UndoCreate()
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Select Case frmMain.PageIndex
            Case 0
                UndoBase01.UndoArrayList = ObjectBase
                UndoBase01.UndoCreate()
            Case 1
                UndoBase02.UndoArrayList = ObjectBase
                UndoBase02.UndoCreate()
            Case 2
                UndoBase03.UndoArrayList = ObjectBase
                UndoBase03.UndoCreate()
            Case 3
                UndoBase04.UndoArrayList = ObjectBase
                UndoBase04.UndoCreate()
            Case 4
                UndoBase05.UndoArrayList = ObjectBase
                UndoBase05.UndoCreate()
            Case 5
                UndoBase06.UndoArrayList = ObjectBase
                UndoBase06.UndoCreate()
        End Select
        ' LOADING IMAGES
        CheckBase.Clear()
        CheckOfObject(False)
        frmMain.GraphicsUpdate()
        ' Moves the stored mouse position to -999, away from any object on the drawing surface.
        frmMain.DrawingMouseX = -999
        frmMain.DrawingMouseY = -999
        ' All controls are removed before each object adds its own again below, which avoids
        ' duplicates.
        frmMain.pDRAW.Controls.Clear()
        Dim SplitList As String()
        For Each BaseList As String In ObjectBase
            SplitList = Split(BaseList, "|")
            Dim KeyOf As String = SplitList(0)
            ' The old image entry is removed first so ImageAdd can store the image again under the
            ' same key.
            If ImageBase.Contains(KeyOf) = True Then
                ImageBase.Remove(KeyOf)
            End If
            ImageAdd(KeyOf, SplitList(70))
            FormControlsHandle(BaseList, True)
        Next BaseList
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Color Create"

    ''' <summary>
    ''' Creates the shared pen set: every pen is one pixel wide, mid-grey at alpha 80, except
    ''' SmoothColor, which is opaque white.
    ''' </summary>
    Sub ColorSetup()
        On Error Resume Next
        xColor = New cColor
        xColor.ObjectColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.ObjectFade = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.ObjectFrame = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.EdgeColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.ShadowColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.SmoothColor = New Pen(Color.FromArgb(255, 255, 255, 255), 1)
        xColor.FontColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.FontFade = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.FontFrame = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.BlendAColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.BlendBColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.BlendCColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.GlowColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
        xColor.ReflectColor = New Pen(Color.FromArgb(80, 120, 120, 120), 1)
    End Sub

#End Region

#Region "Draw Handle"

    ''' <summary>
    ''' Draws into DynamicBitmap, sized to Obj's Width and Height: optional surround shapes, then
    ''' WorldBitmap stretched to that size, then DrawResults with the point and index flags.
    ''' </summary>
    Function DynamicImage(Obj As Object, ShowPoint As Boolean, ShowIndex As Boolean, CanZoom As Boolean) As Image
        On Error Resume Next
        frmMain.pDRAW.BackColor = Color.Transparent
        Dim getWidth As Int32 = Obj.Width
        Dim getHeight As Int32 = Obj.Height
        DynamicBitmap = New Bitmap(getWidth, getHeight)
        Dim GraphicsOf As Graphics
        Dim SaveTrans As Boolean = frmMain.SaveAsTransparentToolStripMenuItem.Checked
        GraphicsOf = Graphics.FromImage(DynamicBitmap)
        Select Case frmMain.PageIndex
            Case 0
                GraphicsOf.Clear(BackColorPage1.Color)
            Case 1
                GraphicsOf.Clear(BackColorPage2.Color)
            Case 2
                GraphicsOf.Clear(BackColorPage3.Color)
            Case 3
                GraphicsOf.Clear(BackColorPage4.Color)
            Case 4
                GraphicsOf.Clear(BackColorPage5.Color)
            Case 5
                GraphicsOf.Clear(BackColorPage6.Color)
        End Select
        ' This clear follows the page-colour clear, so areas with nothing drawn are transparent in
        ' the result.
        GraphicsOf.Clear(Color.Transparent)
        ' The surround shapes are drawn only when ActivateDrawSurround is set; PagePasteContent
        ' clears that flag before its checks.
        Select Case ActivateDrawSurround
            Case True
                DrawShapesSurround(GraphicsOf, False)
        End Select
        GraphicsOf.DrawImage(WorldBitmap, 0, 0, getWidth, getHeight)
        DrawResults(GraphicsOf, ShowPoint, ShowIndex)
        GraphicsOf.Dispose()
        ' Image Zoom
        frmMain.ZoomCreate()
        Return DynamicBitmap
    End Function

#End Region

End Module
