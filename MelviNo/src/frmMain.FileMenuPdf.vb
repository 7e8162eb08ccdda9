' Adds File-menu work to the main form: icons pulled from a file are laid out on the canvas one
' per timer tick, the canvas is saved as TIFF or as a multi-page PDF through iTextSharp, and
' colors are copied to and pasted from the clipboard as text. Most menu handlers only pass a
' numeric command code to CommandOf. Icon extraction keeps its state in form fields across calls.
' OpenExtractIcons resets the layout cursor and starts TmIcons, and each tick places one icon and
' advances IconCurrent. PDF export switches page stores with PageMemory and switches back to the
' starting page at the end.
Imports System.IO
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Icon Extract"

    ''' <summary>
    ''' Saves the bitmap into an in-memory stream in the given format and returns those bytes as a
    ''' Base64 string, typed as Object. The icon timer stores this string both in the image store
    ''' and in field 70 of the new object's record.
    ''' </summary>
    Private Function GetMemoryStream(ByVal Bmp As Bitmap, ByVal FormatOf As ImageFormat) As Object
        Dim MemoryStreamOf As MemoryStream, BytesOf() As Byte
        On Error Resume Next
        MemoryStreamOf = New MemoryStream()
        Bmp.Save(MemoryStreamOf, FormatOf)
        BytesOf = MemoryStreamOf.ToArray()
        GetMemoryStream = Convert.ToBase64String(BytesOf)
    End Function

    ''' <summary>
    ''' If an extraction is already running, the user can stop it or let it go on, and the sub
    ''' returns without starting a new one. Otherwise it loads the file's icons, sets the layout
    ''' cursor to a 24-pixel margin, and starts the 500 ms timer that places one icon per tick.
    ''' </summary>
    Private Sub OpenExtractIcons(ByVal FileName As String)
        Dim Results As Integer
        On Error Resume Next
        If TmIcons.Enabled = True Then
            ' The pause flag is raised before the modal message box, so ticks that fire while the
            ' box is open leave at once instead of adding icons. Answering No clears it, and
            ' placement carries on from the same IconCurrent.
            IconExtractPause = True
            Results = MsgBox("Current extraction of Icons in progress! Please wait or" & vbNewLine & "force progress to stop..." & vbNewLine & vbNewLine & "Force extraction to stop now?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, ApplicationTitle)
            Select Case Results
                Case vbYes
                    TmIcons.Enabled = False
                Case vbNo
                    IconExtractPause = False
            End Select
            ' A run in progress is never replaced. After choosing Yes, the user has to open the
            ' file again to start a fresh extraction.
            Exit Sub
        End If
        IconExtractPause = False
        ExtractIcons = New cIcons(FileName)
        IconCurrent = 0
        IconXposition = 24
        IconYposition = 24
        IconFirstIndex = 0
        ' Tick compares IconCurrent against this count to decide when to turn the timer off.
        IconCountOf = ExtractIcons.count
        TmIcons.Interval = 500
        TmIcons.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick places the icon at IconCurrent, moves IconXposition right by its width plus a
    ''' 24-pixel gap, and wraps to a new row when the next icon would pass the canvas width.
    ''' IconCurrent is raised at NextIcon even when an icon is skipped, so a zero-size icon does not
    ''' stall the run.
    ''' </summary>
    Private Sub TmIcons_Tick(sender As Object, e As EventArgs) Handles TmIcons.Tick
        Dim CurrentImage As Bitmap, lngWidth As Integer, lngHeight As Integer, SourceImage As Bitmap
        Dim lngIndex As Integer, strBitmap As String, NewIdentity As String
        Dim strValues() As String, strFileName As String
        On Error Resume Next
        If IconExtractPause = True Then Exit Sub
        ' The timer is switched off on the tick that handles the last icon, and that icon is still
        ' placed. With IconCountOf = 3, the ticks for indexes 0 and 1 test 2 > 3 and 3 > 3, which
        ' are false. The tick for index 2 tests 4 > 3, disables the timer, and goes on to place
        ' icon 2.
        Select Case IconCurrent + 2
            Case Is > IconCountOf
                TmIcons.Enabled = False
        End Select
        ' The extracted bitmap is copied into a new Bitmap so the source can be disposed right
        ' away. All later work uses the copy.
        SourceImage = ExtractIcons(IconCurrent).ToBitmap
        CurrentImage = New Bitmap(SourceImage)
        SourceImage.Dispose()
        lngWidth = CurrentImage.Width
        lngHeight = CurrentImage.Height
        ' An icon that reports 0 x 0 is replaced by the largest icon the cIcons search finds.
        If lngWidth = 0 Then
            If lngHeight = 0 Then
                CurrentImage.Dispose()
                SourceImage = ExtractIcons.findIcon(cIcons.iconCriteria.Largest).ToBitmap
                CurrentImage = New Bitmap(SourceImage)
                SourceImage.Dispose()
                lngWidth = CurrentImage.Width
                lngHeight = CurrentImage.Height
            End If
        End If
        ' If even the fallback has no size, nothing is added to the canvas, and the tick jumps to
        ' disposal and the index step.
        If lngWidth = 0 Then If lngHeight = 0 Then GoTo NextIcon
        If UsingTransparentToolStripMenuItem.Checked = True Then CurrentImage.MakeTransparent()
        ' ResetAll runs before the new object is created.
        ResetAll()
        ' The count is read before SetSettings runs. The code then reads ObjectBase at that index,
        ' so it relies on SetSettings adding the new object as the next entry.
        lngIndex = ObjectBase.Count
        strBitmap = GetMemoryStream(CurrentImage, ImageFormat.Png)
        NewIdentity = GenerateIdentity()
        SetSettings(True, NewIdentity, 8000, 0, 0, lngWidth, lngHeight)
        ' Records are pipe-delimited, and field 0 serves as the image key. Any image already
        ' stored under that key is removed before the PNG Base64 is added, so a key is never held
        ' twice.
        strValues = Split(ObjectBase(lngIndex), "|")
        strFileName = strValues(0)
        ImageBase.Remove(strFileName)
        ImageAdd(strFileName, strBitmap)
        ' Fields 3 and 4 receive the layout cursor, and field 70 the same Base64 data. Fields 45
        ' to 47 each get a five-part comma string. These are the fields CopyColor reads for
        ' ColorIndex 0 to 2.
        ObjectChange(lngIndex, 3, IconXposition, False)
        ObjectChange(lngIndex, 4, IconYposition, False)
        ObjectChange(lngIndex, 70, strBitmap, False)
        ObjectChange(lngIndex, 32, False, False)
        ObjectChange(lngIndex, 45, "1,0,79,129,189", False)
        ObjectChange(lngIndex, 46, "1,0,255,255,255", False)
        ObjectChange(lngIndex, 47, "1,0,56,93,138", False)
        ChangesOf = True
        ' For example, a first icon 32 pixels wide moves the cursor from 24 to 24 + 32 + 24 = 80.
        IconXposition = IconXposition + lngWidth + 24
        ' The object index of the first placed icon is kept, because every row step reads its
        ' height field.
        If IconCurrent = 0 Then IconFirstIndex = lngIndex
        ' The row wraps once the cursor passes pDRAW.Width minus the current icon width. On an
        ' 800-pixel canvas with 32-pixel icons, that happens when X passes 768. X then returns to
        ' 24, and Y drops by field 7 of the first icon's record plus 24.
        Select Case IconXposition
            Case Is > pDRAW.Width - lngWidth
                IconXposition = 24
                strValues = Split(ObjectBase(IconFirstIndex), "|")
                IconYposition = IconYposition + Val(strValues(7)) + 24
        End Select
NextIcon:
        CurrentImage.Dispose()
        IconCurrent += 1
    End Sub

#End Region

#Region "Supporting Save Bitmap as Tiff"

    ''' <summary>
    ''' Copies the canvas image, deletes any existing file of that name, finds the TIFF encoder, and
    ''' saves with a single Quality encoder parameter. Errors are passed over by On Error Resume
    ''' Next, so a failed save shows no message and the wait cursor is reset only if execution
    ''' reaches the end.
    ''' </summary>
    Public Sub ConvertToTiff(Filename As String)
        Dim CurrentBase As Bitmap, MyEncoder As Imaging.Encoder, MyEncoderParameter As Imaging.EncoderParameter
        Dim ImageCodecInfo As ImageCodecInfo, MyEncoderParameters As Imaging.EncoderParameters
        On Error Resume Next '// Save file as Tiff
        Cursor = Cursors.WaitCursor
        CurrentBase = New Bitmap(pDRAW.Image)
        If System.IO.File.Exists(Filename) = True Then System.IO.File.Delete(Filename)
        ImageCodecInfo = GetEncoderInfo("image/tiff")
        MyEncoder = Imaging.Encoder.Quality
        MyEncoderParameters = New EncoderParameters(1)
        MyEncoderParameter = New EncoderParameter(MyEncoder, 4&)
        MyEncoderParameters.Param(0) = MyEncoderParameter
        CurrentBase.Save(Filename, ImageCodecInfo, MyEncoderParameters)
        CurrentBase.Dispose()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does a linear scan of the installed GDI+ encoders for an exact MIME-type match. It returns
    ''' Nothing when none matches, and that Nothing then goes to Bitmap.Save.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        On Error Resume Next  '// Encoder
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then Return encoders(j)
        Next
        Return Nothing
    End Function

#End Region

#Region "File Menu Options (Direct Button)"

    ''' <summary>
    ''' The menu handlers here forward a command code to CommandOf with "None" as the argument.
    ''' CommandOf decides what each code does.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(1, "None")
    End Sub

    ''' <summary>
    ''' Process.Start on a document path lets the shell open it with the program registered for that
    ''' extension. Settings are written first, and nothing happens if the template is missing.
    ''' </summary>
    Private Sub NewEmptyProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewEmptyProjectToolStripMenuItem.Click
        Dim FilenameOf As String
        On Error Resume Next
        FilenameOf = System.Windows.Forms.Application.StartupPath & "\Templates\CalvaVex Creative Studio.xd4"
        If System.IO.File.Exists(FilenameOf) = False Then Exit Sub
        SaveSettings()
        System.Diagnostics.Process.Start(FilenameOf)
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(2, "None")
    End Sub

    Private Sub ShowWizardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowWizardToolStripMenuItem.Click
        On Error Resume Next
        WizardShow()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(3, "None")
    End Sub

    Private Sub OpenNewWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenNewWindowToolStripMenuItem.Click
        Dim FilenameOf As String
        On Error Resume Next
        ' The handler does nothing while PNTM is showing, and launches whatever file
        ' CommandFileName currently names.
        If PNTM.Visible = True Then Exit Sub
        FilenameOf = CommandFileName
        If System.IO.File.Exists(FilenameOf) = False Then Exit Sub
        SaveSettings()
        System.Diagnostics.Process.Start(FilenameOf)
    End Sub

    Private Sub OpenStudioViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenStudioViewerToolStripMenuItem.Click
        Dim FilenameOf As String
        On Error Resume Next
        FilenameOf = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "CalvaVex Studio Viewer.exe")
        ' Collapses any doubled backslashes in the combined path before the existence check.
        FilenameOf = Replace(FilenameOf, "\\", "\")
        If System.IO.File.Exists(FilenameOf) = False Then Exit Sub
        System.Diagnostics.Process.Start(FilenameOf)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(4, "None")
    End Sub

    Private Sub PrintNowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintNowToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(5, "None")
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(6, "None")
    End Sub

    Private Sub PrintSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintSettingsToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(7, "None")
    End Sub

#End Region

#Region "Print Options"

    ''' <summary>
    ''' The print-option toggles flip their own check mark and ignore clicks while frmLoad is
    ''' visible. Nothing else changes here; the print code reads the check marks.
    ''' </summary>
    Private Sub IncludeCanvasEdgeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncludeCanvasEdgeToolStripMenuItem.Click
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        Select Case IncludeCanvasEdgeToolStripMenuItem.Checked
            Case True
                IncludeCanvasEdgeToolStripMenuItem.Checked = False
            Case False
                IncludeCanvasEdgeToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub IncludeEdgeFrameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncludeEdgeFrameToolStripMenuItem.Click
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        Select Case IncludeEdgeFrameToolStripMenuItem.Checked
            Case True
                IncludeEdgeFrameToolStripMenuItem.Checked = False
            Case False
                IncludeEdgeFrameToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub IncludeImageGridToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncludeImageGridToolStripMenuItem.Click
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        Select Case IncludeImageGridToolStripMenuItem.Checked
            Case True
                IncludeImageGridToolStripMenuItem.Checked = False
            Case False
                IncludeImageGridToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub PrintOnlyInsideFrameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintOnlyInsideFrameToolStripMenuItem.Click
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        Select Case PrintOnlyInsideFrameToolStripMenuItem.Checked
            Case True
                PrintOnlyInsideFrameToolStripMenuItem.Checked = False
            Case False
                PrintOnlyInsideFrameToolStripMenuItem.Checked = True
        End Select
    End Sub

#End Region

#Region "Main Menu Button"

    Private Sub TemplatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TemplatesToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(8, "None")
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub TemplateSearchToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        CommandOf(16, "None")
    End Sub

    Private Sub ClearBoardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearBoardToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(9, "None")
    End Sub

    Private Sub ResetShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetShapeToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(10, "None")
    End Sub

    Private Sub ExportSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSelectedToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(11, "None")
    End Sub

    Private Sub ExportAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAllToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(12, "None")
    End Sub

    Private Sub ImportFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportFileToolStripMenuItem.Click
        On Error Resume Next
        CommandOf(13, "None")
    End Sub

    Private Sub MoreOptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoreOptionsToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the default instance first makes VB create a fresh frmOptions for ShowDialog.
        ' Each open therefore starts from a newly loaded form.
        frmOptions.Dispose()
        frmOptions.ShowDialog()
    End Sub

    Private Sub CalvavexStudioHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalvavexStudioHelpToolStripMenuItem.Click
        Dim FilenameOf As String
        On Error Resume Next
        FilenameOf = Application.StartupPath & "\Help\CalvaVexHelp.exe"
        If System.IO.File.Exists(FilenameOf) = False Then Exit Sub
        System.Diagnostics.Process.Start(FilenameOf)
    End Sub

#End Region

#Region "Transparent Mode option"

    ''' <summary>
    ''' Flips the check mark and copies the new state to three other transparent-background items
    ''' and to the SaveAsTransparent flag, so all of them stay in step.
    ''' </summary>
    Private Sub SaveAsTransparentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsTransparentToolStripMenuItem.Click
        On Error Resume Next
        Select Case SaveAsTransparentToolStripMenuItem.Checked
            Case True
                SaveAsTransparentToolStripMenuItem.Checked = False
            Case False
                SaveAsTransparentToolStripMenuItem.Checked = True
        End Select
        TransparentBackgroundToolStripMenuItem.Checked = SaveAsTransparentToolStripMenuItem.Checked
        UStyle1.TransparentBackgroundToolStripMenuItem.Checked = SaveAsTransparentToolStripMenuItem.Checked
        UStyle2.TransparentBackgroundToolStripMenuItem.Checked = SaveAsTransparentToolStripMenuItem.Checked
        SaveAsTransparent = SaveAsTransparentToolStripMenuItem.Checked
        ' While TmTech is running, only the flags change. Otherwise the canvas is rebuilt by
        ' CreateWorld and TmTech is started at a 30 ms interval.
        If TmTech.Enabled = True Then Exit Sub
        CreateWorld(pDRAW, False)
        TmTech.Interval = 30
        TmTech.Enabled = True
    End Sub

#End Region

#Region "Close Program"

    Private Sub CloseCreativeStudioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseCreativeStudioToolStripMenuItem.Click
        On Error Resume Next
        ClosingTime()
    End Sub

#End Region

#Region "Background Color Option"

    ''' <summary>
    ''' With an object selected, ColorIndex 0 to 11 maps to record fields 45 to 56, and 12 and 13
    ''' map to fields 59 and 60; fields 57 and 58 are never read. Without a selection, the current
    ''' page's background is copied as "R,G,B". An object copy therefore has four values and a page
    ''' copy three, and PasteColor accepts both.
    ''' </summary>
    Private Sub CopyColor()
        Dim NewValue As String, strValues() As String
        On Error Resume Next
        NewValue = ""
        If SelectedOf <> -1 Then
            strValues = Split(ObjectBase(SelectedOf), "|")
            Select Case ColorIndex
                Case 0 : NewValue = strValues(45)
                Case 1 : NewValue = strValues(46)
                Case 2 : NewValue = strValues(47)
                Case 3 : NewValue = strValues(48)
                Case 4 : NewValue = strValues(49)
                Case 5 : NewValue = strValues(50)
                Case 6 : NewValue = strValues(51)
                Case 7 : NewValue = strValues(52)
                Case 8 : NewValue = strValues(53)
                Case 9 : NewValue = strValues(54)
                Case 10 : NewValue = strValues(55)
                Case 11 : NewValue = strValues(56)
                Case 12 : NewValue = strValues(59)
                Case 13 : NewValue = strValues(60)
            End Select
            ' Each color field has five comma parts, and parts 1 to 4 are kept. For example,
            ' "1,0,79,129,189" becomes "0,79,129,189".
            strValues = Split(NewValue, ",")
            NewValue = strValues(1) & "," & strValues(2) & "," & strValues(3) & "," & strValues(4)
        Else
            Select Case PageIndex
                Case 0 : NewValue = BackColorPage1.Color.R & "," & BackColorPage1.Color.G & "," & BackColorPage1.Color.B
                Case 1 : NewValue = BackColorPage2.Color.R & "," & BackColorPage2.Color.G & "," & BackColorPage2.Color.B
                Case 2 : NewValue = BackColorPage3.Color.R & "," & BackColorPage3.Color.G & "," & BackColorPage3.Color.B
                Case 3 : NewValue = BackColorPage4.Color.R & "," & BackColorPage4.Color.G & "," & BackColorPage4.Color.B
                Case 4 : NewValue = BackColorPage5.Color.R & "," & BackColorPage5.Color.G & "," & BackColorPage5.Color.B
                Case 5 : NewValue = BackColorPage6.Color.R & "," & BackColorPage6.Color.G & "," & BackColorPage6.Color.B
            End Select
        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(NewValue)
    End Sub

    ''' <summary>
    ''' Accepts "R,G,B", "A,R,G,B" or an HTML color, and fills the color labels. The result goes to
    ''' the page background when nothing is selected, and to UpdateOf(1) otherwise.
    ''' </summary>
    Private Sub PasteColor()
        Dim Values() As String, OrgColor As String, NewIndex As String
        On Error Resume Next
        If My.Computer.Clipboard.ContainsText() = False Then Exit Sub
        OrgColor = My.Computer.Clipboard.GetText
        ' For text containing "#", semicolons are stripped and HtmlToColor converts the rest
        ' before the separators are normalized.
        If OrgColor.Contains("#") = True Then
            OrgColor = Replace(OrgColor, ";", "")
            OrgColor = HtmlToColor(OrgColor)
        End If
        ' Spaces are removed, and colons, semicolons and hyphens become commas, so "79; 129; 189"
        ' splits the same way as "79,129,189".
        OrgColor = Replace(OrgColor, " ", "")
        OrgColor = Replace(OrgColor, ":", ",")
        OrgColor = Replace(OrgColor, ";", ",")
        OrgColor = Replace(OrgColor, "-", ",")
        Values = Split(OrgColor, ",")
        OrgColor = Values(0) & "," & Values(1) & "," & Values(2)
        ' With only three values, Values(3) raises an error, and On Error Resume Next skips the
        ' assignment. NewIndex stays Nothing, and VB string comparison treats Nothing as equal to
        ' "", so the RGB branch runs. With four values, the first is taken as alpha.
        NewIndex = Values(3)
        If NewIndex = "" Then
            LCOR.Text = Values(0)
            LCOG.Text = Values(1)
            LCOB.Text = Values(2)
        Else
            LCOA.Text = Values(0)
            LCOR.Text = Values(1)
            LCOG.Text = Values(2)
            LCOB.Text = Values(3)
        End If
        Select Case SelectedOf
            Case = -1
                ' The label texts are converted implicitly to integers for Color.FromArgb, and a
                ' Pen carries the color to BackcolorUpdate.
                Dim PenColor As New Pen(Color.FromArgb(LCOR.Text, LCOG.Text, LCOB.Text))
                BackcolorUpdate(PenColor)
            Case Else
                UpdateOf(1)
        End Select
    End Sub

    Private Sub CopyColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyColorToolStripMenuItem.Click
        On Error Resume Next
        CopyColor()
    End Sub

    ''' <summary>
    ''' Uses the same ColorIndex-to-field mapping as CopyColor, but passes the whole five-part field
    ''' to ToColor, then formats the result with ColorToHtml.
    ''' </summary>
    Private Sub CopyHtmlToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyHtmlToClipboardToolStripMenuItem.Click
        Dim NewValue As String, strValues() As String
        On Error Resume Next
        NewValue = ""
        If SelectedOf <> -1 Then
            strValues = Split(ObjectBase(SelectedOf), "|")
            Select Case ColorIndex
                Case 0 : NewValue = strValues(45)
                Case 1 : NewValue = strValues(46)
                Case 2 : NewValue = strValues(47)
                Case 3 : NewValue = strValues(48)
                Case 4 : NewValue = strValues(49)
                Case 5 : NewValue = strValues(50)
                Case 6 : NewValue = strValues(51)
                Case 7 : NewValue = strValues(52)
                Case 8 : NewValue = strValues(53)
                Case 9 : NewValue = strValues(54)
                Case 10 : NewValue = strValues(55)
                Case 11 : NewValue = strValues(56)
                Case 12 : NewValue = strValues(59)
                Case 13 : NewValue = strValues(60)
            End Select
            NewValue = ColorToHtml(ToColor(NewValue))
        Else
            Select Case PageIndex
                Case 0 : NewValue = ColorToHtml(BackColorPage1)
                Case 1 : NewValue = ColorToHtml(BackColorPage2)
                Case 2 : NewValue = ColorToHtml(BackColorPage3)
                Case 3 : NewValue = ColorToHtml(BackColorPage4)
                Case 4 : NewValue = ColorToHtml(BackColorPage5)
                Case 5 : NewValue = ColorToHtml(BackColorPage6)
            End Select
        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(NewValue)
    End Sub

    Private Sub PasteColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteColorToolStripMenuItem.Click
        On Error Resume Next
        PasteColor()
    End Sub

    Private Sub DynamicOpacityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DynamicOpacityToolStripMenuItem.Click
        On Error Resume Next
        ' The information message appears only when the option is switched on. UpdateOf(1) runs in
        ' both directions, so the selection is redrawn either way.
        Select Case DynamicOpacityToolStripMenuItem.Checked
            Case True
                DynamicOpacityToolStripMenuItem.Checked = False
            Case False
                DynamicOpacityToolStripMenuItem.Checked = True
                MsgBox(mLang.I10660A, MsgBoxStyle.Information, ApplicationTitle)
        End Select
        UpdateOf(1)
    End Sub

    Private Sub ColorLevelsMinusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorLevelsMinusToolStripMenuItem.Click
        On Error Resume Next
        ColorTone(False)
    End Sub

    Private Sub ColorLevelsPlusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorLevelsPlusToolStripMenuItem.Click
        On Error Resume Next
        ColorTone(True)
    End Sub

#End Region

#Region "Color Clone"

    Private Sub CloneColorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloneColorsToolStripMenuItem.Click
        On Error Resume Next
        ColorClone()
    End Sub

    ''' <summary>
    ''' Dispose before ShowDialog makes a new default frmClone instance each time.
    ''' </summary>
    Private Sub CloneSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloneSettingsToolStripMenuItem.Click
        On Error Resume Next
        frmClone.Dispose()
        frmClone.ShowDialog()
    End Sub

    Private Sub DetectSameColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetectSameColorToolStripMenuItem.Click
        On Error Resume Next
        ' The handler stops unless CheckObjectSelected confirms a selection.
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        UView1.DetectSameColor()
    End Sub

    Private Sub SaveCloneDataToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveCloneDataToToolStripMenuItem.Click
        Dim UpdateDataOf As String
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        ' A blank or "0" clone setting is treated as unreadable, and nothing is written.
        Select Case CloneSettings
            Case "" : MsgBox("Clone setting, has read error?")
                Exit Sub
            Case "0" : MsgBox("Clone setting, has read error?")
                Exit Sub
        End Select
        ' The two check states become "True"/"False" text. They are joined with CloneSettings by
        ' "#" and written to field 44 through ChangesMultipleData.
        UpdateDataOf = UStyle1.UseSheetsForTextToolStripMenuItem.Checked & "#" & UStyle1.KeepShapeStyleToolStripMenuItem.Checked & "#" & CloneSettings
        ChangesMultipleData(True, 44, UpdateDataOf, False)
    End Sub

#End Region

#Region "Begin Extract PDF (Portable Document Format) - Page view only"

    ''' <summary>
    ''' Builds an A4 PDF. The current page goes first, then one new PDF page for each of the stores
    ''' Page01Base to Page05Base that is not empty, each loaded with PageMemory before it is drawn.
    ''' Canvases wider than 850 pixels get different margins, which pair with the rotation applied
    ''' in PortableDocumentAdd.
    ''' </summary>
    Private Sub PortableDocumentFormat(ByVal Filename As String)
        Dim PdfDocument As New Document(PageSize.A4, 20, 0, 2, 0)
        Dim strTitle As String, CurrentListing As Integer
        If pDRAW.Width > 850 Then
            PdfDocument = New Document(PageSize.A4, -1, 12, 3, 13)
        End If
        Cursor.Current = Cursors.WaitCursor
        ' The page shown before export is stored so the catch block and the success path can both
        ' switch back to it.
        CurrentListing = PageIndex
        Try
            ' FileMode.Create overwrites an existing file of the same name.
            PdfWriter.GetInstance(PdfDocument, New FileStream(Filename, FileMode.Create))
            PdfDocument.Open()
            strTitle = System.IO.Path.GetFileName(Filename)
            ' The last four characters are cut off as the extension, so "plan.pdf" gives the title
            ' "plan".
            strTitle = Strings.Left(strTitle, Len(strTitle) - 4)
            PdfDocument.AddTitle(strTitle)
            PdfDocument.AddAuthor(ApplicationTitle)
            PdfDocument.AddSubject("Graphics")
            PdfDocument.AddKeywords(mLang.I10410A)
            PdfDocument.AddCreator(ApplicationTitle & " v" & ApplicationVersion)
            PortableDocumentAdd(PdfDocument)
            If Page01Base.Count <> 0 Then
                PdfDocument.NewPage()
                PageMemory(1, False)
                PortableDocumentAdd(PdfDocument)
            End If
            If Page02Base.Count <> 0 Then
                PdfDocument.NewPage()
                PageMemory(2, False)
                PortableDocumentAdd(PdfDocument)
            End If
            If Page03Base.Count <> 0 Then
                PdfDocument.NewPage()
                PageMemory(3, False)
                PortableDocumentAdd(PdfDocument)
            End If
            If Page04Base.Count <> 0 Then
                PdfDocument.NewPage()
                PageMemory(4, False)
                PortableDocumentAdd(PdfDocument)
            End If
            If Page05Base.Count <> 0 Then
                PdfDocument.NewPage()
                PageMemory(5, False)
                PortableDocumentAdd(PdfDocument)
            End If
            PageMemory(CurrentListing, False)
        Catch OtherError As Exception
            MsgBox(OtherError.Message, MsgBoxStyle.Exclamation, ApplicationTitle)
            PageMemory(CurrentListing, False)
        Finally
            ' Close runs in Finally, even after an exception. All exceptions are caught and
            ' reported with a message.
            PdfDocument.Close()
            Dim Exist_PDF_Failed As Boolean = File.Exists(Filename) = True
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Renders the current page through ImageSupply, saves it as PNG to a fixed file in the temp
    ''' folder, and adds it to the PDF through iTextSharp. The temp file is deleted and rewritten
    ''' for each page, so pages never share stale image data.
    ''' </summary>
    Private Sub PortableDocumentAdd(ByVal DocumentOf As Document)
        Dim TempImage As Bitmap, TempHeight As Integer, TempWidth As Integer
        Dim TempFile As String, pdfImage As iTextSharp.text.Image, TempImageFile As String
        On Error Resume Next  '// Must assure portable fall no error
        TempImage = New Bitmap(ImageSupply(False, True))
        TempWidth = TempImage.Width
        TempHeight = TempImage.Height
        TempImageFile = System.IO.Path.Combine(System.IO.Path.GetTempPath, "XK22B1.dat")
        If System.IO.File.Exists(TempImageFile) = True Then
            System.IO.File.Delete(TempImageFile)
        End If
        TempImage.Save(TempImageFile, ImageFormat.Png)
        TempImage.Dispose()
        TempFile = TempImageFile
        pdfImage = iTextSharp.text.Image.GetInstance(TempFile)
        pdfImage.Alignment = iTextSharp.text.Image.MIDDLE_ALIGN
        ' ScaleToFit keeps the aspect ratio within a box made from the pixel size divided by 1.36.
        ' A 1020 x 680 image fits a 750 x 500 box, and because it is wider than 850 pixels it is
        ' also rotated by -90 degrees.
        pdfImage.ScaleToFit(TempWidth / 1.36, TempHeight / 1.36)
        Select Case TempWidth
            Case Is > 850
                pdfImage.RotationDegrees = -90
        End Select
        DocumentOf.Add(pdfImage)
    End Sub

#End Region

End Class
