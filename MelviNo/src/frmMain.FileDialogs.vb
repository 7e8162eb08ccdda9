' Shows the open, save, import and export dialogs for the main form and routes the chosen file by
' its extension to the project loader, the image loader or a format-specific writer. Each public
' dialog method sets PreventMouse before showing its dialog and ends by starting TmRelease at 500
' ms unless it is already running. ImageFilter is shared between opening and saving: it holds the
' position of the last image type in the filter list minus one, so SaveOfFile can preselect the
' same type next time. ExportFileIndex and ExportFileName play the same role for import and
' export, and On Error Resume Next makes every method continue past failing statements.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "File Open and Save"

    ''' <summary>
    ''' FileName only seeds the dialog's starting folder and suggested name; the file actually
    ''' opened is whatever the user picks.
    ''' </summary>
    Public Sub OpenOfFile(Optional ByVal FileName As String = "")
        Dim DoItNow As Boolean = True

        On Error Resume Next
        PreventMouse = True
        Dim FileOf As String = System.IO.Path.GetFileName(FileName)
        FileOf = Strings.Left(FileOf, Len(FileOf) - 0)
        Dim OpenDialog As New OpenFileDialog()
        With OpenDialog
            .AutoUpgradeEnabled = True
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Creative Studio Project (*.xd4)|*.xd4|" _
                    & "Bitmap (*.bmp)|*.bmp|" _
                    & "Joint Photographic (*.jpg)|*.jpg|" _
                    & "Graphics Interchange (*.gif)|*.gif|" _
                    & "Portable Graphics (*.png)|*.png|" _
                    & "Tagged Image File (*.tif)|*.tif|" _
                    & "Windows Metafile (*.wmf)|*.wmf|" _
                    & "Windows Enhanced Metafile (*.emf)|*.emf|" _
                    & "Exchangeable Image (*.exif)|*.exif"

            ' An existing path opens the dialog in its folder with its name filled in; anything
            ' else, including the default empty string, starts on the Desktop with no name.
            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileOf
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Windows.Forms.Application.DoEvents()

                Dim IsImageFormat As Boolean = False
                Dim FileExtension As String = OpenDialog.FileName
                ' The extension is the text after the last dot, lowercased, so "C:\Art\Photo.JPG"
                ' gives "jpg"; with no dot LastIndexOf returns -1, the whole path is kept and no
                ' case below matches.
                FileExtension = FileExtension.Substring(FileExtension.LastIndexOf(".") + 1).ToLower
                ' Each ImageFilter value equals the entry's position in the filter list minus one,
                ' because the project type takes position 1; bmp is second, so 1.
                Select Case FileExtension
                    Case "xd4"
                        IsImageFormat = False
                    Case "bmp"
                        ImageFilter = 1
                        IsImageFormat = True
                    Case "jpg", "jpeg"
                        ImageFilter = 2
                        IsImageFormat = True
                    Case "gif"
                        ImageFilter = 3
                        IsImageFormat = True
                    Case "png"
                        ImageFilter = 4
                        IsImageFormat = True
                    Case "tif", "tiff"
                        ImageFilter = 5
                        IsImageFormat = True
                    Case "wmf"
                        ImageFilter = 6
                        IsImageFormat = True
                    Case "emf"
                        ImageFilter = 7
                        IsImageFormat = True
                    Case "exif"
                        ImageFilter = 8
                        IsImageFormat = True
                End Select

                ' Image files go to GuideImage and jump straight to the timer block, skipping the
                ' project handling below.
                If IsImageFormat = True Then
                    GuideImage(.FileName, False, -99, True)
                    GoTo StartRelease
                End If

                ' Reached for xd4 and any other extension left unmatched above; the file either
                ' replaces the current project in this window or is handed to the shell, which
                ' opens it with its associated program.
                Select Case Guardian.OpenInSameWindow
                    Case True
                        PNTM.Visible = False
                        Guardian.CommandFileName = .FileName
                        Guardian.SaveSettings()
                        Guardian.OpenLibrary(Guardian.CommandFileName, True, False)
                    Case False
                        Select Case System.IO.File.Exists(.FileName)
                            Case True
                                Process.Start(.FileName)
                        End Select
                End Select

                Windows.Forms.Application.DoEvents()
            End If

        End With

