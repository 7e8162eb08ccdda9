' Reads a library file, adds each object stored in it to the open document, and rewrites the
' fields of each record that must not be copied as they are. ImportLibrary does the work. It
' resets the page view and the shadow and glow caches, takes an undo point, and checks the
' Document and Version tags. It then passes each ItemOf record through ObjectAdd, ImageAdd and
' FormControlsHandle in that order. Afterwards the object base and five page bases are
' de-duplicated and passed to DataUpgrade. CalendarLayoutChange, GraphicsTextMeasure and SyncWait
' are standalone helpers.
Imports System.IO

Partial Module Guardian

    ''' <summary>
    ''' Blanks fields 65 and 70 of a pipe-separated record and rebuilds it with a "|" after every
    ''' field, so "a|b" becomes "a|b|" before CorrectString runs.
    ''' </summary>
    Private Function CalendarLayoutChange(TextOf As String)

        On Error Resume Next

        Dim TextString As String = ""
        Dim TextData() As String = Split(TextOf, "|")
        Dim ItemData As String

        For Index = 0 To UBound(TextData)

            ItemData = TextData(Index)

            Select Case Index
                Case 65
                    ItemData = ""
                Case 70
                    ItemData = ""
            End Select

            TextString = TextString & ItemData & "|"

        Next Index

        TextString = CorrectString(TextString)

        Return TextString

    End Function

    ''' <summary>
    ''' Measures the text in the calendar font on a temporary PictureBox surface and returns
    ''' "width|height". A Nothing argument is measured as an empty string.
    ''' </summary>
    Private Function GraphicsTextMeasure(TextString As String)

        On Error Resume Next

        Dim TextPictureBox As New PictureBox
        Dim TextFont As New Font(CalendarTextName, CalendarTextSize, CalendarTextStyle, GraphicsUnit.Point)
        Dim TextGraphics As Graphics = TextPictureBox.CreateGraphics
        Dim TextSize As SizeF = TextGraphics.MeasureString((If(TextString, "")), TextFont)

        TextGraphics.Dispose()
        TextFont.Dispose()
        TextPictureBox.Dispose()

        Return (CType(TextSize.Width, String) & "|" & CType(TextSize.Height, String))

    End Function

    ''' <summary>
    ''' Waits by polling a Stopwatch while pumping window messages, so the UI keeps repainting. An
    ''' interval of zero or less returns at the first check.
    ''' </summary>
    Public Sub SyncWait(ByVal IntervalOf As Integer)

        Dim WaitTimer As New Stopwatch

        WaitTimer.Start()

        Do Until WaitTimer.ElapsedMilliseconds >= IntervalOf
            Application.DoEvents()
        Loop

        WaitTimer.Stop()

    End Sub


    Public Sub ImportLibrary(FileName As String)

        Dim FileExist As Boolean = True

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim DocumentLoad As String
        Dim ItemsAdd() As String
        Dim PropertyOf() As String
        Dim ItemOf() As String
        Dim UpdateStructure As Boolean = False

        ' A missing file skips the whole import and only resets the cursor.
        Select Case File.Exists(FileName)
            Case Is <> FileExist
            Case Else

                frmMain.StateOf = 0
                frmMain.CursorsSetup(Cursors.Arrow)

                Using DocumentReader As FileStream = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read, 4096, FileOptions.None)
                    Using DocumentBinary As BinaryReader = New BinaryReader(DocumentReader, System.Text.Encoding.UTF8)

                        DocumentReader.Seek(0, SeekOrigin.Begin)
                        ' ReadString expects a length prefix followed by that many UTF-8 bytes,
                        ' which is the layout BinaryWriter.Write(String) produces. Only this first
                        ' string is read.
                        DocumentLoad = DocumentBinary.ReadString

                        DocumentBinary.Close()
                    End Using
                    DocumentReader.Close()
                End Using

                ' If the read fails, On Error Resume Next leaves DocumentLoad as Nothing. Visual
                ' Basic compares Nothing equal to "", so a failed read also reaches this message.
                Select Case DocumentLoad
                    Case ""
                        MsgBox("Can't open file: File damage or file format is invalid!")
                        Exit Sub
                End Select

                frmMain.PageIndex = 0

                frmMain.LBPGA.Invalidate()
                frmMain.LBPGB.Invalidate()
                frmMain.LBPGC.Invalidate()
                frmMain.LBPGD.Invalidate()
                frmMain.LBPGE.Invalidate()
                frmMain.LBPGF.Invalidate()

                ImageShadowBase.Clear()
                ImageGlowBase.Clear()

                frmMain.UView1.UpdateView()

                UndoPoint()

                ' The text is a run of blocks shaped like Name<Value>data</Value>. The piece after
                ' the last closing tag has no "<Value>" and matches no case below.
                ItemsAdd = Split(DocumentLoad, "</Value>")

                For Index1 = 0 To UBound(ItemsAdd)

                    PropertyOf = Split(ItemsAdd(Index1), "<Value>")

                    ' Tag names are matched without regard to case.
                    Select Case LCase(PropertyOf(0))

                        Case LCase("Document")

                            Select Case PropertyOf(1)
                                Case DocumentType
                                Case Else
                                    MsgBox("Can't open file: File damage or file format is invalid!")
                                    ' The import stops here; objects read before this point
                                    ' stay added.
                                    Cursor.Current = Cursors.Default
                                    Exit Sub
                            End Select

                        Case LCase("Version")

                            StructureVersion = PropertyOf(1)

                            ' A version newer than StructureCurrent matches neither case, so
                            ' UpdateStructure stays False.
                            Select Case StructureVersion
                                Case StructureCurrent
                                    UpdateStructure = False
                                Case Is < StructureCurrent
                                    UpdateStructure = True
                            End Select

                        Case LCase("ItemOf")

                            Dim ItemData As String

                            ItemData = PropertyOf(1)
                            ItemData = GuidlineTextGet(ItemData)

                            ' Stored line breaks are encoded as {BR} and are restored here, before
                            ' the record is split into fields.
                            ItemData = Replace(ItemData, "{BR}", vbCrLf)

                            Dim ItemString As String = ""
                            Dim ItemParts() As String = Split(ItemData, "|")

                            For Index2 = 0 To UBound(ItemParts)

                                Dim ItemPart As String = ItemParts(Index2)

                                ' Field 0 gets a fresh identity so imported objects do not reuse
                                ' stored ones. Fields 15 and 38 are reset to "0".
                                Select Case Index2
                                    Case 0
                                        ItemPart = GenerateIdentity()
                                        System.Threading.Thread.Sleep(10)
                                    Case 15
                                        ItemPart = "0"
                                    Case 38
                                        ItemPart = "0"
                                End Select

                                ItemString = ItemString & ItemPart & "|"

                            Next Index2

                            ItemString = CorrectString(ItemString)

                            Call ObjectAdd(ItemString, False)
                            ItemOf = Split(ItemString, "|")
                            ' Field 70 must exist. For a shorter record the error is skipped, and
                            ' this call does not run with a valid argument.
                            Call ImageAdd(ItemOf(0), ItemOf(70))
                            Call FormControlsHandle(ItemString, True)

                    End Select

                Next Index1

                ' Clean-up runs after every record is added, so duplicates across the whole import
                ' are caught.
                ActivateDrawSurround = False
                Call SurroundProjectCheck(ObjectBase)

                Call RemoveDuplicates(ObjectBase)

                Call RemoveDuplicates(Page01Base)
                Call RemoveDuplicates(Page02Base)
                Call RemoveDuplicates(Page03Base)
                Call RemoveDuplicates(Page04Base)
                Call RemoveDuplicates(Page05Base)

                Call ObjectFontCheck()

                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, ObjectBase)

                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, Page01Base)
                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, Page02Base)
                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, Page03Base)
                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, Page04Base)
                DataUpgrade(UpdateStructure, "ImportLibrary", FileName, Page05Base)

                ' For 12 objects the panel shows "12e".
                frmMain.InfoF_Block = CType(ObjectBase.Count, String) & "e"

                ChangesOf = True

                Call UpdateChanges(Require.ObjectModify)

        End Select

        DocumentLoad = ""

        Cursor.Current = Cursors.Default

    End Sub


End Module
