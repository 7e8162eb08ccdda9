' Converts images between files, icons, base64 text and thumbnails, and reads pipe-delimited
' object records from ObjectBase for the main form. Icon saving passes through ImageToIcon, which
' stretches the image onto a standard square icon size before the icon is written to a file
' stream. LoadAsImage opens an image as a new page: an .ico is first rendered to a temporary PNG,
' then the drawing surface is sized to the image, the guide image is set, ImageAdd receives fields
' of record -1, and undo history is reset. The base64 helpers and ToColor return Nothing instead
' of raising when input fails, because they run under On Error.
Imports System.IO
Partial Module Guardian

    ''' <summary>
    ''' FileMode.Create overwrites an existing file. Under Resume Next, a failure is skipped and
    ''' raises nothing; it stays in Err, where the callers' save reports read it.
    ''' </summary>
    Public Sub IconFileSave(FileName As String, SourceImage As Image)
        On Error Resume Next
        Dim objFileStream As FileStream
        objFileStream = New FileStream(FileName, FileMode.Create)
        ' If the stream cannot be created, Resume Next also skips the Save and Close calls, so no
        ' partial icon is written and the first error stays in Err.
        ImageToIcon(SourceImage).Save(objFileStream)
        objFileStream.Close()
    End Sub
    ''' <summary>
    ''' Frees the native icon handle that Bitmap.GetHicon allocates; the handle is not released when
    ''' its Bitmap is disposed.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean
    Private Function ImageToIcon(SourceImage As Image) As Icon
        On Error Resume Next
        Dim SourceW As Integer = SourceImage.Width
        Dim SourceH As Integer = SourceImage.Height
        Dim bMap As New Bitmap(SourceImage)
        Dim wOf As Integer = 256
        ' Both Selects write to wOf, and the height Select runs second, so height decides whenever
        ' it exceeds 15. For example, a 100x40 image gets 96 from its width, then 32 from its
        ' height, and becomes a 32x32 icon. Width decides only when height is 15 or less, and a
        ' 10x10 image keeps the default of 256.
        Select Case SourceW
            Case Is > 255 : wOf = 256
            Case Is > 127 : wOf = 128
            Case Is > 95 : wOf = 96
            Case Is > 79 : wOf = 80
            Case Is > 71 : wOf = 72
            Case Is > 63 : wOf = 64
            Case Is > 47 : wOf = 48
            Case Is > 31 : wOf = 32
            Case Is > 23 : wOf = 24
            Case Is > 15 : wOf = 16
        End Select
        Select Case SourceH
            Case Is > 255 : wOf = 256
            Case Is > 127 : wOf = 128
            Case Is > 95 : wOf = 96
            Case Is > 79 : wOf = 80
            Case Is > 71 : wOf = 72
            Case Is > 63 : wOf = 64
            Case Is > 47 : wOf = 48
            Case Is > 31 : wOf = 32
            Case Is > 23 : wOf = 24
            Case Is > 15 : wOf = 16
        End Select
        ' The icon is always square, so a non-square source is stretched and its aspect ratio is
        ' lost; 32bpp ARGB keeps its alpha channel.
        Dim tempImage As New Bitmap(wOf, wOf, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Using gr = Graphics.FromImage(tempImage)
            gr.DrawImage(bMap, 0, 0, wOf, wOf)
        End Using
        Dim hIcon As IntPtr = tempImage.GetHicon
        ' Icon.FromHandle does not take ownership of hIcon, so a clone is taken before DestroyIcon
        ' frees the handle on the next line.
        Dim icoImage As Icon = CType(Icon.FromHandle(hIcon).Clone, Icon)
        DestroyIcon(hIcon)
        ' DestroyIcon only frees the handle, and the clone stays good where it fails (user32 is
        ' missing under Mono), so its error is not left for the caller's save to report.
        Err.Clear()
        tempImage.Dispose()
        bMap.Dispose()
        Return icoImage
    End Function
    Public Sub LoadAsImage(FileName As String)
        On Error Resume Next
        ' A missing file does nothing at all. OpenLibrary is called before the bitmap is opened.
        If File.Exists(FileName) = True Then
            OpenLibrary(FileName, False, True)
            Dim bmp As New Bitmap(FileName)
            Dim imgW As Integer = bmp.Width
            Dim imgH As Integer = bmp.Height
            Dim strTemp As String
            Dim ValueTemp() As String
            ' Only the last three characters are compared, case-sensitively, so ".ICO" falls
            ' through to Case Else and is loaded directly as a bitmap.
            Dim Extension As String = Right(FileName, 3)
            Select Case Extension
                Case "ico"
                    Dim icoReader As New cIcons(FileName)
                    bmp.Dispose()
                    ' The bitmap opened from the .ico is replaced by the image that
                    ' cIcons.findIcon returns for iconCriteria.Largest.
                    bmp = New Bitmap(icoReader.findIcon(cIcons.iconCriteria.Largest).ToBitmap)
                    imgW = bmp.Width : imgH = bmp.Height
                    ' The 256x256 fallback applies only when both width and height came back as 0.
                    If imgW = 0 Then
                        If imgH = 0 Then
                            imgW = 256 : imgH = 256
                        End If
                    End If
                    ' The temp file is deleted before saving, and FileName is then pointed at the
                    ' PNG, so GuideImage loads the converted image instead of the .ico.
                    Dim fT As String = Path.Combine(Path.GetTempPath, "XCDGFT.dat")
                    If File.Exists(fT) = True Then
                        File.Delete(fT)
                    End If
                    bmp.Save(fT, Drawing.Imaging.ImageFormat.Png)
                    FileName = fT
                Case Else
            End Select
            ' A Bitmap opened from a file keeps that file locked until it is disposed, so it is
            ' released before GuideImage opens the same path.
            bmp.Dispose()
            Select Case imgW
                ' Only a strictly wider image selects landscape; a square image stays portrait.
                Case Is > imgH : frmMain.PrinterSettingsLandscape = True
                Case Else : frmMain.PrinterSettingsLandscape = False
            End Select
            frmMain.pDRAW.Image = Nothing
            frmMain.pDRAW.Width = imgW : frmMain.pDRAW.Height = imgH
            frmMain.RulerIndex = 1 : frmMain.RulerShow(frmMain.RulerIndex)
            frmMain.GuideImage(FileName, False, -99, False)
            ' Record -1 is read from ObjectBase, and its fields 0 and 70 are passed to ImageAdd.
            SelectedOf = -1
            strTemp = ObjectBase.Item(SelectedOf)
            ValueTemp = Split(strTemp, "|")
            ImageAdd(ValueTemp(0), ValueTemp(70))
            frmMain.PaperUpdate()
            ' Undo history starts fresh and ChangesOf is cleared, so a newly loaded image counts
            ' as unmodified.
            UndoNew()
            ChangesOf = False
        End If
    End Sub
    ''' <summary>
    ''' Returns a boxed Boolean and also sets frmMain.ImageFilter (1 to 9 for known types, 0
    ''' otherwise). The extension is the text after the last dot, lowercased: "photo.JPEG" gives
    ''' "jpeg", filter 2. A name with no dot is compared whole, because LastIndexOf returns -1.
    ''' </summary>
    Public Function FoundImageFile(FileName As String)
        Dim iReturn As Boolean
        On Error Resume Next
        Dim ImageType As String
        iReturn = False
        ImageType = FileName
        ImageType = ImageType.Substring(ImageType.LastIndexOf(".") + 1).ToLower
        Select Case ImageType
            Case "bmp" : iReturn = True : frmMain.ImageFilter = 1
            Case "jpg", "jpeg" : iReturn = True : frmMain.ImageFilter = 2
            Case "gif" : iReturn = True : frmMain.ImageFilter = 3
            Case "png" : iReturn = True : frmMain.ImageFilter = 4
            Case "tif", "tiff" : iReturn = True : frmMain.ImageFilter = 5
            Case "wmf" : iReturn = True : frmMain.ImageFilter = 6
            Case "emf" : iReturn = True : frmMain.ImageFilter = 7
            Case "exif" : iReturn = True : frmMain.ImageFilter = 8
            Case "ico" : iReturn = True : frmMain.ImageFilter = 9
            Case Else : iReturn = False : frmMain.ImageFilter = 0
        End Select
        Return iReturn
    End Function
    Public Function ImageThumbnailString(WidthOf As Integer, HeightOf As Integer, Optional PlusOf As Single = 0) As Object
        On Error Resume Next
        Dim wOrg As Integer = WidthOf, hOrg As Integer = HeightOf
        Select Case WidthOf
            ' Each known source width has its own percentages. Integer assignment rounds the
            ' Double result, so width 194 gives 116.4, stored as 116. For widths with a PlusOf
            ' clause, any non-zero PlusOf is replaced by a fixed 1.5 or 2. Other widths keep the
            ' caller's PlusOf.
            Case 194 : wOrg = wOrg / 100 * 60 : hOrg = hOrg / 100 * 65 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 212 : wOrg = wOrg / 100 * 50 : hOrg = hOrg / 100 * 55 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 256 : wOrg = wOrg / 100 * 55 : hOrg = hOrg / 100 * 55 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 332 : wOrg = wOrg / 100 * 55 : hOrg = hOrg / 100 * 55 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 344 : wOrg = wOrg / 100 * 55 : hOrg = hOrg / 100 * 55 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 390 : wOrg = wOrg / 100 * 45 : hOrg = hOrg / 100 * 45 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 400 : wOrg = wOrg / 100 * 41 : hOrg = hOrg / 100 * 41 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select
            Case 415 : wOrg = wOrg / 100 * 28 : hOrg = hOrg / 100 * 28 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select
            Case 468 : wOrg = wOrg / 100 * 40 : hOrg = hOrg / 100 * 40
            Case 514 : If hOrg = 356 Then : wOrg = wOrg / 100 * 41 : hOrg = hOrg / 100 * 41 : Else : wOrg = wOrg / 100 * 28 : hOrg = hOrg / 100 * 28 : End If : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select
            Case 550 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select : wOrg = wOrg / 100 * 41 : hOrg = hOrg / 100 * 41 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select
            Case 585 : If hOrg = 415 Then : wOrg = wOrg / 100 * 35 : hOrg = hOrg / 100 * 35 : Else : wOrg = wOrg / 100 * 28 : hOrg = hOrg / 100 * 28 : End If : Select Case PlusOf : Case 0 : Case Else : PlusOf = 2 : End Select
            Case 640 : wOrg = wOrg / 100 * 42 : hOrg = hOrg / 100 * 42
            Case 652 : wOrg = wOrg / 100 * 28 : hOrg = hOrg / 100 * 28
            Case 711 : wOrg = wOrg / 100 * 80 : hOrg = hOrg / 100 * 38 : Select Case PlusOf : Case 0 : Case Else : PlusOf = 1.5 : End Select
            Case 728 : wOrg = wOrg / 100 * 45 : hOrg = hOrg / 100 * 45
            Case 830 : If hOrg = 585 Then : wOrg = wOrg / 100 * 28 : hOrg = hOrg / 100 * 28 : Else : wOrg = wOrg / 100 * 20 : hOrg = hOrg / 100 * 20 : End If
            Case 1175 : wOrg = wOrg / 100 * 20 : hOrg = hOrg / 100 * 19
            Case 1680 : wOrg = wOrg / 100 * 20 : hOrg = hOrg / 100 * 16
            Case Else : wOrg = wOrg / 100 * 20 : hOrg = hOrg / 100 * 19
        End Select
        ' Case Else worked through for 1920x1080: 384x205, then 320x171 after the 1.2 division,
        ' then capped to 225x165. The height step and the caps run independently, so the aspect
        ' ratio can change.
        Select Case wOrg
            Case Is > 250 : wOrg = wOrg / 1.2 : hOrg = hOrg / 1.2
        End Select
        Select Case hOrg
            Case Is > 210 : wOrg = wOrg / 1.4 : hOrg = hOrg / 1.4
        End Select
        Select Case wOrg
            Case Is > 225 : wOrg = 225
        End Select
        Select Case hOrg
            Case Is > 165 : hOrg = 165
        End Select
        ' The multiplier is applied after the caps, so a non-zero PlusOf can push the thumbnail
        ' beyond 225x165.
        Select Case PlusOf
            Case 0
            Case Else
                wOrg = wOrg * PlusOf
                hOrg = hOrg * PlusOf
        End Select
        ' FullImage is rendered at the full WidthOf x HeightOf size; the whole of that source
        ' rectangle is later scaled down into the thumbnail.
        Dim bMapOf As New Bitmap(FullImage(WidthOf, HeightOf, False, False, False, True), WidthOf, HeightOf)
        Dim thumbnailImage As New Bitmap(wOrg, hOrg)
        Dim Thumb As Graphics = Graphics.FromImage(thumbnailImage)
        Thumb.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        Thumb.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' The white fill shows through wherever the rendered page is transparent.
        Thumb.Clear(Color.White)
        Dim rectDestination As New Rectangle(0, 0, wOrg, hOrg)
        Dim rectSource As New Rectangle(0, 0, WidthOf, HeightOf)
        Thumb.DrawImage(bMapOf, rectDestination, rectSource, GraphicsUnit.Pixel)
        ' The thumbnail is always encoded as a base64 PNG, and the Graphics and both bitmaps are
        ' disposed only after encoding.
        Dim imgStr As String = ImageGetString(thumbnailImage, Drawing.Imaging.ImageFormat.Png)
        Thumb.Dispose() : thumbnailImage.Dispose() : bMapOf.Dispose()
        Return imgStr
    End Function
    ''' <summary>
    ''' Decodes base64 into an image. With wOf = 0 the native size is kept and hOf is ignored;
    ''' otherwise the image is resized to wOf x hOf. Any failure jumps to Err_ and returns Nothing.
    ''' </summary>
    Public Function ImageSetStream(StreamString As String, wOf As Integer, hOf As Integer, Optional TransparentOf As Boolean = False) As Image
        On Error GoTo Err_
        Dim ImageBytes() As Byte = Convert.FromBase64String(StreamString)
        Using ms As New MemoryStream(ImageBytes, 0, ImageBytes.Length)
            ms.Write(ImageBytes, 0, ImageBytes.Length)
            Dim tmpImg As Image = Image.FromStream(ms, True)
            If wOf = 0 Then
                ' A Bitmap copy is made because an Image from FromStream needs its stream to stay
                ' open, and the Using block closes that stream.
                Dim bMap As New Bitmap(tmpImg)
                Select Case TransparentOf
                    Case True : bMap.MakeTransparent()
                End Select
                ImageSetStream = bMap
            Else
                Dim bMap As New Bitmap(tmpImg, wOf, hOf)
                Select Case TransparentOf
                    Case True : bMap.MakeTransparent()
                End Select
                ImageSetStream = bMap
            End If
            ms.Dispose()
        End Using
