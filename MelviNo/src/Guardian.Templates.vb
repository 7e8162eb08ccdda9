' Builds the template lists behind the template panel from folders on disk. TemplatesPostedAdd
' turns each group folder into one icon entry, TemplatesFiles loads the .xd4 files of one folder
' through TemplatesLibrary, and TemplatesSearch copies matching TemplatesBase records into
' TemplatesEngine and TemplatesLayout through GetTemplatesPoint before refreshing the panel. The
' routines share module-level collections whose records are "|"-separated strings with the shown
' name in the second field, and GetTemplatesPoint takes the image at the same position in
' TemplatesImages. DirectoryGroupOpen reads Group.txt into DirectoryGroup, which
' TemplatesPostedAdd uses as a filter. Each routine runs under On Error Resume Next, so a failing
' statement is passed over and the routine goes on.
Imports System.Drawing.Imaging.ImageFormat

Partial Module Guardian

    ''' <summary>
    ''' Rebuilds every template list from the group folders in DirectoryOf, one entry per folder
    ''' that passes the filters, with icons and engine records sorted by shown name.
    ''' </summary>
    Sub TemplatesPostedAdd(ByVal DirectoryOf As Collection)
        Dim XdCount As Integer
        Dim GroupName, GroupPath As String
        Dim BitmapOf As Bitmap
        Dim TemplateValue As String
        Dim GroupCount As Integer

        On Error Resume Next
        ' All five collections are cleared first, so a call replaces earlier results;
        ' TemplatesGroup is left empty here.
        TemplatesImages.Clear()
        TemplatesEngine.Clear()
        TemplatesLayout.Clear()
        TemplatesBase.Clear()
        TemplatesGroup.Clear()

        TemplatesEmptyIndex = 0
        TemplatesEmptyCheck = ""
        ' This name is later compared against upper-cased file names after being upper-cased too,
        ' so its own casing does not matter.
        TemplatesEmptyName = "Empty Project"

        For Each DirectoryItem As String In DirectoryOf
            If System.IO.Directory.Exists(DirectoryItem) = True Then
                XdCount = XdCount + 1

                '# Group Path
                GroupName = System.IO.Path.GetFileName(DirectoryItem)

                BitmapOf = New Bitmap(My.Resources.TM02K, TemplatesIconSize, TemplatesIconSize)
                '# Directory Of Group
                If DirectoryGroup.Count = 0 Then
                Else
                    ' DirectoryGroup is keyed by the names read from Group.txt, and Collection key
                    ' lookup ignores case, so "trees" admits a folder named "Trees"; an empty
                    ' DirectoryGroup lets every folder through.
                    If DirectoryGroup.Contains(GroupName) = True Then
                    Else
                        Continue For
                    End If
                End If

                ' Folder names are compared in lower case, so case is ignored; a known name is
                ' replaced by the text in the matching K... or TO1690A value, and any other folder
                ' keeps its own name.
                Select Case LCase(GroupName)
                    Case LCase("Konfirmation")
                        ' A "Konfirmation" folder is kept only when the language file is
                        ' "Danish.txt", and its name is not replaced.
                        If LanguagesFile = "Danish.txt" Then
                        Else
                            Continue For
                        End If
                    Case LCase("Trees")
                        GroupName = K10040A
                    Case LCase("Birthdays")
                        GroupName = K10050A
                    Case LCase("Christmas")
                        GroupName = K10060A
                    Case LCase("Holidays")
                        GroupName = K10070A
                    Case LCase("Other")
                        GroupName = K10080A
                    Case LCase("Special Days")
                        GroupName = K10090A
                    Case LCase("eCards")
                        GroupName = K10100A
                    Case LCase("Table Card")
                        GroupName = K10110A
                    Case LCase("Wedding")
                        GroupName = K10120A
                    Case LCase("Easter")
                        GroupName = K10130A
                    Case LCase("Animals")
                        GroupName = K10140A
                    Case LCase("Balloons")
                        GroupName = K10150A
                    Case LCase("Fruit")
                        GroupName = K10160A
                    Case LCase("Background")
                        GroupName = K10170A
                    Case LCase("Scenario")
                        GroupName = K10180A
                    Case LCase("Tutorial")
                        GroupName = K10190A
                    Case LCase("Cartoon")
                        GroupName = K10200A
                    Case LCase("Gallery")
                        GroupName = K10210A
                    Case LCase("Names")
                        GroupName = K10220A
                    Case LCase("Valentine's Day")
                        GroupName = K10230A
                    Case LCase("Flower Card")
                        GroupName = K10240A
                    Case LCase("Greetings")
                        GroupName = K10250A
                    Case LCase("Invitations")
                        GroupName = K10260A
                    Case LCase("+1 Birthday Greetings")
                        GroupName = K10270A
                    Case LCase("+1 Birthday Invitations")
                        GroupName = K10280A
                    Case LCase("+13 Birthday Greetings")
                        GroupName = K10290A
                    Case LCase("+13 Birthday Invitations")
                        GroupName = K10300A
                    Case LCase("Fish")
                        GroupName = K10310A
                    Case LCase("Birds")
                        GroupName = K10320A
                    Case LCase("Freehand")
                        GroupName = K10370A
                    Case LCase("Letterhead")
                        GroupName = TO1690A
                End Select

                ' The Contains check is case-sensitive while Replace ignores case, so "Letterhead
                ' Blue" becomes TO1690A followed by " Blue", but "letterhead blue" is left as it
                ' is.
                If GroupName.Contains("Letterhead") = True Then
                    GroupName = Replace(GroupName, "Letterhead", TO1690A, , , CompareMethod.Text)
                Else
                End If

                If TemplatesShowMediaImage = True Then
                Else
                    BitmapOf = New Bitmap(My.Resources.TM02K, TemplatesIconSize, TemplatesIconSize)
                End If

                GroupCount = 0
                GroupPath = ""
                ' A three-letter extension pattern can also return files whose extension only
                ' begins with "xd4", so the last four characters are checked again; GroupPath ends
                ' up holding the last file counted.
                For Each FileName As String In System.IO.Directory.GetFiles(DirectoryItem & "\", "*.xd4", IO.SearchOption.TopDirectoryOnly)
                    Select Case Right(UCase(FileName), 4)
                        Case UCase(".xd4")
                            GroupPath = System.IO.Path.GetFileName(FileName)
                            GroupCount = GroupCount + 1
                    End Select
                Next
                ' A folder with no .xd4 file is dropped, and so is one whose single file has
                ' TemplatesEmptyName in its name; with two or more files the folder is kept
                ' whatever they are called.
                Select Case GroupCount
                    Case 0
                        Continue For
                    Case 1
                        Select Case UCase(GroupPath).Contains(UCase(TemplatesEmptyName))
                            Case True
                                Continue For
                        End Select
                        BitmapOf = New Bitmap(My.Resources.TM02K, TemplatesIconSize, TemplatesIconSize)
                End Select

                '# ImageOf
                TemplateValue = ImageGetString(BitmapOf, Png)

                '# Templates
                TemplatesImages.Add(GroupName & "<ImageOf>" & TemplateValue)

                '# TemplatesSave
                TemplatesEngine.Add("<Directory>" & DirectoryItem & "|" & GroupName & "|" & TemplatesIconSize & "|" & TemplatesIconSize & "|" & "")
                ' TemplatesEngine and TemplatesBase get the same record: folder path behind
                ' "<Directory>", shown name, icon size twice, and an empty fifth field.
                ' TemplatesImages holds name and encoded icon in one string so both sort together
                ' below.
                TemplatesBase.Add("<Directory>" & DirectoryItem & "|" & GroupName & "|" & TemplatesIconSize & "|" & TemplatesIconSize & "|" & "")
            End If
        Next

        Dim Arrayer As New ArrayList
        Dim ArrayerPart() As String


        Arrayer.Clear()
        ' Each image string starts with the group name, so sorting whole strings orders the icons
        ' by name; they are then decoded back to Bitmaps and put into both TemplatesImages and
        ' TemplatesLayout.
        For Each ArrayStringOf As String In TemplatesImages
            ArrayerPart = Split(ArrayStringOf, "<ImageOf>")
            Dim ArrayerFirst As String = ArrayerPart(1)
            Arrayer.Add(ArrayerPart(0) & "<ImageOf>" & ArrayerFirst)
        Next
        Arrayer.Sort()
        TemplatesImages.Clear()

        Dim ArrayerImageBase64 As String
        Dim ArrayerImage As Bitmap
        For Each ArrayerOf As String In Arrayer
            ArrayerPart = Split(ArrayerOf, "<ImageOf>")
            ArrayerImageBase64 = ArrayerPart(1)

            ArrayerImage = New Bitmap(ImageSetStream(ArrayerImageBase64, 0, 0, False))

            TemplatesImages.Add(ArrayerImage)
            TemplatesLayout.Add(ArrayerImage)
        Next

        '# TemplatesEngine
        Dim ArrayerEngine As New ArrayList
        ArrayerEngine.Clear()
        ' Records are rotated to put the name first, e.g. "<Directory>D\Trees|Trees|48|48|"
        ' becomes "Trees|48|48|<Directory>D\Trees", sorted, then rotated back to
        ' "<Directory>D\Trees|Trees|48|48", dropping the empty fifth field. TemplatesBase is not
        ' re-sorted and keeps folder order.
        For Each EngineOf As String In TemplatesEngine
            ArrayerPart = Split(EngineOf, "|")
            ArrayerEngine.Add(ArrayerPart(1) & "|" & ArrayerPart(2) & "|" & ArrayerPart(3) & "|" & ArrayerPart(0))
        Next
        ArrayerEngine.Sort()
        TemplatesEngine.Clear()
        For Each ArrayEngine As String In ArrayerEngine
            ArrayerPart = Split(ArrayEngine, "|")
            TemplatesEngine.Add(ArrayerPart(3) & "|" & ArrayerPart(0) & "|" & ArrayerPart(1) & "|" & ArrayerPart(2))
        Next
        frmMain.UTemplates1.UpdatePanel(TemplatesEngine.Count)
    End Sub
    ''' <summary>
    ''' Refills TemplatesEngine and TemplatesLayout from TemplatesBase for one search text;
    ''' TemplatesBase and TemplatesImages are only read, apart from the back tile added to
    ''' TemplatesImages.
    ''' </summary>
    Sub TemplatesSearch(ByVal SearchOf As String, ByVal GoBack As Boolean)
        Dim TemplateCount, TemplatesSaveCount As Integer
        Dim ArrayPart() As String

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        TemplateCount = 0
        TemplatesSaveCount = 0

        ' Both sides are lower-cased, so matching ignores case; an empty SearchOf is contained in
        ' every name.
        SearchOf = LCase(SearchOf)

        TemplatesEngine.Clear()
        TemplatesLayout.Clear()
        ' The empty-project placement state is reset here, so GetTemplatesPoint tracks groups only
        ' within one search.
        TemplatesEmptyIndex = 0
        TemplatesEmptyCheck = ""

        ' The Select has only Case Else, so the loop runs for any TemplatesGroup count, zero
        ' included.
        Select Case TemplatesGroup.Count
            Case Else
                ' The entries whose name holds SearchOf are shown (all of them for an empty
                ' search), at most 100; TemplateCount stays equal to each entry's position, the
                ' passed-over ones counted too, so its image can be found.
                For Each GroupItem As String In TemplatesBase
                    ArrayPart = Split(GroupItem, "|")
                    If LCase(ArrayPart(1)).Contains(SearchOf) = False Then
                        TemplateCount = TemplateCount + 1
                        Continue For
                    End If
                    TemplatesSaveCount = TemplatesSaveCount + 1
                    Select Case TemplatesSaveCount
                        Case Is > 100
                            Exit For
                    End Select
                    ' The 0-based TemplatesBase position is passed because GetTemplatesPoint reads
                    ' the image at that position plus one from the 1-based TemplatesImages.
                    GetTemplatesPoint(GroupItem, TemplateCount)
                    TemplateCount = TemplateCount + 1
                Next
        End Select

        Select Case GoBack
            Case True
                ' The back tile is appended to the end of TemplatesImages under the key "<Go
                ' Back>", so the positions of template images stay unchanged. If that key is
                ' already there from an earlier call, that Add fails and is passed over.
                Dim GroupBitmap As New Bitmap(My.Resources.TM03K, TemplatesIconSize, TemplatesIconSize)
                TemplatesImages.Add(GroupBitmap, "<Go Back>")
                ' Inserting before item 1 puts the back tile first in both TemplatesEngine and
                ' TemplatesLayout, with K10010D as its shown name.
                TemplatesEngine.Add("<_Go_Back_><Go Back>|" & K10010D & "|" & TemplatesIconSize & "|" & TemplatesIconSize, , 1)
                Dim LayoutImage = GroupBitmap
                TemplatesLayout.Add(LayoutImage, , 1)
        End Select

        frmMain.UTemplates1.UpdatePanel(TemplatesEngine.Count)

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads the templates of one folder into TemplatesBase and TemplatesImages; TemplatesEngine
    ''' and TemplatesLayout are left for TemplatesSearch to fill.
    ''' </summary>
    Sub TemplatesFiles(ByVal PathOf As String)
        Dim FoundOf As Boolean
        Dim ArrayPart() As String

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        TemplatesBase.Clear()
        TemplatesImages.Clear()

        TemplatesGroupOpen(PathOf)

        Dim TemplatesGroupOf As Integer
        ' The group count is read after TemplatesGroupOpen has run on the same folder, and it
        ' decides below whether file names are filtered.
        TemplatesGroupOf = TemplatesGroup.Count

        For Each FileName As String In System.IO.Directory.GetFiles(PathOf & "\", "*.xd4", IO.SearchOption.TopDirectoryOnly)
            Select Case Right(UCase(FileName), 4)
                Case UCase(".xd4")
                    Dim TemplateName As String = System.IO.Path.GetFileName(FileName)
                    ' Drops the four characters of ".xd4", so "Birthday Blue.xd4" gives "Birthday
                    ' Blue".
                    Dim TemplatePure As String = Left(TemplateName, Len(TemplateName) - 4)
                    FoundOf = False
                    ' With no groups every file is loaded. Otherwise the name must start with the
                    ' first field of some TemplatesGroup entry, ignoring case: "Birthday" admits
                    ' "Birthday Blue" but not "Blue Birthday". A name containing "Empty Project"
                    ' is always kept.
                    If TemplatesGroupOf = 0 Then
                        FoundOf = True
                    Else
                        For Each TemplatesGroupOFItem As String In TemplatesGroup
                            ArrayPart = Split(TemplatesGroupOFItem, "|")
                            Dim TemplatesGroupOfParts As String = UCase(ArrayPart(0))
                            Dim TemplateUpperCaseName As String = UCase(TemplatePure)
                            Select Case Left(TemplateUpperCaseName, Len(TemplatesGroupOfParts))
                                Case TemplatesGroupOfParts
                                    FoundOf = True
                            End Select
                            If TemplateUpperCaseName.Contains(UCase("Empty Project")) = True Then
                                FoundOf = True
                            End If
                        Next
                    End If
                    If FoundOf = True Then
                        TemplatesLibrary(FileName, TemplatePure)
                    End If
            End Select
        Next

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads one .xd4 file; if its Document value matches DocumentType and it carries a usable
    ''' thumbnail, adds its image and a record to TemplatesImages and TemplatesBase.
    ''' </summary>
    Private Sub TemplatesLibrary(ByVal FileName As String, ByVal PureName As String)
        Dim DataOf, DataPart() As String
        Dim DataLine As String
        Dim ArrayPart() As String
        Dim DataVersionOf As Boolean = False

        On Error Resume Next

        DataOf = Nothing
        If System.IO.File.Exists(FileName) = True Then
            Using DataStreamOf As New System.IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 4096, IO.FileOptions.None)
                Using ReadOf As New System.IO.BinaryReader(DataStreamOf, System.Text.Encoding.UTF8)
                    DataStreamOf.Seek(0, IO.SeekOrigin.Begin)
                    ' ReadString reads one length-prefixed UTF-8 string, as written by
                    ' BinaryWriter.Write(String), so the whole content must be that first string;
                    ' bytes after it are not read.
                    DataOf = ReadOf.ReadString
                    ReadOf.Close()
                End Using
                DataStreamOf.Close()
            End Using

            If DataOf = "" Then
            Else
                ' Reset for each file, so a Danish flag from the previous file does not carry
                ' over.
                TemplatesCodeDanish = False
                ' Content is "Key<Value>value</Value>" pairs, so
                ' "Document<Value>X</Value>Version<Value>3</Value>" splits into
                ' "Document<Value>X", "Version<Value>3" and "". Keys are matched ignoring case;
                ' values are compared as they are.
                DataPart = Split(DataOf, "</Value>")
                For DataStep As Long = 0 To UBound(DataPart)
                    DataLine = DataPart(CInt(DataStep))
                    ArrayPart = Split(DataLine, "<Value>")
                    Select Case LCase(ArrayPart(0))
                        Case LCase("Document")
                            ' A Document value other than DocumentType stops the scan, so nothing
                            ' after it, thumbnail included, is added; a file without a Document
                            ' key is not stopped.
                            Select Case ArrayPart(1)
                                Case DocumentType
                                Case Else
                                    Exit For
                            End Select
                        Case LCase("Version")
                            StructureVersion = (ArrayPart(1))
                            Select Case StructureVersion
                                Case StructureCurrent
                                    DataVersionOf = False
                                Case Is < StructureCurrent
                                    DataVersionOf = True
                            End Select
                        Case LCase("TemplateForDanish")
                            ' Pairs are read in order, so the Danish flag only affects a thumbnail
                            ' that comes after TemplateForDanish in the file.
                            TemplatesCodeDanish = CBool(ArrayPart(1))
                        Case LCase("ThumbnailImage")
                            Dim DataString As String = ArrayPart(1)
                            ' Thumbnails of two characters or fewer are ignored, and Danish-only
                            ' templates are skipped unless the language file is "Danish.txt".
                            Select Case Len(DataString)
                                Case Is > 2
                                    Select Case TemplatesCodeDanish
                                        Case True
                                            If LanguagesFile = "Danish.txt" Then
                                            Else
                                                GoTo DataLoopNext
                                            End If
                                        Case Else
                                    End Select
                                    Dim BitmapOf As Bitmap = Nothing
                                    BitmapOf = New Bitmap(ImageSetStream(DataString, 0, 0, False))
                                    If BitmapOf Is Nothing Then GoTo DataLoopNext
                                    ' Image and record are added together under the same FileName
                                    ' key, keeping the nth record and nth image paired. A second
                                    ' thumbnail in the same file hits the existing key, both Adds
                                    ' fail and are passed over, so each file yields at most one
                                    ' entry.
                                    TemplatesImages.Add(BitmapOf, FileName)
                                    ' The record reads "path|name|width|height||flag";
                                    ' TemplatesSearch matches on the name field.
                                    TemplatesBase.Add(FileName & "|" & PureName & "|" & BitmapOf.Width & "|" & BitmapOf.Height & "|" & "" & "|" & TemplatesCodeDanish, FileName)
                            End Select
                    End Select
DataLoopNext:
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends one record to TemplatesEngine and its image TemplatesImages(CountOf + 1) to
    ''' TemplatesLayout. A record whose name contains TemplatesEmptyName is instead inserted where
    ''' the first entry of its group was placed.
    ''' </summary>
    Private Sub GetTemplatesPoint(ByVal StringOf As String, ByVal CountOf As Integer)
        Dim LayoutImage As Object
        Dim ArrayPart() As String

        On Error Resume Next

        ArrayPart = Split(StringOf, "|")

        Dim GroupUpper As String = UCase(ArrayPart(1))

        Select Case TemplatesGroup.Count
            Case 0
            Case Else
                ' When a name starts with a group name (ignoring case) and that group differs from
                ' TemplatesEmptyCheck, its position CountOf + 1 is remembered; later entries of
                ' the same group leave it unchanged.
                For Each GroupItem As String In TemplatesGroup
                    ArrayPart = Split(GroupItem, "|")
                    Dim GroupName As String = ArrayPart(0)
                    Select Case Left(GroupUpper, Len(GroupName))
                        Case UCase(GroupName)
                            Select Case TemplatesEmptyCheck
                                Case GroupName
                                    Continue For
                                Case Else
                                    TemplatesEmptyIndex = CountOf + 1
                                    TemplatesEmptyCheck = GroupName
                            End Select
                    End Select
                Next
        End Select

        ' Example: group "Birthday" and base entries 0 "Christmas Card", 1 "Birthday A", 2
        ' "Birthday Empty Project". At 1 the index becomes 2; at 2 the record goes before item 2,
        ' giving Christmas Card, Birthday Empty Project, Birthday A.
        Select Case GroupUpper.Contains(UCase(TemplatesEmptyName))
            Case True
                Select Case True
                    Case Else
                        If TemplatesEmptyIndex = 0 Then
                            TemplatesEmptyIndex = 1
                        Else
                        End If
                        ' Only empty-project entries are added with a key, their index as text, so
                        ' Contains finds an earlier one at the same index and moves this one a
                        ' place later.
                        Select Case TemplatesEngine.Contains(TemplatesEmptyIndex.ToString)
                            Case True
                                TemplatesEmptyIndex = TemplatesEmptyIndex + 1
                        End Select
                        LayoutImage = TemplatesImages(CountOf + 1)
                        ' Add with Before needs an existing position, so an index past the end
                        ' appends the entry with its key instead.
                        If TemplatesEmptyIndex > TemplatesEngine.Count Then
                            TemplatesEngine.Add(StringOf, TemplatesEmptyIndex.ToString)
                            TemplatesLayout.Add(LayoutImage, TemplatesEmptyIndex.ToString)
                        Else
                            TemplatesEngine.Add(StringOf, TemplatesEmptyIndex.ToString, TemplatesEmptyIndex)
                            TemplatesLayout.Add(LayoutImage, TemplatesEmptyIndex.ToString, TemplatesEmptyIndex)
                        End If
                End Select
            Case Else
                TemplatesEngine.Add(StringOf)
                LayoutImage = TemplatesImages(CountOf + 1)
                TemplatesLayout.Add(LayoutImage)
        End Select
    End Sub

    ''' <summary>
    ''' Fills a group-name list from Group.txt in folder FileName; TemplatesPostedAdd uses
    ''' DirectoryGroup to choose which folders to show.
    ''' </summary>
    Public Sub DirectoryGroupOpen(ByVal FileName As String, Optional ByVal GroupOf As Collection = Nothing)
        Dim LineData, LinePart() As String
        Dim DataOfGroup As String

        On Error Resume Next

        ' The group names go to GroupOf, DirectoryGroup unless another list is given.
        If GroupOf Is Nothing Then GroupOf = DirectoryGroup
        GroupOf.Clear()

        ' Path.Combine lets the folder be passed with or without a trailing backslash.
        FileName = System.IO.Path.Combine(FileName, "Group.txt")

        ' Without Group.txt, the list stays empty and every group folder is shown.
        If System.IO.File.Exists(FileName) = True Then
        Else
            GoTo GroupOpenNext
        End If

        ' FreeFile supplies an unused file number for FileOpen, LineInput and FileClose.
        DataOfGroup = FreeFile()
        FileOpen(DataOfGroup, FileName, OpenMode.Input)
        Do While Not EOF(DataOfGroup)
            LineData = LineInput(DataOfGroup)
            ' Lines starting with an apostrophe are treated as comments and skipped.
            Select Case UCase(Microsoft.VisualBasic.Left(LineData, Len("'")))
                Case UCase("'")
                Case Else
                    ' Only lines whose text before the first "=" is exactly "GroupName" count, and
                    ' text after a second "=" is dropped, so "GroupName=A=B" adds "A"; spaces are
                    ' not trimmed, so "GroupName = A" is ignored.
                    LinePart = Split(LineData, "=")
                    Select Case (LinePart(0))
                        Case "GroupName"
                            Dim GroupName As String = LinePart(1)
                            Select Case GroupName
                                Case "", "0"
                                Case Else
                                    ' The name is also the key; a repeat, compared ignoring case,
                                    ' makes Add fail and is passed over, so the first spelling is
                                    ' kept.
                                    GroupOf.Add(GroupName, GroupName)
                            End Select
                    End Select
            End Select
        Loop
        FileClose(DataOfGroup)
GroupOpenNext:
    End Sub
End Module
