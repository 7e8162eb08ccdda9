' Turns the drawing canvas, or one selected object, into saved image files, a desktop wallpaper or
' a cropped bitmap, and wires the PTI toolbar buttons to these actions. The save paths share one
' pattern: get a full bitmap from Guardian.FullImage, or draw a single object, then copy a
' rectangle of it into a new bitmap with DrawImage, draw the watermark, optionally make a color
' transparent, and pick the encoder from the extension the user typed. Form state carries between
' calls: ImageFilter reopens the dialog on the last format, ImageFileName remembers the last saved
' file, and PreventMouse and TmRelease bracket each dialog. A second group snapshots
' Guardian.ObjectBase into ImageArrayBase and ImageArrayTemp, and a timer tick merges them back.
' Every method runs under On Error Resume Next, so a failing statement is skipped and the next one
' runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.IO
Imports MetroFramework
Imports Cratic

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm


    '****************************************************************************************************
    '
    'TOOLBAR ICONS&RESULT -> START
    '
    '****************************************************************************************************
    Private Sub ImageEdit()
        ' Opens the image dialog only for a selected object whose record has a value other than
        ' "0" in field 65 or field 70; otherwise it returns without showing anything.
        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case Is = False : Exit Sub
        End Select

        ' Disposing the default form instance means the ShowDialog below creates a new frmImage,
        ' so the dialog does not reuse state from an earlier opening.
        frmImage.Dispose()

        ' The selected object's record is one pipe-separated string. For example, if field 65 is
        ' "0" and field 70 is "12", HasImage becomes True and the dialog opens.
        Dim VTArea As String() = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|") : Dim HasImage As Boolean = False
        Select Case VTArea(65)
            Case Is = "0"
            Case Else : HasImage = True
        End Select : Select Case VTArea(70)
            Case Is = "0"
            Case Else : HasImage = True
        End Select : Select Case HasImage
            Case Is = True : frmImage.ShowDialog() : Case Is = False : Exit Sub
        End Select

    End Sub

    Private Sub SaveFrameContent()
        On Error Resume Next

        ' When CheckEdgeFrame reports False, nothing is saved. The user is sent to plugin tab 6
        ' and the paper dialog instead.
        Select Case CheckEdgeFrame()
            Case Is = False

                ' DoEvents lets pending window messages run, and the 100 ms pause follows, before
                ' the modal frmPaper dialog blocks this thread.
                TabPlugin(6) : Application.DoEvents() : Threading.Thread.Sleep(100)
                frmPaper.Dispose() : frmPaper.ShowDialog() : Exit Sub

        End Select

        ' The crop rectangle comes from the edge column: the end is the start plus the size. For
        ' example, X1 = 40 and W1 = 200 give CropStartX 40 and CropEndX 240, so nw becomes 200.
        Guardian.CropStartX = Guardian.EdgeColumnX1 : Guardian.CropStartY = Guardian.EdgeColumnY1
        Guardian.CropEndX = Guardian.EdgeColumnW1 + Guardian.CropStartX : Guardian.CropEndY = Guardian.EdgeColumnH1 + Guardian.CropStartY

        Dim Bmp As New System.Drawing.Bitmap(pDRAW.Width, pDRAW.Height)
        Dim g As Graphics : Dim r As System.Drawing.Rectangle : Dim s As System.Drawing.Rectangle
        Dim nx As Integer : Dim ny As Integer : Dim nw As Integer : Dim nh As Integer
        Dim nc As System.Drawing.Bitmap

        ' This call passes all four flags False. ImageSupply passes True as the last flag.
        Bmp = Guardian.FullImage(pDRAW.Image.Width, pDRAW.Image.Height, False, False, False, False)
        g = Graphics.FromImage(Bmp) : nx = Guardian.CropStartX : ny = Guardian.CropStartY : nw = Guardian.CropEndX - Guardian.CropStartX
        ' nc keeps a copy of the full render, so Bmp can be replaced by an empty bitmap of exactly
        ' the crop size.
        nh = Guardian.CropEndY - Guardian.CropStartY : nc = New System.Drawing.Bitmap(Bmp) : Bmp = New Bitmap(nw, nh)

        ' The destination rectangle starts at the origin and the source rectangle at the crop
        ' corner, so pixels are copied 1:1. With a source of (40,30,200,150), columns 40 to 239
        ' land at 0 to 199.
        g = Graphics.FromImage(Bmp) : r = New System.Drawing.Rectangle(0, 0, nw, nh) : s = New System.Drawing.Rectangle(nx, ny, nw, nh)
        g.DrawImage(nc, r, s, System.Drawing.GraphicsUnit.Pixel)
        ' The watermark is drawn after cropping, so it is placed using the cropped width and
        ' height.
        Guardian.DrawWatermark(g, Bmp.Width, Bmp.Height, Guardian.WatermarkCode)

        ' MakeTransparent with no argument uses the bitmap's default transparent color.
        ' ImageSupply and SaveOfObject pass the color at pixel (1,1) instead.
        Select Case Guardian.SaveAsTransparent
            Case Is = True : Bmp.MakeTransparent()
        End Select

        On Error Resume Next

        ' PreventMouse is raised before the modal dialog and is not lowered anywhere in this
        ' method.
        PreventMouse = True

        Dim xFileName As String
        xFileName = System.IO.Path.GetFileName(ImageFileName)
        ' Cutting zero characters keeps the extension on the suggested name. SaveOfObject cuts the
        ' last four.
        xFileName = Strings.Left(xFileName, Len(xFileName) - 0)

        Dim sfd As New SaveFileDialog

        With sfd
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|" & _
                      "Joint Photographic (*.jpg)|*.jpg|" & _
                      "Graphics Interchange (*.gif)|*.gif|" & _
                      "Portable Graphics (*.png)|*.png|" & _
                      "Tagged Image File (*.tif)|*.tif|" & _
                      "Windows Metafile (*.wmf)|*.wmf|" & _
                      "Windows Enhanced Metafile (*.emf)|*.emf|" & _
                      "Exchangeable Image (*.exif)|*.exif|" & _
                      "Portable Document Format (*.pdf)|*.pdf"


            ' FilterIndex counts from 1, and ImageFilter values 1 to 8 follow the order of the
            ' filter entries. The dialog therefore reopens on the last format saved, while the PDF
            ' case leaves ImageFilter unchanged.
            .FilterIndex = ImageFilter
            ' An existing current file opens the dialog in that file's folder with its name filled
            ' in. Otherwise the dialog starts on the desktop with an empty name.
            Select Case File.Exists(ImageFileName)
                Case Is = True
                    .InitialDirectory = Path.GetDirectoryName(ImageFileName)
                    .FileName = xFileName
                Case Else
                    .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
        End With

        ' Cancel skips the save, but the TmRelease start below still runs.
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim tCapture As String = sfd.FileName
            ' The format comes from the extension of the chosen name, not from FilterIndex, and
            ' "jpeg" and "tiff" are accepted as well. An extension outside these cases saves
            ' nothing, but ImageFileName is still updated below. A failed save is reported and
            ' leaves ImageFileName as it was.
            tCapture = tCapture.Substring(tCapture.LastIndexOf(".") + 1).ToLower
            ' Clearing here drops errors that earlier steps swallowed, so the Err.Number test
            ' afterwards reflects only the save calls.
            Err.Clear()
            Select Case tCapture
                Case Is = "bmp" : ImageFilter = 1 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Bmp)
                ' JPEG is written at quality 100 through Guardian's saver. The exif case below
                ' uses the same call.
                Case Is = "jpg", "jpeg" : ImageFilter = 2 : Guardian.SaveJpgWithCompression(Bmp, sfd.FileName, 100)
                Case Is = "gif" : ImageFilter = 3 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Gif)
                Case Is = "png" : ImageFilter = 4 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Png)
                Case Is = "tif", "tiff" : ImageFilter = 5 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Tiff)
                Case Is = "wmf" : ImageFilter = 6 : Guardian.SaveMetafile(Bmp, sfd.FileName, True)
                Case Is = "emf" : ImageFilter = 7 : Guardian.SaveMetafile(Bmp, sfd.FileName, False)
                Case Is = "exif" : ImageFilter = 8 : Guardian.SaveJpgWithCompression(Bmp, sfd.FileName, 100)
                ' The PDF branch receives only the file name, not the cropped bitmap built above.
                Case Is = "pdf" : PortableDocumentFormat(sfd.FileName)
            End Select

            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Err.Clear()
            Else
                ImageFileName = sfd.FileName()
            End If
        End If

        ' TmRelease is started with a 500 ms interval only when idle. A timer already running
        ' keeps its current schedule.
        With TmRelease
            Select Case .Enabled
                Case Is = False : .Interval = 500 : .Enabled = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns the full canvas render, watermarked according to the flags. Under the ruler tool the
    ''' render is cropped to Guardian.RectangleOf, and a copy of that crop is stored in
    ''' ImageCopyIntern.
    ''' </summary>
    Private Function ImageSupply(ByVal TransparentOf As Boolean, ByVal SaveAsImage As Boolean) As System.Drawing.Bitmap
        On Error Resume Next

        Dim Bmp As New System.Drawing.Bitmap(pDRAW.Width, pDRAW.Height)
        Dim g As Graphics : Dim r As System.Drawing.Rectangle : Dim s As System.Drawing.Rectangle
        Dim nx As Integer : Dim ny As Integer : Dim nw As Integer : Dim nh As Integer
        Dim nc As System.Drawing.Bitmap
        Bmp = Guardian.FullImage(pDRAW.Image.Width, pDRAW.Image.Height, False, False, False, True)
        g = Graphics.FromImage(Bmp)

        Select Case StateOf
            Case Is = Guardian.ModeOf.RulerTool
                ' The +1 makes the crop include both edge pixels. A RectangleOf at (10,20) with
                ' Width 99 yields nw 100, covering columns 10 to 109.
                nx = Guardian.RectangleOf.X : ny = Guardian.RectangleOf.Y : nw = Guardian.RectangleOf.Width + 1 : nh = Guardian.RectangleOf.Height + 1
                nc = New System.Drawing.Bitmap(Bmp) : Bmp = New Bitmap(nw, nh)

                ' g is replaced so that the watermark below lands on the cropped bitmap, not on
                ' the discarded full render.
                g = Graphics.FromImage(Bmp)
                r = New System.Drawing.Rectangle(0, 0, nw, nh) : s = New System.Drawing.Rectangle(nx, ny, nw, nh) : g.DrawImage(nc, r, s, System.Drawing.GraphicsUnit.Pixel)
                ImageCopyIntern = New Bitmap(Bmp, nw, nh)

        End Select

        ' When ApplicationProvide is 0 the watermark is always drawn. For any other value it is
        ' drawn only when SaveAsImage is True.
        Select Case Guardian.ApplicationProvide
            Case Is = 0

                Guardian.DrawWatermark(g, Bmp.Width, Bmp.Height, Guardian.WatermarkCode)

            Case Else

                Select Case SaveAsImage
                    Case Is = True
                        Guardian.DrawWatermark(g, Bmp.Width, Bmp.Height, Guardian.WatermarkCode)
                End Select

        End Select

        Select Case TransparentOf
            Case Is = True
                ' The color at pixel (1,1), one in from the top-left corner, is made transparent
                ' throughout the bitmap. This needs a bitmap at least 2×2 pixels.
                Dim xColor As System.Drawing.Color = Bmp.GetPixel(1, 1)
                Bmp.MakeTransparent(xColor)
        End Select

        Return Bmp

    End Function

    ''' <summary>
    ''' After a Yes answer, the canvas is stretched to the primary screen size, watermarked, saved
    ''' as a BMP, and applied as the desktop wallpaper.
    ''' </summary>
    Public Sub ImageAsWallpaper()
        On Error Resume Next

        Select Case MsgBox(mLang.I10500A, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Guardian.ApplicationTitle)
            Case Is = vbNo : Exit Sub
        End Select

        Dim WallWidth As Integer = My.Computer.Screen.Bounds.Width
        Dim WallHeight As Integer = My.Computer.Screen.Bounds.Height

        Dim Bmp As New System.Drawing.Bitmap(pDRAW.Width, pDRAW.Height)
        Dim gr As Graphics

        Bmp = Guardian.FullImage(pDRAW.Image.Width, pDRAW.Image.Height, False, False, False, False)
        ' New Bitmap with an explicit size stretches the render to the screen bounds without
        ' keeping its aspect ratio. For example, an 800×800 canvas becomes 1920×1080.
        Dim NewBmp As System.Drawing.Bitmap = New Bitmap(Bmp, WallWidth, WallHeight)
        gr = Graphics.FromImage(NewBmp) : Guardian.DrawWatermark(gr, NewBmp.Width, NewBmp.Height, Guardian.WatermarkCode)
        Bmp = NewBmp

        ' The first target folder is under the user's documents folder. Doubled backslashes are
        ' collapsed and the folder is created if missing.
        Dim WallFolder As String = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.Personal), "CalvaVex Creative Studio")
        WallFolder = Replace(WallFolder, "\\", "\") : Select Case Directory.Exists(WallFolder)
            Case Is = True
            Case Else : Directory.CreateDirectory(WallFolder)
        End Select

        ' An existing wallpaper file is deleted first so Save writes a new file in its place.
        Dim WallName As String = Path.Combine(WallFolder, "CalvaVex Wallpaper.bmp") : Select Case File.Exists(WallName)
            Case Is = True : File.Delete(WallName)
        End Select : Bmp.Save(WallName, System.Drawing.Imaging.ImageFormat.Bmp)
        ' If the first save left no file, the path switches to a folder under the roaming
        ' application data folder. The Save after End Select runs on both paths: it rewrites the
        ' first file, or writes the fallback file.
        Select Case File.Exists(WallName)
            Case Is = True
            Case Else
                WallFolder = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Beldanix", "Creative Studio")
                WallFolder = CollapsePath(WallFolder) : Select Case Directory.Exists(WallFolder)
                    Case Is = True
                    Case Else : Directory.CreateDirectory(WallFolder)
                End Select
                WallName = Path.Combine(WallFolder, "CalvaVex Wallpaper.bmp") : Select Case File.Exists(WallName)
                    Case Is = True : File.Delete(WallName)
                End Select
        End Select : Bmp.Save(WallName, System.Drawing.Imaging.ImageFormat.Bmp)

        Select Case File.Exists(WallName)
            Case Is = True
                ' The Win32 SystemParametersInfo call sets the wallpaper only when a file actually
                ' exists. SPIF_UPDATEINIFILE writes the choice to the user profile.
                SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, WallName, SPIF_UPDATEINIFILE)
        End Select

    End Sub

    ''' <summary>
    ''' Renders only the selected object, crops it to its bounds, watermarks it and offers the save
    ''' dialog. Unlike SaveFrameContent, this dialog also offers ICO.
    ''' </summary>
    Public Sub SaveOfObject()
        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case Is = False : Exit Sub
        End Select

        Dim LastID As Integer = Guardian.SelectedOf
        ' The object is drawn anti-aliased on a white canvas the size of pDRAW, at the configured
        ' save DPI. The crop therefore keeps a white background wherever the object has no pixels.
        Dim Bmp As New System.Drawing.Bitmap(pDRAW.Width, pDRAW.Height)
        Bmp.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)
        Dim gr As Graphics = Graphics.FromImage(Bmp) : gr.SmoothingMode = SmoothingMode.AntiAlias : gr.Clear(Color.White)

        Dim DrawPart As String = Guardian.ObjectBase(Guardian.SelectedOf) : Dim VTDef As String() = Split(DrawPart, "|")
        Guardian.DrawObject(gr, DrawPart, False, False)

        ' Guardian.RectangleOf is read after FindShapesSingle runs. The +1 makes the crop include
        ' the right and bottom edge pixels.
        FindShapesSingle()
        Dim nx As Integer = Guardian.RectangleOf.X : Dim ny As Integer = Guardian.RectangleOf.Y
        Dim nw As Integer = Guardian.RectangleOf.Width + 1 : Dim nh As Integer = Guardian.RectangleOf.Height + 1
        Dim nc As System.Drawing.Bitmap = New Bitmap(Bmp)
        Bmp = New Bitmap(nw + 0, nh + 0)
        Bmp.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)

        gr = Graphics.FromImage(Bmp)
        Dim r As Rectangle = New Rectangle(0, 0, nw, nh)
        Dim s As Rectangle = New Rectangle(nx, ny, nw, nh) : gr.DrawImage(nc, r, s, System.Drawing.GraphicsUnit.Pixel)
        Guardian.DrawWatermark(gr, nw, nh, Guardian.WatermarkCode)

        ' The selection saved in LastID before these calls is written back, and StateOf is reset
        ' to 0.
        StateOf = 0 : Guardian.SelectedOf = LastID

        pDRAW.Invalidate()

        Select Case Guardian.SaveAsTransparent
            Case Is = True : Dim xColor As System.Drawing.Color = Bmp.GetPixel(1, 1) : Bmp.MakeTransparent(xColor)
            Case Else
        End Select

        ' Only when ApplicationProvide is 0 does the user confirm before the dialog opens. A No
        ' answer leaves without saving and without starting TmRelease.
        Select Case Guardian.ApplicationProvide
            Case Is = 0
                Select Case MsgBox(mLang.I10026A, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Guardian.ApplicationTitle)
                    Case Is = vbNo : Exit Sub
                End Select
        End Select

        PreventMouse = True

        Dim xFileName As String : xFileName = Path.GetFileName(Guardian.CommandFileName)
        ' The last four characters are removed from the command file name. For example,
        ' "Sketch.abc" with object 3 selected suggests "Sketch Item 3".
        xFileName = Strings.Left(xFileName, Len(xFileName) - 4)

        Dim sfd As New SaveFileDialog

        With sfd
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|" & _
                      "Joint Photographic (*.jpg)|*.jpg|" & _
                      "Graphics Interchange (*.gif)|*.gif|" & _
                      "Portable Graphics (*.png)|*.png|" & _
                      "Tagged Image File (*.tif)|*.tif|" & _
                      "Windows Metafile (*.wmf)|*.wmf|" & _
                      "Windows Enhanced Metafile (*.emf)|*.emf|" & _
                      "Exchangeable Image (*.exif)|*.exif|" & _
                      "Windows Icon File (*.ico)|*.ico|" & _
                      "Portable Document Format (*.pdf)|*.pdf"

            ' In this filter list ICO is entry 9 and PDF is entry 10. An ImageFilter of 9
            ' therefore means ICO here, but PDF in SaveFrameContent's list.
            .FilterIndex = ImageFilter
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .FileName = xFileName & " Item " & Guardian.SelectedOf
        End With

        Select Case Guardian.SaveAsTransparent
            Case Is = True : Dim xColor As System.Drawing.Color = Bmp.GetPixel(1, 1) : Bmp.MakeTransparent(xColor)
        End Select

        ' The save DPI is set again on the final bitmap just before it is written.
        Bmp.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)

        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim tCapture As String = sfd.FileName
            tCapture = tCapture.Substring(tCapture.LastIndexOf(".") + 1).ToLower
            Err.Clear()
            Select Case tCapture
                Case Is = "bmp" : ImageFilter = 1 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Bmp)
                Case Is = "jpg", "jpeg" : ImageFilter = 2 : Guardian.SaveJpgWithCompression(Bmp, sfd.FileName, 100)
                Case Is = "gif" : ImageFilter = 3 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Gif)
                Case Is = "png" : ImageFilter = 4 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Png)
                Case Is = "tif", "tiff" : ImageFilter = 5 : Bmp.Save(sfd.FileName, Imaging.ImageFormat.Tiff)
                Case Is = "wmf" : ImageFilter = 6 : Guardian.SaveMetafile(Bmp, sfd.FileName, True)
                Case Is = "emf" : ImageFilter = 7 : Guardian.SaveMetafile(Bmp, sfd.FileName, False)
                Case Is = "exif" : ImageFilter = 8 : Guardian.SaveJpgWithCompression(Bmp, sfd.FileName, 100)
                ' ICO goes through Guardian.IconFileSave, which receives the file name first and
                ' the bitmap second.
                Case Is = "ico" : ImageFilter = 9 : Guardian.IconFileSave(sfd.FileName, Bmp)
                Case Is = "pdf" : PortableDocumentFormat(sfd.FileName)
            End Select
            ' A failed save is reported.
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Err.Clear()
            End If
        End If

        With TmRelease
            Select Case .Enabled
                Case Is = False : .Interval = 500 : .Enabled = True
            End Select
        End With
    End Sub
    '****************************************************************************************************
    '
    'TOOLBAR ICONS&RESULT -> TO
    '
    '****************************************************************************************************

    '****************************************************************************************************
    '
    'TOOLBAR ICONS&RESULT -> START
    '
    '****************************************************************************************************
    Private Sub PTI01_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI01.MouseDown
        ' Each PTI toolbar handler acts on MouseDown, not Click, and only for the left button.
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                OpenOfImage(0, ImageFileName)
        End Select
    End Sub

    Private Sub PTI02_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI02.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                SaveOfImage(ImageFileName)
        End Select
    End Sub

    Private Sub PTI03_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI03.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                CopyOfImage()
        End Select
    End Sub
    Private Sub PTI04_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI04.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                PasteOfImage()
        End Select
    End Sub

    Private Sub PTI05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI05.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ClearOfImage()
        End Select
    End Sub

    Private Sub PTI06_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI06.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                OpenOfClipart(ImageFileName)
        End Select
    End Sub
    Private Sub PTI07_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI07.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                FullImageMark()
        End Select
    End Sub

    Private Sub PTI08_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI08.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ' Toggles the "using transparent" menu check and swaps the button icon: XA001F is
                ' shown when the check is on, XA002F when it is off.
                Select Case UsingTransparentToolStripMenuItem.Checked
                    Case Is = True
                        PTI08.Image = My.Resources.XA002F.ToBitmap()
                        UsingTransparentToolStripMenuItem.Checked = False
                    Case Else
                        PTI08.Image = My.Resources.XA001F.ToBitmap()
                        UsingTransparentToolStripMenuItem.Checked = True
                End Select
        End Select
    End Sub

    Private Sub PTI09_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI09.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ImageEdit()
        End Select
    End Sub

    Private Sub PTI10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTI10.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ' Returns to StateOf 0 with the arrow cursor and starts TmTech at 10 ms, if it is
                ' not already running.
                StateOf = 0 : CursorsSetup(Cursors.Arrow)
                With TmTech : Select Case .Enabled
                        Case Is = False : .Interval = 10 : .Enabled = True
                    End Select
                End With
        End Select
    End Sub
    '****************************************************************************************************
    '
    'OBJECT SELECTION(ARRAY) START
    '
    '****************************************************************************************************
    Private Sub ImageArrayCreate(ByVal CodeOf As Integer, ByVal StringOf As String)
        ' Does nothing unless ImageArrayActive is True. CodeOf 0 snapshots ObjectBase into
        ' ImageArrayBase and empties ImageArrayTemp, and 1 appends one record to ImageArrayTemp.
        On Error Resume Next

        Select Case ImageArrayActive
            Case Is = True

                Cursor.Current = Cursors.WaitCursor

                Select Case CodeOf
                    Case Is = 0
                        ImageArrayBase.Clear()
                        ImageArrayTemp.Clear()
                        For Each ItemOf As String In Guardian.ObjectBase
                            ImageArrayBase.Add(ItemOf)
                        Next
                    Case Is = 1
                        ImageArrayTemp.Add(StringOf)
                    ' Code 2 replaces ObjectBase with the collected records, but an empty
                    ' ImageArrayTemp leaves ObjectBase untouched.
                    Case Is = 2
                        Select Case ImageArrayTemp.Count
                            Case Is = 0 : Exit Sub
                            Case Else
                                Guardian.ObjectBase.Clear()
                                For Each ItemOf As String In ImageArrayTemp
                                    Guardian.ObjectBase.Add(ItemOf)
                                Next
                        End Select
                    Case Is = 3
                        ' Code 3 schedules the merge in TmImageArray_Tick after 30 ms. That merge
                        ' runs only if code 0 left records in ImageArrayBase.
                        With TmImageArray : .Interval = 30 : .Enabled = True : End With
                End Select

        End Select
    End Sub

    Private Sub TmImageArray_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmImageArray.Tick
        On Error Resume Next

        ' The timer disables itself first, so each start of TmImageArray produces one merge.
        TmImageArray.Enabled = False

        Select Case ImageArrayBase.Count
            Case Is = 0
            Case Else

                Dim xString As String
                ' The current ObjectBase is appended after the snapshot and the combined list is
                ' written back. With a snapshot [A,B,C] and ObjectBase [B,D], it becomes
                ' [A,B,C,B,D] before duplicate removal.
                For Each ItemOf As String In Guardian.ObjectBase
                    xString = ItemOf : ImageArrayBase.Add(xString)
                Next

                Guardian.ObjectBase.Clear()
                For Each ItemOf As String In ImageArrayBase
                    Guardian.ObjectBase.Add(ItemOf)
                Next

                ' Both holding lists are emptied, so the next merge needs a new snapshot from code
                ' 0.
                ImageArrayBase.Clear() : ImageArrayTemp.Clear()

                'CLEAR IF SAME ITEM KEEPS POSITION 01
                Guardian.RemoveDuplicates(Guardian.ObjectBase)
                ' The five page lists are passed through the same duplicate removal as ObjectBase.
                Guardian.RemoveDuplicates(Guardian.Page01Base)
                Guardian.RemoveDuplicates(Guardian.Page02Base)
                Guardian.RemoveDuplicates(Guardian.Page03Base)
                Guardian.RemoveDuplicates(Guardian.Page04Base)
                Guardian.RemoveDuplicates(Guardian.Page05Base)

                ' Changes are then reported to Guardian.UpdateChanges with Require.ObjectModify.
                Guardian.UpdateChanges(Require.ObjectModify)

        End Select

        ' The default cursor is restored on both paths, including when the snapshot was empty and
        ' nothing was merged.
        Cursor.Current = Cursors.Default
    End Sub
    '****************************************************************************************************
    '
    'OBJECT SELECTION(ARRAY) TO
    '
    '****************************************************************************************************
End Class
