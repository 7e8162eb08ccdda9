' Keeps the image editor's undo history and handles its file, clipboard, filter and resize actions
' for the selected object. ImageUndoAdd pushes an image into one of 30 numbered slots on
' _UndoBase, tracked by UndoIndex, and ImageUndo pops the top slot back into IMGP and the size
' boxes. Opening, pasting and resizing each push the current IMGP image before replacing it and
' then refresh through TextSetup. Paste and resize go on to AcceptChanges, which encodes the image
' with ImageGetString, writes it into the selected pipe-separated record of ObjectBase and starts
' frmMain.TmTech. Every routine runs under On Error Resume Next, so a failing statement is skipped
' and the next one still runs.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Pushes Img onto the undo stack. UndoIndex 0 means the stack is empty, so the first push
    ''' lands in slot 1. With UndoIndex at 3, it becomes 4 and Img goes into UndoImage04. The slot
    ''' holds the same object reference as Img, so later drawing into that image would also change
    ''' the saved step.
    ''' </summary>
    Public Sub ImageUndoAdd(Img As Image)
        On Error Resume Next
        ' The increment happens before the slot is chosen, which is why UndoIndex always equals
        ' the number of the newest filled slot.
        If UndoIndex < 30 Then UndoIndex += 1
        Select Case UndoIndex
            Case 1
                _UndoBase.UndoImage01 = Img
            Case 2
                _UndoBase.UndoImage02 = Img
            Case 3
                _UndoBase.UndoImage03 = Img
            Case 4
                _UndoBase.UndoImage04 = Img
            Case 5
                _UndoBase.UndoImage05 = Img
            Case 6
                _UndoBase.UndoImage06 = Img
            Case 7
                _UndoBase.UndoImage07 = Img
            Case 8
                _UndoBase.UndoImage08 = Img
            Case 9
                _UndoBase.UndoImage09 = Img
            Case 10
                _UndoBase.UndoImage10 = Img
            Case 11
                _UndoBase.UndoImage11 = Img
            Case 12
                _UndoBase.UndoImage12 = Img
            Case 13
                _UndoBase.UndoImage13 = Img
            Case 14
                _UndoBase.UndoImage14 = Img
            Case 15
                _UndoBase.UndoImage15 = Img
            Case 16
                _UndoBase.UndoImage16 = Img
            Case 17
                _UndoBase.UndoImage17 = Img
            Case 18
                _UndoBase.UndoImage18 = Img
            Case 19
                _UndoBase.UndoImage19 = Img
            Case 20
                _UndoBase.UndoImage20 = Img
            Case 21
                _UndoBase.UndoImage21 = Img
            Case 22
                _UndoBase.UndoImage22 = Img
            Case 23
                _UndoBase.UndoImage23 = Img
            Case 24
                _UndoBase.UndoImage24 = Img
            Case 25
                _UndoBase.UndoImage25 = Img
            Case 26
                _UndoBase.UndoImage26 = Img
            Case 27
                _UndoBase.UndoImage27 = Img
            Case 28
                _UndoBase.UndoImage28 = Img
            Case 29
                _UndoBase.UndoImage29 = Img
            Case 30
                _UndoBase.UndoImage30 = Img
                ' Once all 30 slots are used, the index is held at 30, so every later add
                ' overwrites slot 30 while slots 1 to 29 stay as they are.
        End Select
    End Sub
    ''' <summary>
    ''' Restores the newest saved image. The slot is chosen by UndoIndex: after three pushes it
    ''' reads UndoImage03, leaves the index at 2, and the next call reads UndoImage02.
    ''' </summary>
    Public Sub ImageUndo(IndexOf As Integer)
        On Error Resume Next
        ' An empty stack returns here without touching the display or the size boxes.
        If (UndoIndex = 0) Then Exit Sub
        Select Case UndoIndex
            Case 1
                UsingImage = _UndoBase.UndoImage01
            Case 2
                UsingImage = _UndoBase.UndoImage02
            Case 3
                UsingImage = _UndoBase.UndoImage03
            Case 4
                UsingImage = _UndoBase.UndoImage04
            Case 5
                UsingImage = _UndoBase.UndoImage05
            Case 6
                UsingImage = _UndoBase.UndoImage06
            Case 7
                UsingImage = _UndoBase.UndoImage07
            Case 8
                UsingImage = _UndoBase.UndoImage08
            Case 9
                UsingImage = _UndoBase.UndoImage09
            Case 10
                UsingImage = _UndoBase.UndoImage10
            Case 11
                UsingImage = _UndoBase.UndoImage11
            Case 12
                UsingImage = _UndoBase.UndoImage12
            Case 13
                UsingImage = _UndoBase.UndoImage13
            Case 14
                UsingImage = _UndoBase.UndoImage14
            Case 15
                UsingImage = _UndoBase.UndoImage15
            Case 16
                UsingImage = _UndoBase.UndoImage16
            Case 17
                UsingImage = _UndoBase.UndoImage17
            Case 18
                UsingImage = _UndoBase.UndoImage18
            Case 19
                UsingImage = _UndoBase.UndoImage19
            Case 20
                UsingImage = _UndoBase.UndoImage20
            Case 21
                UsingImage = _UndoBase.UndoImage21
            Case 22
                UsingImage = _UndoBase.UndoImage22
            Case 23
                UsingImage = _UndoBase.UndoImage23
            Case 24
                UsingImage = _UndoBase.UndoImage24
            Case 25
                UsingImage = _UndoBase.UndoImage25
            Case 26
                UsingImage = _UndoBase.UndoImage26
            Case 27
                UsingImage = _UndoBase.UndoImage27
            Case 28
                UsingImage = _UndoBase.UndoImage28
            Case 29
                UsingImage = _UndoBase.UndoImage29
            Case 30
                UsingImage = _UndoBase.UndoImage30
        End Select
        ' The decrement comes after the read so the next undo takes the older slot. The slot is
        ' not cleared, and the next push overwrites it.
        UndoIndex -= 1
        UpdateWorking = True
        IMGP.Image = UsingImage
        ' TXCS gets the width and TXBS the height, the same pairing RESIZEOF reads back. If the
        ' slot held Nothing, these lines raise errors that On Error Resume Next skips.
        TXCS.Text = UsingImage.Width
        TXBS.Text = UsingImage.Height
        TextSetup()
        UpdateWorking = False
    End Sub
    ''' <summary>
    ''' Opens the filter dialog on a fresh copy of the current image.
    ''' </summary>
    Public Sub FilterSetup()
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Disposing the default form instance makes the next reference to frmFilter create a new
        ' one, so no state from an earlier filter session remains.
        frmFilter.Dispose()
        frmFilter.BackupImage = IMGP.Image
        frmFilter.SetupFilter()
        ' The wait cursor is restored before the modal ShowDialog, which blocks until the filter
        ' form closes.
        Cursor = Cursors.Default
        frmFilter.ShowDialog()
    End Sub
    ''' <summary>
    ''' Throws away all adjustments by writing BackupImage back into the selected record, after
    ''' recording an undo point and marking the document changed.
    ''' </summary>
    Private Sub ResetOfImage()
        On Error Resume Next
        UndoPoint()
        ChangesOf = True
        ' BackupImage is copied into a new Bitmap, encoded in ImageFormatOf, and the resulting
        ' string is written to field 70 of the selected record before UpdateImage redraws.
        Dim Newbmp As New Bitmap(BackupImage)
        Dim ImageStream As String = ImageGetString(Newbmp, ImageFormatOf)
        ObjectChange(SelectedOf, 70, ImageStream, True)
        UpdateImage(True)
        ' The adjustment labels are zeroed and the invert and grayscale items unchecked while
        ' UpdateWorking is raised; UpdateValue runs only after it is lowered.
        UpdateWorking = True
        LACR.Text = "0"
        LACG.Text = "0"
        LACB.Text = "0"
        LAHU.Text = "0"
        LASA.Text = "0"
        LABR.Text = "0"
        LARF.Text = "0"
        LARO.Text = "0"
        InvertColorsToolStripMenuItem.Checked = False
        GrayscaleImageToolStripMenuItem.Checked = False
        UpdateWorking = False
        UpdateValue()
    End Sub
    ''' <summary>
    ''' Commits the shown image into the selected record. RestoreOf substitutes BackupImage for the
    ''' edited image, and CloseOf decides whether TmClose is started at the end.
    ''' </summary>
    Public Sub AcceptChanges(CloseOf As Boolean, RestoreOf As Boolean)
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' FirstUndoPoint makes only the first accept after it is set record an undo point and mark
        ' changes; later accepts skip this until it is set again.
        Select Case FirstUndoPoint
            Case True
                UndoPoint()
                ChangesOf = True
                FirstUndoPoint = False
        End Select
        ' Width and height start from the shown image and are replaced by fields 6 and 7 of the
        ' record when either size option is checked. Only the resize option rescales the bitmap: a
        ' 400x300 image with fields 200 and 150 becomes a 200x150 bitmap. With only the aspect
        ' option checked, the bitmap stays 400x300 while 200 and 150 are written back as the size.
        Dim Newbmp As New Bitmap(IMGP.Image)
        Dim WidthOf As Integer = Newbmp.Width
        Dim HeightOf As Integer = Newbmp.Height
        ' Records are pipe-separated. This routine uses field 0 (replaced by GenerateIdentity), 3
        ' and 4 (position), 6 and 7 (size), 38, 65 and 70.
        Dim IMGSplit() As String = Split(ObjectBase(SelectedOf), "|")
        Select Case KeepShapeAspectRatioToolStripMenuItem.Checked
            Case True
                WidthOf = IMGSplit(6)
                HeightOf = IMGSplit(7)
        End Select
        Select Case ResizeImageToShapeSizeToolStripMenuItem.Checked
            Case True
                WidthOf = IMGSplit(6)
                HeightOf = IMGSplit(7)
                Newbmp = New Bitmap(IMGP.Image, WidthOf, HeightOf)
        End Select
        ' On restore, BackupImage itself becomes the result and is also kept in TempImage.
        Select Case RestoreOf
            Case True
                Newbmp = BackupImage
                TempImage = Newbmp
        End Select
        ' The image is encoded once here, and both ImageObject branches use this same string.
        Dim ImageStream As String = ImageGetString(Newbmp, ImageFormatOf)
        Select Case ImageObject
            ' For ImageObject 0, the stream goes into field 65, and the decoded image and the
            ' stream are added to TextureBase.
            Case 0
                Dim ImageName As String = IMGSplit(65)
                Dim ImageBTM As Image = ImageSetStream(ImageStream, 0, 0, False)
                ObjectChange(SelectedOf, 65, ImageStream, False)
                TextureBase.Add(ImageBTM, ImageStream)
            ' For ImageObject 1, the record gets a new identity in field 0, the new size and image
            ' stream, and ImageAdd registers the stream under the new identity.
            Case 1
                Dim IMGTEMP As String = IMGSplit(0)
                Dim OldTemp As String = IMGTEMP
                IMGTEMP = GenerateIdentity()
                ObjectChange(SelectedOf, 0, IMGTEMP, False)
                ObjectChange(SelectedOf, 6, WidthOf, False)
                ObjectChange(SelectedOf, 7, HeightOf, False)
                ObjectChange(SelectedOf, 70, ImageStream, False)
                ImageAdd(IMGTEMP, ImageStream)
                Dim TemplateOf As String = IMGSplit(38)
                ' When the selected record's field 38 is empty or "0", the scan is skipped.
                ' Otherwise every record whose field 38 contains the old identity has it replaced:
                ' with old "A1" and new "B7", a field reading "A1,C2" becomes "B7,C2".
                Select Case TemplateOf
                    Case "", "0"
                    Case Else
                        For F As Long = 0 To ObjectBase.Count - 1
                            IMGSplit = Split(ObjectBase(F), "|")
                            TemplateOf = IMGSplit(38)
                            Select Case TemplateOf.Contains(OldTemp)
                                Case True
                                    TemplateOf = Replace(TemplateOf, OldTemp, IMGTEMP)
                                    ObjectChange(F, 38, TemplateOf, False)
                            End Select
                            ' Pending window messages are processed once per record on each pass
                            ' over ObjectBase.
                            Application.DoEvents()
                        Next
                End Select
                ' The record is split again because the loop reused IMGSplit for other records,
                ' and position and size must come from the selected record as it now stands.
                IMGSplit = Split(ObjectBase(SelectedOf), "|")
                Dim CTR_XOf As Integer = IMGSplit(3)
                Dim CTR_YOf As Integer = IMGSplit(4)
                Dim WIDTHPASTE As Integer = IMGSplit(6)
                Dim HEIGHTPASTE As Integer = IMGSplit(7)
                ' Keeps at least 10 pixels of the object inside the left edge. With X at -250 and
                ' width 200, -250+200-10 is -60, so X is set to 10.
                Select Case CTR_XOf + WIDTHPASTE - 10
                    Case Is < 0
                        ObjectChange(SelectedOf, 3, 10, False)
                End Select
                ' With a canvas 800 wide, X at 795 and width 200, 805 exceeds 800, so X becomes
                ' 800-200-10 = 590.
                Select Case CTR_XOf + 10
                    Case Is > frmMain.pDRAW.Width
                        ObjectChange(SelectedOf, 3, frmMain.pDRAW.Width - WIDTHPASTE - 10, False)
                End Select
                ' The same two checks as for X run for Y against the canvas height, using fields 4
                ' and 7.
                Select Case CTR_YOf + HEIGHTPASTE - 10
                    Case Is < 0
                        ObjectChange(SelectedOf, 4, 10, False)
                End Select
                Select Case CTR_YOf + 10
                    Case Is > frmMain.pDRAW.Height
                        ObjectChange(SelectedOf, 4, frmMain.pDRAW.Height - HEIGHTPASTE - 10, False)
                End Select
        End Select
        ' UsingImage and IMGP are pointed at the committed bitmap so later edits start from it,
        ' and TmTech is started at 100 ms.
        UsingImage = Newbmp
        IMGP.Image = Newbmp
        TextSetup()
        Cursor = Cursors.Default
        frmMain.TmTech.Interval = 100
        frmMain.TmTech.Enabled = True
        ' Only a closing accept starts TmClose at 200 ms; otherwise the form stays open.
        Select Case CloseOf
            Case False
                Exit Sub
        End Select
        TmClose.Interval = 200
        TmClose.Enabled = True
    End Sub
    ''' <summary>
    ''' Puts a watermarked copy of the shown image on the clipboard; DrawWatermark draws on a
    ''' same-size copy, so IMGP itself is not marked.
    ''' </summary>
    Private Sub CopyOfImage()
        On Error Resume Next
        My.Computer.Clipboard.Clear()
        Dim Newbmp As New Bitmap(IMGP.Image, IMGP.Image.Width, IMGP.Image.Height)
        Dim FrameGraphics As Graphics = Graphics.FromImage(Newbmp)
        DrawWatermark(FrameGraphics, Newbmp.Width, Newbmp.Height, WatermarkCode)
        FrameGraphics.Dispose()
        My.Computer.Clipboard.SetImage(Newbmp)
    End Sub
    ''' <summary>
    ''' Replaces the image from the clipboard. A bitmap on the clipboard is taken first, then any
    ''' file list. Both can run in one call, and each accepted file pushes an undo step and calls
    ''' AcceptChanges, so the last file read ends up shown and committed.
    ''' </summary>
    Private Sub PasteOfImage()
        On Error Resume Next
        If My.Computer.Clipboard.ContainsImage = True Then
            Dim Newbmp As New Bitmap(My.Computer.Clipboard.GetImage)
            ' The bitmap is saved to a fixed temp file, deleted beforehand, and the image is
            ' swapped in only if that file exists after the save.
            Dim TempName As String = Path.Combine(Path.GetTempPath, "XCDGFT.dat")
            Select Case File.Exists(TempName)
                Case True
                    File.Delete(TempName)
            End Select
            Newbmp.Save(TempName)
            Select Case File.Exists(TempName)
                Case True
                    ImageUndoAdd(IMGP.Image)
                    IMGP.Image = Nothing
                    IMGP.Image = Newbmp
                    UsingImage = IMGP.Image
                    TextSetup()
                    AcceptChanges(False, False)
            End Select
        End If
        If My.Computer.Clipboard.ContainsFileDropList = True Then
            Dim Files As System.Collections.Specialized.StringCollection = My.Computer.Clipboard.GetFileDropList()
            Dim SEF As System.Collections.Specialized.StringEnumerator = Files.GetEnumerator()
            While SEF IsNot Nothing AndAlso SEF.MoveNext
                Dim FNS As String = SEF.Current
                Select Case File.Exists(FNS)
                    Case True
                        Dim FNSEX As Boolean = False
                        ' The extension is the text after the last dot, lowercased. A name with no
                        ' dot compares as a whole and is skipped.
                        Select Case FNS.Substring(FNS.LastIndexOf(".") + 1).ToLower()
                            Case "bmp", "jpg", "jpeg", "gif", "ico", "emf", "wmf", "png", "tif", "tiff", "exif"
                                FNSEX = True
                        End Select
                        If FNSEX = True Then
                            Dim Newbmp As New Bitmap(FNS)
                            Dim TempName As String = Path.Combine(Path.GetTempPath, "XCDGFT.dat")
                            Select Case File.Exists(TempName)
                                Case True
                                    File.Delete(TempName)
                            End Select
                            Newbmp.Save(TempName)
                            Select Case File.Exists(TempName)
                                Case True
                                    ImageUndoAdd(IMGP.Image)
                                    IMGP.Image = Nothing
                                    IMGP.Image = Newbmp
                                    UsingImage = IMGP.Image
                                    TextSetup()
                                    AcceptChanges(False, False)
                            End Select
                        End If
                End Select
            End While
        End If
    End Sub
    ''' <summary>
    ''' FileName only seeds the dialog's folder and name; the chosen file becomes ImageFileName.
    ''' </summary>
    Private Sub OpenOfImage(FileName As String)
        On Error Resume Next
        Dim OFn As String = Path.GetFileName(FileName)
        ' Drops the last four characters, so "photo.png" becomes "photo", while "photo.jpeg"
        ' leaves "photo.".
        OFn = Strings.Left(OFn, Len(OFn) - 4)
        Dim myopen As New OpenFileDialog
        With myopen
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf;*.emf;*.exif"
            Select Case File.Exists(FileName)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = OFn
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ImageFileName = .FileName
                ' The file is copied into a new Bitmap and the source disposed, because GDI+ keeps
                ' a file locked while a Bitmap loaded from it is alive.
                Dim SourceBmp As New Bitmap(ImageFileName)
                Dim Newbmp As New Bitmap(SourceBmp)
                SourceBmp.Dispose()
                ' A wmf file is loaded again through Metafile and rendered into a bitmap that
                ' replaces the first copy.
                Select Case ImageFileName.Substring(ImageFileName.LastIndexOf(".") + 1).ToLower()
                    Case "wmf"
                        Dim metaFile As New Metafile(ImageFileName)
                        Newbmp.Dispose()
                        Newbmp = New Bitmap(metaFile)
                        metaFile.Dispose()
                End Select
                ' The previous image is pushed for undo. Unlike paste, opening does not call
                ' AcceptChanges, so the record changes only when an accept follows.
                ImageUndoAdd(IMGP.Image)
                IMGP.Image = Nothing
                IMGP.Image = Newbmp
                UsingImage = IMGP.Image
                TextSetup()
                Application.DoEvents()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes a watermarked copy of the shown image in the format chosen by the extension.
    ''' </summary>
    Private Sub SaveOfImage(FileName As String)
        On Error Resume Next
        Dim OFn As String = Path.GetFileName(FileName)
        ' Taking zero characters off keeps the full file name, extension included.
        OFn = Strings.Left(OFn, Len(OFn) - 0)
        Dim mysave As New SaveFileDialog
        With mysave
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|" & _
            "Portable Graphics (*.png)|*.png|Tagged Image File (*.tif)|*.tif|Windows Metafile (*.wmf)|*.wmf|Windows Enhanced Metafile (*.emf)|*.emf|Exchangeable Image (*.exif)|*.exif"
            ' ImageFilter is set from the saved extension below, so the next save dialog starts on
            ' the last format used.
            .FilterIndex = ImageFilter
            Select Case File.Exists(FileName)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = OFn
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            ' The watermark, the DPI and the optional transparency are applied to a copy before
            ' the dialog opens, and the copy is disposed at the end even if the dialog is
            ' cancelled.
            Dim Newbmp As New Bitmap(IMGP.Image, IMGP.Image.Width, IMGP.Image.Height)
            Dim FrameGraphics As Graphics = Graphics.FromImage(Newbmp)
            DrawWatermark(FrameGraphics, Newbmp.Width, Newbmp.Height, WatermarkCode)
            FrameGraphics.Dispose()
            Newbmp.SetResolution(DPISaveImageW, DPISaveImageH)
            Select Case MakeTransparentToolStripMenuItem.Checked
                Case True
                    Newbmp.MakeTransparent()
            End Select
            If mysave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Clearing Err here makes the check below reflect only the save itself.
                Err.Clear()
                Select Case mysave.FileName.Substring(mysave.FileName.LastIndexOf(".") + 1).ToLower()
                    Case "bmp"
                        ImageFilter = 1
                        Newbmp.Save(mysave.FileName, ImageFormat.Bmp)
                    Case "jpg", "jpeg"
                        ImageFilter = 2
                        ' JPEG, and exif whose files are JPEG, is written at quality 100; wmf and
                        ' emf go through SaveMetafile. The other formats use the plain Save call
                        ' with their ImageFormat.
                        SaveJpgWithCompression(Newbmp, mysave.FileName, 100)
                    Case "gif"
                        ImageFilter = 3
                        Newbmp.Save(mysave.FileName, ImageFormat.Gif)
                    Case "png"
                        ImageFilter = 4
                        Newbmp.Save(mysave.FileName, ImageFormat.Png)
                    Case "tif", "tiff"
                        ImageFilter = 5
                        Newbmp.Save(mysave.FileName, ImageFormat.Tiff)
                    Case "wmf"
                        ImageFilter = 6
                        SaveMetafile(Newbmp, mysave.FileName, True)
                    Case "emf"
                        ImageFilter = 7
                        SaveMetafile(Newbmp, mysave.FileName, False)
                    Case "exif"
                        ImageFilter = 8
                        SaveJpgWithCompression(Newbmp, mysave.FileName, 100)
                End Select
                ' A path is kept in ImageFileName only after an error-free save; otherwise the
                ' user sees a message and the old name stays.
                Select Case Err.Number
                    Case 0
                        ImageFileName = .FileName
                    Case Else
                        MsgBox("The image could not be saved.", MsgBoxStyle.Exclamation)
                End Select
            End If
            Newbmp.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Resizes to the size typed into TXCS and TXBS, optionally keeping the aspect ratio, then
    ''' commits through AcceptChanges.
    ''' </summary>
    Private Sub RESIZEOF()
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        UpdateWorking = True
        Dim WidthOf As Integer = IMGP.Image.Width
        Dim NewWidth As Integer = Val(TXCS.Text)
        Dim HeightOf As Integer = IMGP.Image.Height
        Dim NewHeight As Integer = Val(TXBS.Text)
        ' With CheckValue true and CHRZ checked, one dimension follows the other. If the width is
        ' unchanged and the height differs, the width is scaled by the height percentage. A
        ' changed width always wins, and the typed height is then ignored. For a 400x300 image
        ' where PercentOf returns 50, the height becomes 300/100*50 = 150.
        Select Case frmMain.CheckValue(TXCS.Text)
            Case True
                Select Case CHRZ.Checked
                    Case True
                        Select Case WidthOf
                            Case NewWidth
                                Select Case HeightOf
                                    Case NewHeight
                                    Case Else
                                        Dim percentHeight As Integer = PercentOf(NewHeight, IMGP.Image.Height)
                                        Dim nWidth As Integer = IMGP.Image.Width / 100 * percentHeight
                                        NewWidth = nWidth
                                End Select
                            Case Else
                                Dim percentWidth As Integer = PercentOf(NewWidth, IMGP.Image.Width)
                                Dim nHeight As Integer = IMGP.Image.Height / 100 * percentWidth
                                NewHeight = nHeight
                        End Select
                End Select
        End Select
        ' The current image is pushed for undo before resizing.
        ImageUndoAdd(IMGP.Image)
        Dim Newbmp As New Bitmap(IMGP.Image)
        ' A nonzero ZoomValue routes through ImageZoom. It is reset to 0 below, so it affects only
        ' this resize.
        Select Case ZoomValue
            Case 0
                UsingImage = ImageResize(Newbmp, NewWidth, NewHeight)
            Case Else
                UsingImage = ImageZoom(Newbmp, NewWidth, NewHeight, ZoomValue)
        End Select
        TempImage = UsingImage
        IMGP.Image = UsingImage
        ' The boxes are rewritten with the actual result size, which can differ from what was
        ' typed after the aspect adjustment.
        TXCS.Text = IMGP.Image.Width
        TXBS.Text = IMGP.Image.Height
        TXPR.Text = "0"
        TextSetup()
        ZoomValue = 0
        AcceptChanges(False, False)
        UpdateWorking = False
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Stretches Img to WidthOf by HeightOf pixels and returns a new bitmap; Nothing in gives
    ''' Nothing out.
    ''' </summary>
    Private Function ImageResize(Img As Image, WidthOf As Integer, HeightOf As Integer) As Image
        On Error Resume Next
        If Img Is Nothing Then
            Return Nothing
        End If
        Dim ExtraOneLeft As Integer = 0
        Dim ExtraOneTop As Integer = 0
        Dim ExtraOneWidth As Integer = 0
        Dim ExtraOneHeight As Integer = 0
        Dim Newbmp As New Bitmap(Img)
        Dim newImg As New Bitmap(WidthOf, HeightOf)
        Dim g As Graphics = Graphics.FromImage(newImg)
        ' With all four extra offsets at 0, the whole source rectangle is drawn stretched to fill
        ' the target exactly.
        g.DrawImage(Newbmp, New Rectangle(0 - ExtraOneLeft, 0 - ExtraOneTop, WidthOf + ExtraOneWidth, HeightOf + ExtraOneHeight), New Rectangle(0, 0, Newbmp.Width, Newbmp.Height), GraphicsUnit.Pixel)
        g.Dispose()
        ' The stretched result is drawn once more, unscaled, onto a second bitmap of the same
        ' size, which is what the function returns.
        Dim Resizebmp As New Bitmap(WidthOf, HeightOf)
        g = Graphics.FromImage(Resizebmp)
        g.DrawImage(newImg, 0, 0)
        g.Dispose()
        Return Resizebmp
    End Function
End Class