Err_:
    End Function
    Public Function DrawQualityImage(Bmp As Bitmap)
        On Error Resume Next
        ' Redraws the image into a new premultiplied-ARGB bitmap of the same pixel size with
        ' antialiasing set; the caller still owns the original Bmp.
        Dim bMap As New Bitmap(Bmp.Width, Bmp.Height, Drawing.Imaging.PixelFormat.Format32bppPArgb) : Dim g As Graphics = Graphics.FromImage(bMap)
        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias : g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit : g.DrawImage(Bmp, 0, 0)
        g.Dispose()
        Return bMap
    End Function
    ''' <summary>
    ''' The Using blocks release the file and the stream even when Return exits early. A missing or
    ''' unreadable file returns Nothing.
    ''' </summary>
    Public Function ImageGetStream(FileName As String, FileFormat As Drawing.Imaging.ImageFormat) As String
        On Error GoTo Err_
        Using newImage As Image = Image.FromFile(FileName)
            Using ms As New MemoryStream()
                newImage.Save(ms, FileFormat)
                Return Convert.ToBase64String(ms.ToArray)
            End Using
        End Using
Err_:
    End Function
    ''' <summary>
    ''' Unlike ImageGetStream, this does not dispose ImageOf, because the caller owns it.
    ''' </summary>
    Public Function ImageGetString(ImageOf As Image, FileFormat As Drawing.Imaging.ImageFormat) As String
        On Error GoTo Err_
        Dim newImage = ImageOf
        Using ms As New MemoryStream()
            newImage.Save(ms, FileFormat)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
Err_:
    End Function
    Public Function ImageGetThumbnail(FileName As String, FileFormat As Drawing.Imaging.ImageFormat) As String
        On Error GoTo Err_
        Using newImage As Image = Image.FromFile(FileName)
            ' The thumbnail is always stretched to 48x48 regardless of aspect ratio.
            Using newBitmap As New Bitmap(newImage, 48, 48)
                Using ms As New MemoryStream()
                    newBitmap.Save(ms, FileFormat)
                    Return Convert.ToBase64String(ms.ToArray)
                End Using
            End Using
        End Using
Err_:
    End Function
    ''' <summary>
    ''' Removes at most one trailing pipe: "a|b||" becomes "a|b|". An empty string is returned
    ''' unchanged.
    ''' </summary>
    Public Function CorrectString(StringOf As String)
        On Error Resume Next
        Dim ValueOf As String : ValueOf = Right(StringOf, 1)
        Select Case ValueOf
            Case "|"
                StringOf = Left(StringOf, Len(StringOf) - 1)
            Case Else
        End Select
        Return StringOf
    End Function
    ''' <summary>
    ''' Expects "width,alpha,red,green,blue": "2,255,0,0,0" gives an opaque black pen 2 wide. Too
    ''' few parts, or values out of range, return Nothing.
    ''' </summary>
    Public Function ToColor(StringOf As String) As Pen
        On Error Resume Next
        Dim ValueOf() As Object = Split(StringOf, ",")
        Return New Pen(Color.FromArgb(ValueOf(1), ValueOf(2), ValueOf(3), ValueOf(4)), ValueOf(0))
    End Function
    Public Function GetColorWidth(IndexOf As Integer)
        On Error Resume Next
        Dim maxBig As Integer = 0
        Dim ValueOf, ValueTemp(), ValueChek() As String
        Dim H1 As Integer
        ValueOf = ObjectBase.Item(IndexOf)
        ValueChek = Split(ValueOf, "|")
        ' Takes the largest first comma item among fields 45 to 56, 59 and 60 (57 and 58 are
        ' skipped); Val makes an empty or non-numeric item count as 0.
        ValueTemp = Split(ValueChek(45), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(46), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(47), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(48), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(49), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(50), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(51), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(52), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(53), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(54), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(55), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(56), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(59), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ValueTemp = Split(ValueChek(60), ",") : Select Case Val(ValueTemp(0)) : Case Is > maxBig : maxBig = ValueTemp(0) : End Select
        ' Items 3 and 7 of field 18 are added on top of that maximum.
        ValueTemp = Split(ValueChek(18), ",") : maxBig = maxBig + ValueTemp(3)
        ValueTemp = Split(ValueChek(18), ",") : maxBig = maxBig + ValueTemp(7)
        ' Only mode 11 adds extra width, graded by item 15: 120 adds 2; a value of 0 or above 255
        ' adds nothing.
        ValueTemp = Split(ValueChek(18), ",") : H1 = ValueTemp(14) : Select Case H1
            Case 0
            Case 11 : Select Case CInt(ValueTemp(15))
                Case 1 To 49 : maxBig = maxBig + 1
                Case 50 To 149 : maxBig = maxBig + 2
                Case 150 To 199 : maxBig = maxBig + 4
                Case 200 To 255 : maxBig = maxBig + 6
            End Select
            Case Else
        End Select
        ValueTemp = Split(ValueChek(19), "/")
        Select Case ValueTemp(0)
            ' When field 19 starts with "1", 1 plus item 5 of its "/" parts is added. For example,
            ' a maximum of 3, items 3 and 7 of 2 and 0, mode 0, and field 19 "1/…/…/…/…/4" return
            ' 3 + 2 + 0 + 1 + 4 = 10.
            Case "1" : maxBig = maxBig + 1 + Val(ValueTemp(5))
            Case Else
        End Select
        Return maxBig
    End Function
    ''' <summary>
    ''' Keeps CheckBase, a Collection keyed by the selected index as text, whose items are field 0
    ''' of each record. It then rebuilds CheckString from those items.
    ''' </summary>
    Public Sub CheckOfObject(RemoveOf As Boolean)
        On Error Resume Next
        Dim ValueChek() As String = Split(ObjectBase.Item(SelectedOf), "|")
        Select Case My.Computer.Keyboard.CtrlKeyDown
            Case True
                Select Case SelectedOf
                    Case -1
                    Case Else
                        Dim KeyOf As String = CStr(SelectedOf)
                        ' With Ctrl held, a new index is added, and a listed one is removed only
                        ' when RemoveOf is True; index -1 is ignored. The Contains test keeps Add
                        ' from meeting a duplicate key.
                        Select Case CheckBase.Contains(KeyOf)
                            Case True
                                Select Case RemoveOf
                                    Case True : CheckBase.Remove(KeyOf)
                                End Select
                            Case False
                                CheckBase.Add(ValueChek(0), KeyOf)
                        End Select
                End Select
            Case False
                Dim NewKey As String = CStr(SelectedOf)
                ' Without Ctrl, the set is replaced by the current object alone, including index
                ' -1.
                CheckBase.Clear()
                CheckBase.Add(ValueChek(0), NewKey)
        End Select
        CheckString = ""
        Select Case CheckBase.Count
            Case 0
            Case Else
                ' For Each over a Collection yields the stored items, not the keys, so CheckString
                ' holds field-0 values in insertion order.
                For Each ItemOf As String In CheckBase
                    CheckString = CheckString & ItemOf.ToString & ","
                Next
        End Select
        ' Only one trailing comma is removed, and an empty set leaves CheckString empty.
        Select Case Right(CheckString, 1)
            Case "," : CheckString = Left(CheckString, Len(CheckString) - 1)
        End Select
    End Sub
End Module
