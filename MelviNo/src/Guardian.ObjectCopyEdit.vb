' Implements copy, paste and in-place editing of drawing objects. Each object is held in
' ObjectBase as one pipe-delimited record whose field 0 is its ID. Copying collects the records
' whose IDs occur in an ID list into CopyBase, and ExternalAdress writes them to a fixed file in
' the temp folder. Pasting reads that file back into CopyBase and passes it to ObjectPaste, which
' gives each record a fresh ID, appends it and may grow the paper. The edit routines split a
' record on "|", replace fields by position and rejoin it through CorrectString. Several routines
' then call UpdateChanges(Require.ObjectModify) or start frmMain.TmTech with a 50 ms interval.
Imports System.IO

Partial Module Guardian

#Region "Variables"


#End Region

#Region "Objects"

    ''' <summary>
    ''' Pasted records keep their fields, except field 0, which gets a new ID, fields 15, 16 and 38,
    ''' which are reset to "0", and field 37, which is set False. The largest right and bottom
    ''' extents are tracked to decide whether the paper must grow. With PasteLinks, the new objects
    ''' are tied together through their Stack field.
    ''' </summary>
    Private Sub ObjectPaste(ByVal PasteLinks As Boolean)

        ' A failing statement is skipped and execution continues with the next one, so a record
        ' too short for an index used below does not abort the paste.
        On Error Resume Next

        ' GetTempPath ends in a backslash, so the join doubles it, and the next line collapses it:
        ' "C:\Temp\" gives "C:\Temp\\XC0B16F.dat", then "C:\Temp\XC0B16F.dat". ExternalAdress
        ' builds the same path.
        Dim WritePath As String = Path.GetTempPath & "\XC0B16F.dat"
        WritePath = Replace(WritePath, "\\", "\")

        '########SECURITY REMOVE###########
        If IO.File.Exists(WritePath) = False Then
            ' Without the exchange file, the in-memory copy is dropped. A cleanup through
            ' ExternalAdress with CleanUp True, which deletes the file, therefore also disables
            ' object pasting here.
            CopyBase.Clear()
        End If
        '####################

        If CopyBase.Count = 0 Then
            frmMain.PasteOfImage()
            Exit Sub
        End If

        Dim SelectedArray As String()

        Dim NewStringOf As String = ""
        Dim NewStringOfOptions As String = ""

        Dim MaxWidthOf As Integer = 0
        Dim MaxHeightOf As Integer = 0

        Dim LimiteReached As Boolean = False

        ' StructureItemsMax is not restored afterwards, so the raised cap stays in effect for
        ' later calls.
        If StructureItemsMaxOverride = True Then StructureItemsMax = 99999

        For Each Info As String In CopyBase

            Dim TotalObjectCount As Integer = ObjectBase.Count
            Select Case TotalObjectCount

                ' The cap is checked before each record, and a count equal to the cap still
                ' passes. With a cap of 100 and 100 objects, one more is added, and every
                ' remaining record is then skipped.
                Case Is > StructureItemsMax
                    LimiteReached = True

                Case Else

                    'Get
                    SelectedArray = Split(Info, "|")

                    ' It stays "Err" only if the index-0 branch never runs, and such a record is
                    ' not added.
                    Dim NewIDOf As String = "Err"

                    For kOf As Long = 0 To UBound(SelectedArray)

                        Dim ValueOf As String = SelectedArray(kOf)

                        Select Case kOf

                            Case 0
                                ' Each new ID is also collected into a comma list, which the links
                                ' step uses after the loop.
                                NewIDOf = GenerateIdentity()

                                ValueOf = NewIDOf

                                NewStringOfOptions &= NewIDOf & ","

                                '……by adding a simply sleep of 10 milliseconds the timestamp will auto-increase
                                System.Threading.Thread.Sleep(10)

                            Case 15
                                ValueOf = "0"

                            Case 16
                                ValueOf = "0"

                            Case 37
                                '………………Aspect Ratio
                                ValueOf = False

                            Case 38
                                ValueOf = "0"

                        End Select

                        ' A field 70 value other than "0" is registered as an image for the new
                        ' ID. Field 50 of the source record is passed to ImageAdd again once the
                        ' record is stored.
                        If kOf = 70 Then
                            If Not ValueOf = "0" Then
                                ImageAdd(NewIDOf, ValueOf)
                            End If
                        End If

                        'Select
                        Select Case Val(SelectedArray(3)) + Val(SelectedArray(6))

                            ' The right edge is field 3, the width as ObjectGridFit reads it, plus
                            ' field 6. For example, 120 + 40 = 160 replaces a smaller maximum. It
                            ' is recomputed on every field pass, but it depends only on the
                            ' record.
                            Case > MaxWidthOf

                                'get
                                MaxWidthOf = Val(SelectedArray(3)) + Val(SelectedArray(6))

                        End Select

                        'Select
                        Select Case Val(SelectedArray(4)) + Val(SelectedArray(7))

                            ' The bottom edge is field 4 plus field 7, kept the same way.
                            Case > MaxHeightOf

                                'get
                                MaxHeightOf = Val(SelectedArray(4)) + Val(SelectedArray(7))

                        End Select

                        'Set
                        NewStringOf = NewStringOf & ValueOf & "|"

                    Next kOf


                    'Set
                    If NewIDOf = "Err" Then

                        Continue For

                    Else

                        ' The joined text carries a trailing "|" from the loop and goes through
                        ' CorrectString before being stored, as every rewrite in this module does.
                        NewStringOf = CorrectString(NewStringOf)

                        ObjectBase.Add(NewStringOf)
                        FormControlsHandle(NewStringOf, True)

                        NewStringOf = ""

                        ' This value is overwritten with ObjectBase.Count - 1 after all records
                        ' are handled.
                        SelectedOf = ObjectBase.Count

                        'adding
                        ImageAdd(NewIDOf, SelectedArray(50))

                    End If

            End Select

        Next Info

        If PasteLinks = True Then

            ' Trims the list to the form "id1,id2", which is then stored whole in each linked
            ' object.
            Dim CheckHere As String = Right(NewStringOfOptions, 1)
            If CheckHere = "," Then NewStringOfOptions = Left(NewStringOfOptions, Len(NewStringOfOptions) - 1)

            For SteadOf As Long = 0 To ObjectBase.Count - 1

                'Get
                SelectedArray = Split(ObjectBase(SteadOf), "|")

                Dim CheckString As String = SelectedArray(0)

                ' Matching is by substring, so any object, old or new, whose ID text occurs inside
                ' the list gets the list. UpdateOf is False because UpdateChanges runs once
                ' further down.
                Dim CheckCode As Boolean = NewStringOfOptions.Contains(CheckString)
                If CheckCode = True Then

                    ObjectChange(SteadOf, ObjectProperty.Stack, NewStringOfOptions, False)

                End If

            Next SteadOf

        End If

        Dim ChangeSettingChecks As Boolean = False

        'Width
        Select Case MaxWidthOf

            ' The user is asked at most once, even when both width and height are exceeded.
            Case Is > frmMain.pDRAW.Width

                ChangeSettingChecks = True

        End Select

        'Heights
        Select Case MaxHeightOf

            Case Is > frmMain.pDRAW.Height

                ChangeSettingChecks = True

        End Select

        If ChangeSettingChecks = True Then

            Select Case MsgBox(mLang.I10610A, vbQuestion + vbYesNo, ApplicationTitle)

                ' Only a No answer resizes pDRAW, and only the exceeded side grows. With pDRAW at
                ' 800x600 and extents of 900x500, the width becomes 900 and the height stays 600.
                Case vbNo

                    'Set
                    frmMain.pDRAW.SendToBack()

                    'Select
                    Select Case MaxWidthOf

                        Case Is > frmMain.pDRAW.Width

                            'Set
                            frmMain.pDRAW.Width = MaxWidthOf

                    End Select

                    Select Case MaxHeightOf

                        Case Is > frmMain.pDRAW.Height

                            'Set
                            frmMain.pDRAW.Height = MaxHeightOf

                    End Select

                    'Call
                    frmMain.PaperUpdate()

                    'Set
                    frmMain.pDRAW.BringToFront()

            End Select

        End If

        'Update
        ActivateDrawSurround = False

        'Check Project
        SurroundProjectCheck(ObjectBase)

        'Remove duplicates
        RemoveDuplicates(ObjectBase)

        'Select
        SelectedOf = ObjectBase.Count - 1

        'Update Changes
        UpdateChanges(Require.ObjectModify)

        'Draw Data
        frmMain.TmTech.Interval = 50
        ' The timer is started here regardless of its current state.
        frmMain.TmTech.Enabled = True

        If LimiteReached = True Then

            ' A single message covers all records skipped by the cap.
            MsgBox(mLang.I10250A, vbInformation + vbOKOnly, ApplicationTitle)

        End If

    End Sub

    ''' <summary>
    ''' StringOf is a list of IDs, and every ObjectBase record whose field 0 occurs in it is copied.
    ''' If StringOf is "A12,B7", the record with ID "B7" matches. The copy is handed on through the
    ''' temp file, not kept only in memory.
    ''' </summary>
    Public Sub ObjectCopy(ByVal StringOf As String, ByVal UsingLinks As Boolean)

        On Error Resume Next

        Select Case StringOf

            Case ""

                Exit Sub

            Case Else

                'Copy
                CopyBase.Clear()

                'Get
                Dim LinksCheck As Boolean = False
                Dim LinksString As String = ""

                Dim IDPos As Integer = 0
                For Each Info As String In ObjectBase

                    'Get
                    Dim SelectedArray As String() = Split(Info, "|")

                    Dim CheckString As String = SelectedArray(0)

                    Dim CheckCode As Boolean = StringOf.Contains(CheckString)
                    If CheckCode = True Then

                        LinksCheck = True
                        ' Positions are gathered as "0,3,4,", and the trailing comma is trimmed
                        ' below.
                        LinksString &= IDPos & ","

                    End If

                    IDPos += 1

                Next Info


                Dim CheckHere As String = Right(LinksString, 1)
                If CheckHere = "," Then LinksString = Left(LinksString, Len(LinksString) - 1)
                If LinksString = "" Then LinksCheck = False


                If LinksCheck = True Then

                    'Get
                    Dim ArrayString As String() = Split(LinksString, ",")

                    For Information As Long = 0 To UBound(ArrayString)
                        Dim SelectOf As String = ObjectBase(ArrayString(Information))
                        ' CopyBase was cleared above, so it holds only this selection, in
                        ' ObjectBase order.
                        CopyBase.Add(SelectOf, SelectOf)
                    Next Information

                    'copy
                    ExternalAdress(0, UsingLinks, False)


                Else
                    ' This is reached when no record's ID occurs in StringOf.
                    MsgBox("Cannot Copy and Paste Floating Objects!")

                End If

        End Select

    End Sub

    ''' <summary>
    ''' CleanUp True takes precedence over CodeOf: it empties CopyBase and deletes the exchange
    ''' file. CodeOf 0 writes CopyBase to the file. CodeOf 1 reads the file back, pastes it, and
    ''' falls back to the clipboard when nothing was loaded.
    ''' </summary>
    Public Sub ExternalAdress(ByVal CodeOf As Integer, ByVal UsingLinks As Boolean, ByVal CleanUp As Boolean)

        On Error Resume Next

        Dim WritePath As String = Path.GetTempPath & "\XC0B16F.dat"
        WritePath = Replace(WritePath, "\\", "\")


        Select Case CleanUp
            Case True

                'remove
                CopyBase.Clear()

                '########SECURITY REMOVE###########

                'Check
                If IO.File.Exists(WritePath) = True Then

                    'Remove
                    IO.File.Delete(WritePath)

                End If

                '####################

                Exit Sub

        End Select


        Select Case CodeOf

            Case 0
                'Copy
                If CopyBase.Count = 0 Then Exit Sub
                '###################################################


                'Check
                If IO.File.Exists(WritePath) = True Then

                    'Prepare for write
                    IO.File.Delete(WritePath)

                End If

                'Set
                Dim FileIntOf As String = FreeFile()

                ' Each line is a tag followed by <Value>…</Value>. TM0VF12 holds
                ' ApplicationTempFile, FGH18PG holds the links flag, and there is one XC0B16F line
                ' per record. Print adds no line break, hence the explicit vbCrLf.
                FileOpen(FileIntOf, WritePath, OpenMode.Output, OpenAccess.Write)
                Print(FileIntOf, "TM0VF12<Value>" & ApplicationTempFile & "</Value>" & vbCrLf)
                Print(FileIntOf, "FGH18PG<Value>" & UsingLinks & "</Value>" & vbCrLf)

                For Each Info As String In CopyBase

                    ' Line breaks inside a record are stored as {BR}, so each record stays on one
                    ' line for LineInput. They are restored when the file is read.
                    Dim ValueInfo As String = Replace(Info, vbCrLf, "{BR}")
                    Print(FileIntOf, "XC0B16F<Value>" & ValueInfo & "</Value>" & vbCrLf)

                Next Info

                FileClose(FileIntOf)


            Case 1
                '############
                'paste
                '############

                CopyBase.Clear()

                If IO.File.Exists(WritePath) = True Then


                    Dim LineOf As String
                    Dim SelectedArray As String()
                    Dim ArrayOf As String()

                    'Set
                    Dim FileIntOf As String = FreeFile()

                    FileOpen(FileIntOf, WritePath, OpenMode.Input, OpenAccess.Read)

                    Do While EOF(FileIntOf) = False

                        'Get
                        LineOf = LineInput(FileIntOf)

                        'Get
                        SelectedArray = Split(LineOf, "<Value>")
                        ' The line "FGH18PG<Value>True</Value>" splits into "FGH18PG" and
                        ' "True</Value>", and the second split leaves "True".
                        If LineOf = "" Then Continue Do

                        Dim ValueOf As String

                        Select Case SelectedArray(0)

                            Case "TM0VF12"

                                ArrayOf = Split(SelectedArray(1), "</Value>")
                                ' Stores the value written by the copying side. Nothing further in
                                ' this module reads it.
                                ApplicationTempCheck = ArrayOf(0)

                                Continue Do

                            Case "FGH18PG"

                                ArrayOf = Split(SelectedArray(1), "</Value>")
                                ' The caller's UsingLinks is overwritten by the flag saved at copy
                                ' time, so the copy decides whether links are restored.
                                UsingLinks = ArrayOf(0)

                                Continue Do

                            Case "XC0B16F"

                                ArrayOf = Split(SelectedArray(1), "</Value>")
                                ValueOf = ArrayOf(0)

                            Case Else

                                ' Unknown tags are skipped without adding anything.
                                Continue Do

                        End Select

                        Dim SettingValuesOf As String = Replace(ValueOf, "{BR}", vbCrLf)
                        CopyBase.Add(SettingValuesOf, SettingValuesOf)

                    Loop

                    'close
                    FileClose(FileIntOf)

                    ' This runs only when the file exists. ObjectPaste does not clear CopyBase, so
                    ' a successful object paste skips the clipboard fallback below.
                    ObjectPaste(UsingLinks)

                End If


                ' CopyBase is still empty here when there was no file or the file held no records.
                If CopyBase.Count = 0 Then

                    '#####Command Items########

                    'Copy Text
                    If My.Computer.Clipboard.ContainsText Then
                        ' With nothing selected (-1), clipboard text goes to TextAddFromClipboard;
                        ' otherwise command 31 with "None" is sent to frmMain.
                        Select Case SelectedOf
                            Case -1
                                frmMain.TextAddFromClipboard()
                            Case Else
                                frmMain.CommandOf(31, "None")
                        End Select
                    End If

                    'Copy Bitmap
                    If My.Computer.Clipboard.ContainsImage Then frmMain.PasteOfImage()

                End If

        End Select

    End Sub

    ''' <summary>
    ''' FIT OBJECTS ON GRID
    ''' </summary>
    ''' <param name="IndexOf"></param>
    ''' <param name="xFit"></param>
    ''' <param name="yFit"></param>
    ''' <remarks></remarks>
    Public Sub ObjectGridFit(ByVal IndexOf As Integer, ByVal xFit As Boolean, ByVal yFit As Boolean)

        On Error Resume Next

        ' Snaps the object's width and height to multiples of GridWidth, which serves as the cell
        ' size on both axes. The new size is written only for the axes flagged by xFit and yFit.
        Select Case IndexOf
            Case Is <> -1

                'get
                Dim ArrayOf As String() = Split(ObjectBase(IndexOf), "|")
                Dim WidthOf As Integer = ArrayOf(3)
                Dim HeightOf As Integer = ArrayOf(4)

                ' Math.Round uses banker's rounding. With GridWidth 10, a width of 47 gives 5
                ' cells (50), 45 gives 4 (40), 55 gives 6 (60), and anything under 5 gives 0.
                Dim xGrids As Integer = Math.Round(WidthOf / GridWidth)
                Dim yGrids As Integer = Math.Round(HeightOf / GridWidth)

                Dim xWidth As Integer = GridWidth * xGrids
                Dim yHeight As Integer = GridWidth * yGrids

                'Select
                Select Case ArrayOf(37)

                    ' When field 37 is True, the sizes stay as they are.
                    Case True

                        xWidth = WidthOf
                        yHeight = HeightOf

                End Select

                Dim QuadValue As String = "0"

                'Select
                Select Case ArrayOf(2)

                    ' Only type "700" (field 2) has its field-12 points recomputed for the new
                    ' size, even on an axis that is not being fitted. Every other type gets "0" in
                    ' field 12, because the loop always writes QuadValue there.
                    Case "700"
                        QuadValue = ObjectMovePoints(ArrayOf(12), xWidth, yHeight, 0, 0)

                End Select

                'Set
                Dim NewString As String = ""

                'Get
                ArrayOf = Split(ObjectBase(IndexOf), "|")

                'Get
                For kOf As Long = 0 To UBound(ArrayOf)

                    Dim ValueOf As String = ArrayOf(kOf)

                    '………width
                    If xFit = True Then

                        If kOf = 3 Then

                            ValueOf = xWidth

                        End If

                    End If

                    '………height
                    If yFit = True Then

                        If kOf = 4 Then

                            ValueOf = yHeight

                        End If

                    End If


                    If kOf = 12 Then

                        ValueOf = QuadValue

                    End If

                    NewString &= ValueOf & "|"

                Next kOf

                'Set
                NewString = CorrectString(NewString)

                ' The record is replaced, and the form updated, only when CorrectString returns
                ' non-empty text.
                If NewString <> "" Then

                    'Set
                    ObjectBase(IndexOf) = NewString

                    'form
                    FormControlsHandle(NewString, False)
                    UpdateChanges(Require.ObjectModify)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Replaces the whole record at IndexOf. An index of -1 or the text "Error" leaves ObjectBase
    ''' untouched.
    ''' </summary>
    Public Sub ObjectEdit(ByVal IndexOf As Integer, ByVal StringOf As String, Optional ByVal UpdateOf As Boolean = True)

        On Error Resume Next

        Select Case IndexOf

            Case Is <> -1

                Select Case StringOf

                    Case "Error"

                    Case Else

                        'Change
                        ObjectBase(IndexOf) = StringOf

                        Select Case UpdateOf

                            Case True
                                UpdateChanges(Require.ObjectModify)

                        End Select

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Replaces the single field ChangeOf with DifferenceOf. A ChangeOf beyond the record's last
    ''' field changes nothing, because the loop covers only existing fields.
    ''' </summary>
    Public Sub ObjectChange(ByVal IndexOf As Integer, ByVal ChangeOf As Integer, _
                            ByVal DifferenceOf As String, Optional ByVal UpdateOf As Boolean = True)

        On Error Resume Next

        Select Case IndexOf

            Case Is <> -1

                Dim NewString As String = ""

                'Get
                Dim ArrayOf As String() = Split(ObjectBase(IndexOf), "|")

                For kOf As Long = 0 To UBound(ArrayOf)

                    Dim ValueOf As String = ArrayOf(kOf)

                    Select Case ChangeOf

                        ' Fields 6 and 7 are kept at 1 or more. Val("0"), Val("-5") and Val("abc")
                        ' are all below 1, so the value stored is 1, while "3" is kept. The check
                        ' repeats on every pass but gives the same result.
                        Case 6, 7

                            Select Case Val(DifferenceOf)
                                Case Is < 1
                                    DifferenceOf = 1
                            End Select

                    End Select


                    ' kOf = Index
                    Select Case kOf
                        Case ChangeOf
                            ValueOf = DifferenceOf
                    End Select

                    NewString &= ValueOf & "|"

                Next kOf

                'Set
                NewString = CorrectString(NewString)

                If NewString <> "" Then

                    'Set
                    ObjectBase(IndexOf) = NewString

                    Select Case UpdateOf

                        Case True
                            UpdateChanges(Require.ObjectModify)

                    End Select

                End If

        End Select

    End Sub

    ''+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub ChangesMultipleData(ByVal SetUndoPoint As Boolean, ByVal ValueIndex As Integer, ByVal ValueString As String, ByVal UpdateImage As Boolean)
        '+++++++++++++++++++++++++
        'bulk update collection
        '+++++++++++++++++++++++++

        On Error Resume Next

        'Check
        Select Case frmMain.CheckObjectSelected(True, False, False)
            ' Nothing happens unless frmMain.CheckObjectSelected(True, False, False) reports a
            ' selection.
            Case False
                Exit Sub
        End Select
        '+++++++++++++++++++++++++

        Cursor.Current = Cursors.WaitCursor

        ' The drawing surface stays disabled while records are rewritten and is re-enabled and
        ' focused at the end.
        frmMain.pDRAW.Enabled = False

        'Select
        Select Case SetUndoPoint
            Case True
                UndoPoint()
        End Select


        ' A comma in CheckString marks a multi-selection ID list. Otherwise the shared CheckString
        ' is overwritten with the ID of the record at SelectedOf.
        Select Case CheckString.Contains(",")
            Case True
            Case Else
                Dim ArrayCheck As String() = Split(ObjectBase(SelectedOf), "|")
                CheckString = ArrayCheck(0)
        End Select

        '+++++++++++++++++++++++++
        'gather update
        Dim OrgCol As New ArrayList
        ' The snapshot lets ObjectBase be overwritten during the loop. ProgressID matches each
        ' entry's ObjectBase index, since no record is added or removed.
        OrgCol.Clear()

        For Each Information As String In ObjectBase
            OrgCol.Add(Information)
        Next Information

        Dim ItemsCount As Integer = OrgCol.Count
        Select Case ItemsCount
            Case Is <> 0

                Dim ProgressID As Integer = 0

                For Each Information As String In OrgCol

                    'Set
                    Dim ArrayOf As String() = Split(Information, "|")

                    Dim CodeOf As String = ArrayOf(0)

                    ' Matching is by substring: CheckString "A1,B2" matches ID "B2", and also any
                    ' ID contained in that text, such as "A".
                    Select Case CheckString.Contains(CodeOf)
                        Case True

                            '+++++++++++++++++++++++++
                            '-> string additional
                            Dim NewBankString As String = ""
                            Dim NewArrayString As String() = Split(Information, "|")

                            For Copy As Long = 0 To UBound(NewArrayString)

                                Dim NewValue As String = NewArrayString(Copy)

                                Select Case Copy

                                    ' If ValueIndex is past the last field, only the CorrectString
                                    ' rewrite applies.
                                    Case ValueIndex

                                        'Set new value
                                        NewValue = ValueString


                                End Select

                                'New Base Information
                                NewBankString &= NewValue & "|"

                            Next Copy

                            'Clean Set
                            NewBankString = CorrectString(NewBankString)
                            '+++++++++++++++++++++++++
                            ObjectBase(ProgressID) = NewBankString

                    End Select

                    ProgressID = ProgressID + 1

                Next

                'update boolean
                ChangesOf = True

        End Select


        'Unlock
        frmMain.pDRAW.Enabled = True
        frmMain.pDRAW.Focus()

        'Select
        Select Case UpdateImage
            Case True
                '+++++++++++++++++++++++++
                Select Case frmMain.TmTech.Enabled
                    ' A timer that is already running keeps its current interval.
                    Case False
                        frmMain.TmTech.Interval = 50
                        frmMain.TmTech.Enabled = True
                End Select
                '+++++++++++++++++++++++++
        End Select

        Cursor.Current = Cursors.Default


    End Sub

#End Region

End Module