StartRelease:
        ' Every path through the method gets here, including a cancelled dialog; a timer that is
        ' already running is left alone rather than restarted.
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True

    End Sub

    ''' <summary>
    ''' Renders the current drawing to a bitmap, scales it, applies the size and DPI settings, then
    ''' writes it in the format picked by the saved file's extension.
    ''' </summary>
    Public Sub SaveOfFile(Optional ByVal FileName As String = "")
        Dim DoItNow As Boolean = True

        On Error Resume Next
        PreventMouse = True
        Dim FileOf As String = System.IO.Path.GetFileName(FileName)
        FileOf = Strings.Left(FileOf, Len(FileOf) - 0)
        Dim FileSave As New SaveFileDialog()
        With FileSave
            .AutoUpgradeEnabled = True
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Creative Studio Project (*.xd4)|*.xd4|" _
                    & "Bitmap (*.bmp)|*.bmp|" _
                    & "Joint Photographic (*.jpg)|*.jpg|" _
                    & "Graphics Interchange (*.gif)|*.gif|" _
                    & "Portable Graphics (*.png)|*.png|" _
                    & "Tagged Image File (*.tif)|*.tif|" _
                    & "Windows Metafile (*.wmf)|*.wmf|" _
                    & "Windows Enhanced Metafile (*.emf)|*.emf|" _
                    & "Exchangeable Image (*.exif)|*.exif|" _
                    & "Portable Document Format (*.pdf)|*.pdf|" _
                    & "HTML Application (*.hta)|*.hta|" _
                    & "Scalable Vector Graphics (*.svg)|*.svg"

            ' When the current document name has a recognised non-project extension, the matching
            ' type is preselected; after opening a png ImageFilter is 4, so FilterIndex 5 selects
            ' the png entry.
            Select Case FileOtherFormat(Guardian.CommandFileName)
                Case True
                    .FilterIndex = ImageFilter + 1
            End Select

            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileOf
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    ' Unlike the other dialogs, a name that does not exist on disk is still
                    ' offered as the suggested file name.
                    .FileName = FileName
            End Select

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Windows.Forms.Application.DoEvents()

                ' Clearing here means the check after the write reports only errors raised from
                ' this point on, not earlier skipped ones.
                Err.Clear()
                Dim ImageSource As System.Drawing.Bitmap = ImageSupply(Guardian.SaveAsTransparent, True)
                ' The rendered image is copied at the drawing surface's size, so the source can be
                ' disposed at once.
                Dim ImageMaxi As System.Drawing.Bitmap = New System.Drawing.Bitmap(ImageSource, pDRAW.Width, pDRAW.Height)
                ImageSource.Dispose()

                Dim ResizeNeeded As Boolean = True

                ' A zero width or height turns off the resize; Val returns 0 for non-numeric text,
                ' so a setting of "800" by "abc" also saves at full size.
                Select Case Val(Guardian.PXSaveImageW)
                    Case 0
                        ResizeNeeded = False
                End Select

                Select Case Val(Guardian.PXSaveImageH)
                    Case 0
                        ResizeNeeded = False
                End Select

                Select Case ResizeNeeded
                    Case True
                        ' The full-size bitmap is kept in ImageFull so it can be disposed once
                        ' ShrinkImage has returned the new one.
                        Dim ImageFull As Bitmap = ImageMaxi
                        ImageMaxi = CType(ShrinkImage(ImageFull, Guardian.PXSaveImageW, Guardian.PXSaveImageH), Bitmap)
                        ImageFull.Dispose()
                End Select

                ' SetResolution changes only the DPI stored with the image, not its pixel
                ' dimensions.
                ImageMaxi.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)

                Dim FileExtension As String = FileSave.FileName
                FileExtension = FileExtension.Substring(FileExtension.LastIndexOf(".") + 1).ToLower
                ' The bitmap is built for every type, but only the raster and metafile branches
                ' use it; each of those records ImageFilter so the next save preselects the same
                ' type, and exif is written through the JPEG routine at quality 100.
                Select Case FileExtension
                    Case "xd4"
                        Guardian.CommandFileName = .FileName
                        Guardian.SaveLibrary(Guardian.CommandFileName, "None", True)

                    Case "bmp"
                        ImageMaxi.Save(FileSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                        ImageFilter = 1

                    Case "jpg", "jpeg"
                        Guardian.SaveJpgWithCompression(ImageMaxi, FileSave.FileName, 100L)
                        ImageFilter = 2

                    Case "gif"
                        ImageMaxi.Save(FileSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                        ImageFilter = 3

                    Case "png"
                        ImageMaxi.Save(FileSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                        ImageFilter = 4

                    Case "tif", "tiff"
                        ImageMaxi.Save(FileSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                        ImageFilter = 5

                    Case "wmf"
                        Guardian.SaveMetafile(ImageMaxi, FileSave.FileName, True)
                        ImageFilter = 6

                    Case "emf"
                        Guardian.SaveMetafile(ImageMaxi, FileSave.FileName, False)
                        ImageFilter = 7

                    Case "exif"
                        Guardian.SaveJpgWithCompression(ImageMaxi, FileSave.FileName, 100L)
                        ImageFilter = 8

                    ' PDF, HTA and SVG output are produced from the file name alone and leave
                    ' ImageFilter unchanged.
                    Case "pdf"
                        PortableDocumentFormat(FileSave.FileName)

                    Case "hta"
                        CreateHTAFile(.FileName)

                    Case "svg"
                        SvgSaveConstruct(.FileName)

                End Select

                ' Err holds only the most recent error, so at most one message is shown however
                ' many statements failed.
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical)
                    Err.Clear()
                End If
                ImageMaxi.Dispose()

                Windows.Forms.Application.DoEvents()

            End If

        End With

        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns True for every listed extension except the project type; xd4, unknown extensions and
    ''' an empty name give False.
    ''' </summary>
    Private Function FileOtherFormat(ByVal FileName As String)
        On Error Resume Next

        Dim Initial As Boolean = False

        Dim FileExtension As String = FileName
        FileExtension = FileExtension.Substring(FileExtension.LastIndexOf(".") + 1).ToLower
        Select Case FileExtension
            Case "xd4"
            Case "bmp"
                Initial = True
            Case "jpg", "jpeg"
                Initial = True
            Case "gif"
                Initial = True
            Case "png"
                Initial = True
            Case "tif", "tiff"
                Initial = True
            Case "wmf"
                Initial = True
            Case "emf"
                Initial = True
            Case "exif"
                Initial = True
            Case "pdf"
                Initial = True
            Case "hta"
                Initial = True
            Case "svg"
                Initial = True
        End Select

        Select Case FileName
            Case ""
                Initial = False
        End Select

        Return Initial

    End Function

    ''' <summary>
    ''' Loads a file into the current project rather than replacing it, dispatching by extension to
    ''' the project, tab-separated text, icon or SVG importers.
    ''' </summary>
    Public Sub ImportOfFile(Optional ByVal FileName As String = "")
        Dim DoItNow As Boolean = True

        On Error Resume Next
        PreventMouse = True
        Dim FileOf As String = System.IO.Path.GetFileName(FileName)
        FileOf = Strings.Left(FileOf, Len(FileOf) - 0)
        Dim OpenDialog As New OpenFileDialog()
        With OpenDialog
            .AutoUpgradeEnabled = True
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Creative Studio Project (*.xd4)|*.xd4|" _
                    & "Text (Tabulator Separeret) (*.txt)|*.txt|" _
                    & "Windows Icon Files (*.ico)|*.ico|" _
                    & "Scalable Vector Graphics (*.svg)|*.svg"
            ' ExportFileIndex preselects the last imported type; only the xd4 and txt branches
            ' update it, so after an ico or svg import the previous choice stays.
            .FilterIndex = ExportFileIndex

            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileOf
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Windows.Forms.Application.DoEvents()

                ' PNTM is hidden for every accepted import, before the extension is examined.
                PNTM.Visible = False

                ' ExportFileName keeps the chosen path for the rest of the form, shared with the
                ' export methods.
                ExportFileName = .FileName
                Dim FileExtension As String = OpenDialog.FileName
                FileExtension = FileExtension.Substring(FileExtension.LastIndexOf(".") + 1).ToLower
                Select Case FileExtension
                    Case "xd4"
                        'with open file as *.xd4
                        Guardian.ImportLibrary(ExportFileName)
                        ExportFileIndex = 1

                    Case "txt"
                        'with open file as *.TXT tabulator separeret
                        Guardian.FormControlOpenFile(ExportFileName)
                        ExportFileIndex = 2

                    Case "ico"
                        ' Open file as Extract Icons
                        OpenExtractIcons(.FileName)

                    Case "svg"
                        ' Construct Scalable Vector Graphics from File
                        SvgOpenConstruct(.FileName)

                End Select

                Windows.Forms.Application.DoEvents()
            End If

        End With

        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True

    End Sub

    ''' <summary>
    ''' Saves the whole library as a project file, passing "None" where ExportOfIndex passes
    ''' Guardian.CheckString.
    ''' </summary>
    Public Sub ExportOfFile(Optional ByVal FileName As String = "")
        Dim DoItNow As Boolean = True

        On Error Resume Next
        PreventMouse = True
        Dim FileOf As String = System.IO.Path.GetFileName(FileName)
        FileOf = Strings.Left(FileOf, Len(FileOf) - 0)
        Dim FileSave As New SaveFileDialog()
        With FileSave
            .AutoUpgradeEnabled = True
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            ' Only the project type is offered, and AddExtension appends .xd4 when the user types
            ' a bare name.
            .Filter = "Creative Studio Project (*.xd4)|*.xd4"

            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileOf
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Windows.Forms.Application.DoEvents()

                ExportFileName = .FileName
                Guardian.SaveLibrary(ExportFileName, "None", True)

                Windows.Forms.Application.DoEvents()

            End If

        End With

        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True

    End Sub

    Public Sub ExportOfIndex(Optional ByVal FileName As String = "")
        Dim DoItNow As Boolean = True

        On Error Resume Next

        ' Without objects or with no selection (SelectedOf is -1) the method returns before
        ' setting PreventMouse, so no timer needs starting.
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub
        PreventMouse = True
        Dim FileOf As String = System.IO.Path.GetFileName(FileName)
        FileOf = Strings.Left(FileOf, Len(FileOf) - 0)

        Dim FileSave As New SaveFileDialog()
        With FileSave
            .AutoUpgradeEnabled = True
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Creative Studio Project (*.xd4)|*.xd4"

            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileOf
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Windows.Forms.Application.DoEvents()

                ExportFileName = .FileName
                ' Same call as in ExportOfFile except that Guardian.CheckString replaces "None" as
                ' the second argument.
                Guardian.SaveLibrary(ExportFileName, Guardian.CheckString, True)

                Windows.Forms.Application.DoEvents()

            End If

        End With

        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True

    End Sub

#End Region

    ''' <summary>
    ''' Draws a copy of Img stretched onto a new WidthOf by HeightOf bitmap with high-quality
    ''' bilinear interpolation; aspect ratio is not kept, so 1200×800 into 600×600 squeezes the
    ''' width by half and the height by a quarter.
    ''' </summary>
    Private Function ShrinkImage(Img As Image, WidthOf As Integer, HeightOf As Integer) As Image

        On Error Resume Next
        ' The input is copied first and only the copy is disposed, so the caller still owns Img
        ' and also owns the returned bitmap.
        Dim NewShrink As New Bitmap(Img)
        Dim SetImage As New Bitmap(WidthOf, HeightOf)
        Dim GraphicsOf As Graphics = Graphics.FromImage(SetImage)
        GraphicsOf.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
        GraphicsOf.DrawImage(NewShrink, 0, 0, WidthOf - 0, HeightOf - 0)
        GraphicsOf.Dispose()
        NewShrink.Dispose()

        Return SetImage

    End Function

End Class
