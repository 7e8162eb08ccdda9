' Brings images into the drawing from the clipboard, from dropped file lists and from open
' dialogs, and exports the drawing or the selected image object through a save dialog. Most import
' routes funnel into GuideImage (icon files go to OpenExtractIcons). GuideImage decodes the file
' through Guardian's stream helpers, may rescale it and make it transparent, and takes an undo
' point. It then either appends a new object through AddNewImage or replaces the image of an
' existing entry in Guardian.ObjectBase and Guardian.ImageBase, whose records are pipe-separated
' strings read by fixed field index. The open and save dialogs share ImageFilter and
' ImageFileName, so the last chosen type and file carry over between them; the dialogs start
' TmRelease when they finish, and GuideImage starts both TmRelease and TmTech.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing.Text
Imports System.IO.Compression

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm


    ''' <summary>
    ''' Takes the clipboard image, or else each supported image file on the clipboard's file drop
    ''' list, re-encodes it in Guardian.ImageFormatOf into a temporary file and hands that file to
    ''' GuideImage.
    ''' </summary>
    Public Sub PasteOfImage()
        Dim AllowOnce As Boolean = True
        ' A failing clipboard read, decode or file operation is skipped rather than raised; the
        ' File.Exists checks further down decide whether anything is imported.
        On Error Resume Next
        If My.Computer.Clipboard.ContainsImage Then
            Dim cBitMap As New Bitmap(My.Computer.Clipboard.GetImage)
            Dim FileTemp As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
            Dim fExist As Boolean = File.Exists(FileTemp)
            ' Deleting any leftover temp file first means the existence check after the save
            ' proves the file was written by this call and not by an earlier paste.
            If fExist = AllowOnce Then File.Delete(FileTemp)
            ' With ApplicationProvide 0 the clipboard image is first compared with
            ' ImageCopyIntern, and with 1 it is saved directly; any other value saves nothing, so
            ' the existence check below ends the method.
            Select Case Guardian.ApplicationProvide
                Case Is = 0
                    Dim bFounded As Boolean = False
                    ' The match test uses width, height and the colour of pixel (1,1) only; two
                    ' 300x200 images whose pixel (1,1) agree count as the same, and then
                    ' ImageCopyIntern is saved in place of the clipboard copy.
                    Select Case ImageCopyIntern.Width
                        Case Is = cBitMap.Width
                            Select Case ImageCopyIntern.Height
                                Case Is = cBitMap.Height
                                    Select Case ImageCopyIntern.GetPixel(1, 1)
                                        Case Is = cBitMap.GetPixel(1, 1)
                                            bFounded = True
                                    End Select
                            End Select
                    End Select
                    If bFounded = True Then
                        ImageCopyIntern.Save(FileTemp, Guardian.ImageFormatOf)
                    Else
                        cBitMap.Save(FileTemp, Guardian.ImageFormatOf)
                    End If
                Case Is = 1
                    cBitMap.Save(FileTemp, Guardian.ImageFormatOf)
            End Select
            ' If the save failed (the error is skipped), no temp file exists and nothing is
            ' imported.
            Dim fExists As Boolean = File.Exists(FileTemp)
            If fExists <> AllowOnce Then Exit Sub
            ' -99 makes GuideImage target Guardian.SelectedOf, and True records an undo point for
            ' this paste.
            GuideImage(FileTemp, False, -99, True)
            Exit Sub
        ElseIf My.Computer.Clipboard.ContainsFileDropList Then
            Dim oDropOBJ As Specialized.StringCollection = My.Computer.Clipboard.GetFileDropList()
            Dim oDolEnum As Specialized.StringEnumerator = oDropOBJ.GetEnumerator()
            ' Each dropped path is tested on its own; missing files and unsupported extensions are
            ' skipped with Continue While instead of ending the loop.
            While oDolEnum IsNot Nothing AndAlso oDolEnum.MoveNext
                Dim cFile As String = oDolEnum.Current
                Dim fExists As Boolean = File.Exists(cFile)
                If fExists <> AllowOnce Then Continue While
                Dim bFounded As Boolean = False
                Dim sExtension As String = cFile
                ' Text after the last dot, lowercased: "C:\Pics\Photo.JPG" gives "jpg". A name
                ' with no dot yields the whole path, which matches no case.
                sExtension = sExtension.Substring(sExtension.LastIndexOf(".") + 1).ToLower
                Select Case sExtension
                    Case Is = "bmp"
                        bFounded = True
                    Case Is = "jpg"
                        bFounded = True
                    Case Is = "jpeg"
                        bFounded = True
                    Case Is = "gif"
                        bFounded = True
                    Case Is = "ico"
                        bFounded = True
                    Case Is = "emf"
                        bFounded = True
                    Case Is = "wmf"
                        bFounded = True
                    Case Is = "png"
                        bFounded = True
                    Case Is = "tif"
                        bFounded = True
                    Case Is = "tiff"
                        bFounded = True
                    Case Is = "exif"
                        bFounded = True
                End Select
                If bFounded <> AllowOnce Then Continue While
                Dim cBitMap As New Bitmap(cFile)
                ' Every dropped file reuses the same temp file, so it is deleted and rewritten for
                ' each one; GuideImage returns before the next file overwrites it.
                Dim FileTemp As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
                Dim fExist As Boolean = File.Exists(FileTemp)
                If fExist <> AllowOnce Then
                Else
                    File.Delete(FileTemp)
                End If
                cBitMap.Save(FileTemp, Guardian.ImageFormatOf)
                ' Disposing releases the lock GDI+ keeps on a file opened through the Bitmap
                ' constructor.
                cBitMap.Dispose()
                Dim fExists1 As Boolean = File.Exists(FileTemp)
                If fExists1 <> AllowOnce Then Continue While
                GuideImage(FileTemp, False, -99, True)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Loads FileName into an image object. MultiplyIndex -99 means the selected object, -1 forces
    ''' a new object, and any other value is an ObjectBase index whose image may be replaced.
    ''' DisableTransparent skips MakeTransparent, and MakeUndo controls the undo point.
    ''' </summary>
    Public Sub GuideImage(FileName As String, Optional DisableTransparent As Boolean = False, Optional MultiplyIndex As Integer = -99, Optional MakeUndo As Boolean = True)
        Dim AllowOnce As Boolean = True
        On Error Resume Next
        PreventMouse = True
        If MultiplyIndex = -99 Then MultiplyIndex = Guardian.SelectedOf
        Dim StringOf As String = Guardian.ImageGetStream(FileName, Guardian.ImageFormatOf)
        ' The file is read into Guardian's string form and decoded back into a Bitmap; if that
        ' fails, the variable stays Nothing under On Error Resume Next and only the timers are
        ' started.
        Dim cBitMap As New Bitmap(Guardian.ImageSetStream(StringOf, 0, 0, False))
        If cBitMap Is Nothing Then GoTo StartTimers
        ' Size is taken from the decoded image before the WMF branch, so a metafile is rasterised
        ' but keeps these dimensions in bBitMap below.
        Dim FileWidth As Integer = cBitMap.Width
        Dim FileHeight As Integer = cBitMap.Height
        Dim Extension As String = FileName
        Extension = Extension.Substring(Extension.LastIndexOf(".") + 1).ToLower
        Select Case Extension
            Case Is = "wmf"
                ' WMF files are re-read straight from disk through a Metafile and rasterised,
                ' replacing the decoded bitmap.
                Dim mBitMap As New Metafile(FileName)
                cBitMap = New Bitmap(mBitMap)
        End Select
        Dim bBitMap As New Bitmap(cBitMap, FileWidth, FileHeight)
        ' For an existing object whose field 2 is "8000" and field 68 is "0", the image is scaled
        ' to the size in fields 6 and 7 (strings converted to integers), so "240" and "180" give a
        ' 240x180 bitmap; otherwise the file's own size is kept.
        Select Case MultiplyIndex
            Case Is <> -1
                Dim ObjParam() As String = Split(Guardian.ObjectBase(MultiplyIndex), "|")
                Select Case ObjParam(2)
                    Case Is = "8000"
                        Select Case ObjParam(68)
                            Case Is = "0"
                                bBitMap = New Bitmap(cBitMap, ObjParam(6), ObjParam(7))
                        End Select
                End Select
        End Select
        ' Transparency is applied only when UsingTransparentToolStripMenuItem is checked and the
        ' caller did not pass DisableTransparent; MakeTransparent without a colour uses the
        ' bitmap's default transparent colour.
        Select Case UsingTransparentToolStripMenuItem.Checked
            Case Is = AllowOnce
                Select Case DisableTransparent
                    Case Is = True
                    Case Else
                        bBitMap.MakeTransparent()
                End Select
        End Select
        ' The final bitmap is encoded back into Guardian's string form, and that string is what
        ' ImageBase and field 70 store.
        StringOf = Guardian.ImageGetString(bBitMap, Guardian.ImageFormatOf)
        ImageObject = StringOf
        ' The undo point is taken before ObjectBase or ImageBase change, so undo returns to the
        ' state before this import.
        Select Case MakeUndo
            Case Is = AllowOnce
                Guardian.UndoPoint()
        End Select
        ' Hatch, gradient, blend and texture state is reset to its neutral values before the
        ' object is added or changed.
        HatchIndex = -1
        GradientStyle = 0
        BlendStyle = "0"
        BlendIndex = 0
        TextureObject = "0"
        Select Case MultiplyIndex
            Case Is = -1
                AddNewImage(StringOf, FileWidth, FileHeight)
            Case Else
                Dim ObjParam() As String = Split(Guardian.ObjectBase(MultiplyIndex), "|")
                Dim sObject As String = ObjParam(0)
                ' Field 70 "0" with field 2 "8000" replaces silently, and with any other type asks
                ' I10520A and aborts unless Yes. Field 70 set with field 68 "0" asks I10510A:
                ' Cancel aborts, No adds a separate new image, Yes replaces. Field 70 set with
                ' field 68 not "0" replaces silently.
                Select Case ObjParam(70)
                    Case Is = "0"
                        Select Case ObjParam(2)
                            Case Is = "8000"
                            Case Else
                                Select Case MsgBox(mLang.I10520A, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
                                    Case Is = vbYes
                                    Case Else : GoTo StartTimers
                                End Select
                        End Select
                    Case Else
                        Select Case ObjParam(68)
                            Case Is = "0"
                                Select Case MsgBox(mLang.I10510A, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
                                    Case Is = vbCancel
                                        GoTo StartTimers
                                    Case Is = vbNo
                                        AddNewImage(StringOf, FileWidth, FileHeight)
                                        GoTo StartTimers
                                End Select
                        End Select
                End Select
                ' The image is stored under the object's identity (field 0), cleared first so the
                ' key holds only the new image. Fields 2, 65, 70 and 32 are then rewritten, and
                ' ChangesOf marks the drawing as modified.
                Guardian.ImageBase.Remove(sObject)
                Guardian.ImageAdd(sObject, StringOf)
                Guardian.ObjectChange(MultiplyIndex, 2, 8000, False)
                Guardian.ObjectChange(MultiplyIndex, 65, "0", False)
                Guardian.ObjectChange(MultiplyIndex, 70, StringOf, False)
                Guardian.ObjectChange(MultiplyIndex, 32, False, False)
                Guardian.ChangesOf = True
        End Select
' Every path ends here; each timer is started only if it is idle, so a running timer keeps its
' current cycle.
StartTimers:
        If TmRelease.Enabled Then
        Else
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If
        If TmTech.Enabled Then Exit Sub
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' Creates a new object of type 8000 at 0,0 with the given size, then attaches the encoded
    ''' image and fixed default values for fields 45 to 47.
    ''' </summary>
    Public Sub AddNewImage(StringOf As String, wOf As Integer, hOf As Integer)
        On Error Resume Next
        Dim NewIdentity As String = Guardian.GenerateIdentity()
        SetSettings(True, NewIdentity, 8000, 0, 0, wOf, hOf)
        ' The last ObjectBase entry is taken as the object SetSettings has just created.
        Dim RebuildIndex As Integer = Guardian.ObjectBase.Count - 1
        Dim ObjParam() As String = Split(Guardian.ObjectBase(RebuildIndex), "|")
        Dim sObject As String = ObjParam(0)
        Guardian.ImageBase.Remove(sObject)
        Guardian.ImageAdd(sObject, StringOf)
        Guardian.ObjectChange(RebuildIndex, 65, "0", False)
        Guardian.ObjectChange(RebuildIndex, 70, StringOf, False)
        Guardian.ObjectChange(RebuildIndex, 32, False, False)
        Guardian.ObjectChange(RebuildIndex, 45, "1,0,231,231,231", False)
        Guardian.ObjectChange(RebuildIndex, 46, "1,0,255,255,255", False)
        Guardian.ObjectChange(RebuildIndex, 47, "1,0,153,153,153", False)
        Guardian.ChangesOf = True
    End Sub
    ''' <summary>
    ''' Shows an open dialog for an image file. CodeOf 1 starts in the application's Background
    ''' folder; otherwise it starts in the folder of FileName if that file exists, or on the
    ''' Desktop. ICO files go to OpenExtractIcons and every other choice goes to GuideImage.
    ''' </summary>
    Public Sub OpenOfImage(CodeOf As Integer, Optional FileName As String = "")
        Dim AllowOnce As Boolean = True
        On Error Resume Next
        PreventMouse = True
        Dim NoOpenedFile As String = Path.GetFileName(FileName)
        NoOpenedFile = Strings.Left(NoOpenedFile, Len(NoOpenedFile) - 0)
        Dim NewOpenFile As New OpenFileDialog
        With NewOpenFile
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf;*.emf;*.exif"
            .FilterIndex = 0
            Select Case File.Exists(FileName)
                Case Is = AllowOnce
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    Select Case CodeOf
                        Case Is = 1
                            .InitialDirectory = Application.StartupPath & "\Background"
                    End Select
                    .FileName = NoOpenedFile
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    Select Case CodeOf
                        Case Is = 1
                            .InitialDirectory = Application.StartupPath & "\Background"
                    End Select
                    .FileName = ""
            End Select
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Pending window messages, such as repaints left by the closed dialog, are
                ' processed before the import starts.
                Application.DoEvents()
                ImageFileName = .FileName
                Dim bFounded As Boolean = True
                Dim sExtension As String = NewOpenFile.FileName
                sExtension = sExtension.Substring(sExtension.LastIndexOf(".") + 1).ToLower
                ' ImageFilter follows the order of the save dialog's filter list (bmp 1 through
                ' ico 9), so SaveOfImage later preselects the type last opened. An unlisted
                ' extension leaves ImageFilter unchanged but still imports through GuideImage,
                ' because bFounded starts True.
                Select Case sExtension
                    Case Is = "bmp"
                        ImageFilter = 1
                    Case Is = "jpg"
                        ImageFilter = 2
                    Case Is = "jpeg"
                        ImageFilter = 2
                    Case Is = "gif"
                        ImageFilter = 3
                    Case Is = "png"
                        ImageFilter = 4
                    Case Is = "tif"
                        ImageFilter = 5
                    Case Is = "tiff"
                        ImageFilter = 5
                    Case Is = "wmf"
                        ImageFilter = 6
                    Case Is = "emf"
                        ImageFilter = 7
                    Case Is = "exif"
                        ImageFilter = 8
                    Case Is = "ico"
                        bFounded = False
                        ImageFilter = 9
                        OpenExtractIcons(.FileName)
                End Select
                If bFounded <> AllowOnce Then
                Else        ' Just open normal image
                    GuideImage(.FileName, False, -99, True)
                End If
                Application.DoEvents()
            End If
        End With
        ' TmRelease is started here even when the dialog was cancelled or an icon file was chosen.
        If TmRelease.Enabled Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub
    ''' <summary>
    ''' Follows the same flow as OpenOfImage but defaults to the application's Clipart folder and
    ''' keeps its own ClipartFileName and ClipartImageFilter, so the clipart dialog remembers its
    ''' last choice separately from the image dialog.
    ''' </summary>
    Public Sub OpenOfClipart(Optional FileName As String = "")
        Dim AllowOnce As Boolean = True
        On Error Resume Next
        PreventMouse = True
        Dim NoOpenedFile As String = Path.GetFileName(FileName)
        NoOpenedFile = Strings.Left(NoOpenedFile, Len(NoOpenedFile) - 0)
        Dim NewOpenFile As New OpenFileDialog
        With NewOpenFile
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf;*.emf;*.exif"
            .FilterIndex = ClipartImageFilter
            Select Case File.Exists(FileName)
                Case Is = AllowOnce
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = NoOpenedFile
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Clipart"
                    .FileName = ""
            End Select
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ClipartFileName = .FileName
                Dim bFounded As Boolean = True
                Dim sExtension As String = NewOpenFile.FileName
                sExtension = sExtension.Substring(sExtension.LastIndexOf(".") + 1).ToLower
                ' Uses the same extension numbering as ImageFilter; the value becomes FilterIndex
                ' the next time this dialog opens.
                Select Case sExtension
                    Case Is = "bmp"
                        ClipartImageFilter = 1
                    Case Is = "jpg"
                        ClipartImageFilter = 2
                    Case Is = "jpeg"
                        ClipartImageFilter = 2
                    Case Is = "gif"
                        ClipartImageFilter = 3
                    Case Is = "png"
                        ClipartImageFilter = 4
                    Case Is = "tif"
                        ClipartImageFilter = 5
                    Case Is = "tiff"
                        ClipartImageFilter = 5
                    Case Is = "wmf"
                        ClipartImageFilter = 6
                    Case Is = "emf"
                        ClipartImageFilter = 7
                    Case Is = "exif"
                        ClipartImageFilter = 8
                    Case Is = "ico"
                        bFounded = False
                        ClipartImageFilter = 9
                        OpenExtractIcons(.FileName)
                End Select
                If bFounded <> AllowOnce Then
                Else        ' Just open normal image
                    GuideImage(.FileName, False, -99, True)
                End If
                Application.DoEvents()
            End If
        End With
        If TmRelease.Enabled Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub
    ''' <summary>
    ''' Exports the drawing, or the selected image object, to a file whose format is chosen by the
    ''' extension picked in the save dialog.
    ''' </summary>
    Public Sub SaveOfImage(FileName As String)
        Dim AllowOnce As Boolean = True
        On Error Resume Next
        ' With ApplicationProvide 0, the user must confirm I10026A before anything is built or
        ' shown.
        Select Case Guardian.ApplicationProvide
            Case Is = 0
                Select Case MsgBox(mLang.I10026A, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
                    Case Is = vbYes
                    Case Else : Exit Sub
                End Select
        End Select
        PreventMouse = True
        Dim NoOpenedFile As String = Path.GetFileName(FileName)
        NoOpenedFile = Strings.Left(NoOpenedFile, Len(NoOpenedFile) - 0)
        Dim NewSaveFile As New SaveFileDialog
        With NewSaveFile
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|Portable Graphics (*.png)|*.png|Tagged Image File (*.tif)|*.tif|Windows Metafile (*.wmf)|*.wmf|Windows Enhanced Metafile (*.emf)|*.emf|Exchangeable Image (*.exif)|*.exif|Windows Icon File (*.ico)|*.ico|Portable Document Format (*.pdf)|*.pdf"
            .FilterIndex = ImageFilter
            Select Case File.Exists(FileName)
                Case Is = AllowOnce
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = NoOpenedFile
                Case Else
                    ' When FileName is not an existing file, the default name is the command
                    ' file's name minus its last four characters, so "Plan.abc" becomes "Plan",
                    ' placed on the Desktop.
                    NoOpenedFile = Path.GetFileName(Guardian.CommandFileName)
                    NoOpenedFile = Strings.Left(NoOpenedFile, Len(NoOpenedFile) - 4)
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = NoOpenedFile
            End Select
            ' The whole drawing is rendered by ImageSupply, resampled to the pDRAW size and given
            ' the save DPI; the source is disposed as soon as it is copied.
            Dim ImageSource As Bitmap = ImageSupply(Guardian.SaveAsTransparent, True)
            Dim ImageToSave As New Bitmap(ImageSource, pDRAW.Width, pDRAW.Height)
            ImageSource.Dispose()
            ImageToSave.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)
            ' If the selected object is an image (type 8000; the string field is compared with the
            ' number), its stored image is exported instead, at its own size and with the
            ' watermark for Guardian.WatermarkCode drawn over it.
            Select Case Guardian.SelectedOf
                Case Is = -1
                Case Else
                    Dim ObjParam() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                    Dim sObject As String = ObjParam(0)
                    Dim sMode As String = ObjParam(2)
                    Select Case sMode
                        Case Is = 8000
                            Dim CurrentImage As Image = Guardian.ImageBase(sObject)
                            ImageToSave.Dispose()
                            ImageToSave = New Bitmap(CurrentImage)
                            ImageToSave.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)
                            Dim DrawArea As Graphics = Graphics.FromImage(ImageToSave)
                            DrawArea.SmoothingMode = SmoothingMode.AntiAlias
                            Guardian.DrawWatermark(DrawArea, ImageToSave.Width, ImageToSave.Height, Guardian.WatermarkCode)
                            DrawArea.Dispose()
                    End Select
            End Select

            ' The image is prepared before the dialog, so it is built even if the user cancels,
            ' and it is disposed below either way.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Clearing Err drops errors skipped while preparing, so the check after the Select
                ' reports only a failure of the save itself.
                Err.Clear()
                ' The chosen extension selects the writer and sets ImageFilter to the matching
                ' filter position. jpg, jpeg and exif all go through SaveJpgWithCompression at
                ' 100, and wmf and emf go through SaveMetafile with True and False. pdf goes to
                ' PortableDocumentFormat without changing ImageFilter.
                Select Case NewSaveFile.FileName.Substring(NewSaveFile.FileName.LastIndexOf(".") + 1).ToLower
                    Case Is = "bmp"
                        ImageFilter = 1
                        ImageToSave.Save(NewSaveFile.FileName, ImageFormat.Bmp)
                    Case Is = "jpg"
                        ImageFilter = 2
                        Guardian.SaveJpgWithCompression(ImageToSave, NewSaveFile.FileName, 100)
                    Case Is = "jpeg"
                        ImageFilter = 2
                        Guardian.SaveJpgWithCompression(ImageToSave, NewSaveFile.FileName, 100)
                    Case Is = "gif"
                        ImageFilter = 3
                        ImageToSave.Save(NewSaveFile.FileName, ImageFormat.Gif)
                    Case Is = "png"
                        ImageFilter = 4
                        ImageToSave.Save(NewSaveFile.FileName, ImageFormat.Png)
                    Case Is = "tif"
                        ImageFilter = 5
                        ImageToSave.Save(NewSaveFile.FileName, ImageFormat.Tiff)
                    Case Is = "tiff"
                        ImageFilter = 5
                        ImageToSave.Save(NewSaveFile.FileName, ImageFormat.Tiff)
                    Case Is = "wmf"
                        ImageFilter = 6
                        Guardian.SaveMetafile(ImageToSave, NewSaveFile.FileName, True)
                    Case Is = "emf"
                        ImageFilter = 7
                        Guardian.SaveMetafile(ImageToSave, NewSaveFile.FileName, False)
                    Case Is = "exif"
                        ImageFilter = 8
                        Guardian.SaveJpgWithCompression(ImageToSave, NewSaveFile.FileName, 100)
                    Case Is = "ico"
                        ImageFilter = 9
                        Guardian.IconFileSave(NewSaveFile.FileName, ImageToSave)
                    Case Is = "pdf"
                        PortableDocumentFormat(NewSaveFile.FileName)
                End Select
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical)
                    Err.Clear()
                End If
                ' ImageFileName is updated even if the save failed, so the next dialog starts from
                ' this path.
                ImageFileName = .FileName
            End If
            ImageToSave.Dispose()
        End With
        ' This point is reached on cancel or after saving, and TmRelease is started only if it is
        ' idle.
        If TmRelease.Enabled Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub
End Class
