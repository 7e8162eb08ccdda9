' Edits, marks and copies picture objects on the drawing surface pDRAW. Each object is a
' pipe-delimited record in Guardian.ObjectBase: field 0 is the key of its bitmap in
' Guardian.ImageBase, field 2 its object code, fields 3 and 4 its position, and fields 6 and 7 its
' displayed size. The remove and crop routines read the selection in Guardian.RectangleOf and
' scale it from screen to bitmap pixels. They write the result through a temp file, then replace
' the ImageBase entry under the same key and update the record after Guardian.UndoPoint. The Find
' routines build that selection as a bounding box over Guardian.PointBase entries and switch to
' ruler mode. The copy routines put the whole surface or one picture on the clipboard.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Public Declarations"
    ' Public Member --------------------------------------------------------------------------------------
#End Region

#Region "IMAGE Alignments"
    ''' <summary>
    ''' Implements CodeChangeOf(0113)
    ''' </summary>
    Private Sub AlignOfImage(ByVal CodeOf As Integer)
        ' Implements SharpObject(0113)
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        ' -1 is the no-selection value, the same value the Find routines store; indexing
        ' ObjectBase with it would fail, so alignment stops here.
        Dim Indx As Integer = Guardian.SelectedOf
        Select Case Indx
            Case -1 : Exit Sub
        End Select
        ' Split with limit -1 keeps every field and compare mode 0 is binary, so the field
        ' positions used below are fixed.
        Dim GetSplit() As String = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|", -1, 0)
        Dim ObjectCode As String = GetSplit(2)
        ' Only code "8000" is aligned; any other object shows a warning and is left untouched.
        Select Case ObjectCode
            Case "8000"
            Case Else
                MsgBox(mLang.I10231A, MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
                Exit Sub
        End Select
        ' The string fields convert implicitly to Integer; a non-numeric field raises an error
        ' that On Error Resume Next skips, leaving the variable at 0.
        Dim PosX As Integer = GetSplit(3)
        Dim PosY As Integer = GetSplit(4)
        Dim Width As Integer = GetSplit(6)
        Dim Height As Integer = GetSplit(7)
        ' Dividing with / gives a Double that is rounded half-to-even when stored back, so a width
        ' of 101 becomes 50 and 103 becomes 52.
        Width /= 2
        Height /= 2
        Dim PicWidth As Integer = pDRAW.Width / 2
        Dim PicHeight As Integer = pDRAW.Height / 2
        ' Left edge that centres the picture: on an 800-wide canvas with a 200-wide picture this
        ' is 400 - 100 = 300, so it spans 300 to 500.
        Dim WidthC As Integer = PicWidth - Width
        Dim HeightC As Integer = PicHeight - Height
        ' UndoPoint runs only after every exit check has passed, before the first position write.
        Guardian.UndoPoint()
        ' All three cases centre horizontally and differ only in Y; any other CodeOf changes
        ' nothing. The trailing True is passed only on the last write of each case.
        Select Case CodeOf
            Case 1 ' Top
                ' Implements ObjectNew(0484)-CU
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, WidthC)
                ' Top keeps a fixed 8-pixel margin.
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, 8, True)
            Case 2 ' Center
                ' Implements ObjectNew(0485)-CU
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, WidthC)
                ' HeightC is derived like WidthC, from half the canvas height minus half the
                ' picture height.
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, HeightC, True)
            Case 3 ' Bottom
                ' Implements ObjectNew(0486)-CU
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, WidthC)
                ' Uses the full height from field 7, not the halved Height: on a 600-high canvas a
                ' 150-high picture gets Y = 600 - 150 - 8 = 442, an 8-pixel bottom margin.
                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, (pDRAW.Height - Val(GetSplit(7))) - 8, True)
        End Select
    End Sub
#End Region

#Region "IMAGE Removal Routine"
    ''' <summary>
    ''' Implements CodeChangeOf(0074)
    ''' </summary>
    Public Sub RemoveImageArea()
        ' Implements SharpObject(0074)
        On Error Resume Next
        ' The object to edit comes from the form's CompareIndex, not from the current selection.
        Guardian.SelectedOf = CompareIndex
        ' The routine proceeds when either side of the selection is non-zero and exits only when
        ' both are 0.
        Select Case Guardian.RectangleOf.Width
            Case 0 : Case Else : GoTo Leading
        End Select
        Select Case Guardian.RectangleOf.Height
            Case 0 : Case Else : GoTo Leading
        End Select
        Exit Sub
Leading:
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        ' ObjectString is reused later to hold the encoded new image.
        Dim ObjectString As String = Guardian.ObjectBase.Item(Guardian.SelectedOf)
        Dim GetSplit() As String = Split(ObjectString, "|", -1, 0)
        Dim ObjectCode As String = GetSplit(2)
        ' Non-picture objects are skipped silently here, unlike in AlignOfImage.
        Select Case ObjectCode
            Case "8000"
            Case Else
                Exit Sub
        End Select
        Dim PosX As Integer = GetSplit(3)
        Dim PosY As Integer = GetSplit(4)
        Dim Width As Integer = GetSplit(6)
        Dim Height As Integer = GetSplit(7)
        ' Save Section
        Dim TopX As Integer = Guardian.RectangleOf.X
        Dim TopY As Integer = Guardian.RectangleOf.Y
        Dim sW As Integer = Guardian.RectangleOf.Width + 1
        Dim sH As Integer = Guardian.RectangleOf.Height + 1
        ' Select the full image
        Dim ImageOf As Bitmap = Guardian.ImageBase(GetSplit(0))
        ' Painting goes on a copy, so the stored bitmap stays as it is until it is replaced below.
        Dim ImageCopy As New Bitmap(ImageOf)
        Dim g As Graphics = Graphics.FromImage(ImageCopy)
        ' Get multiplicant
        Dim ceX As Single = ImageOf.Width / Width
        Dim ceY As Single = ImageOf.Height / Height
        ' Background Color
        Dim ColorX As New Pen(Color.FromArgb(255, 255, 255))
        Select Case PageIndex
            Case 0 : ColorX.Color = Guardian.BackColorPage1.Color
            Case 1 : ColorX.Color = Guardian.BackColorPage2.Color
            Case 2 : ColorX.Color = Guardian.BackColorPage3.Color
            Case 3 : ColorX.Color = Guardian.BackColorPage4.Color
            Case 4 : ColorX.Color = Guardian.BackColorPage5.Color
            Case 5 : ColorX.Color = Guardian.BackColorPage6.Color
        End Select
        ' Color !
        Dim colorPic As New ColorDialog
        With colorPic
            .Color = Color.Blue
            .FullOpen = True
            .AnyColor = True
            .Color = ColorX.Color
            .CustomColors = aryColors
            .SolidColorOnly = True
        End With
        ' On OK the custom colours go back into aryColors, so the next dialog shows them.
        If colorPic.ShowDialog() = Windows.Forms.DialogResult.OK Then
            aryColors = colorPic.CustomColors
            ColorX.Color = colorPic.Color
        End If
        ' Color !
        g.FillRectangle(ColorX.Brush, ((TopX - PosX) * ceX), ((TopY - PosY) * ceY), (sW * ceX), (sH * ceY))
        ' Save Selected Image
        Dim FileStringTemp As String = IO.Path.Combine(IO.Path.GetTempPath, "XCDGFT.dat")
        Select Case IO.File.Exists(FileStringTemp)
            Case True : IO.File.Delete(FileStringTemp)
        End Select
        ' The copy is saved in Guardian.ImageFormatOf and read back as a string by ImageGetStream;
        ' that string is what both ImageBase and the record receive.
        ImageCopy.Save(FileStringTemp, Guardian.ImageFormatOf)
        ObjectString = Guardian.ImageGetStream(FileStringTemp, Guardian.ImageFormatOf)
        ' Only the locally created objects are disposed; ImageOf is the ImageBase entry and is
        ' released only by the Remove below.
        g.Dispose()
        ColorX.Dispose()
        colorPic.Dispose()
        ImageCopy.Dispose()
        Guardian.UndoPoint()
        Dim StringReplace As String = GetSplit(0)
        ' The key is kept, so field 0 of the record still finds the new bitmap after remove and
        ' re-add.
        Guardian.ImageBase.Remove(StringReplace)
        Guardian.ImageAdd(StringReplace, ObjectString)
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.ImageOf, ObjectString, True)
        Guardian.ChangesOf = True
        ' StateOf 0 resets the tool state, and Invalidate makes pDRAW repaint with the new
        ' picture.
        StateOf = 0
        Me.pDRAW.Invalidate()
    End Sub
#End Region

#Region "IMAGE Crop Routine"
    ''' <summary>
    ''' Implements CodeChangeOf(0085)
    ''' </summary>
    Public Sub CropImageArea()
        ' Implements SharpObject(0085)
        On Error Resume Next
        ' Same entry checks as RemoveImageArea: index from CompareIndex, an exit only when both
        ' selection sides are 0, and a silent exit for non-picture codes.
        Guardian.SelectedOf = CompareIndex
        Select Case Guardian.RectangleOf.Width
            Case 0 : Case Else : GoTo Leading
        End Select
        Select Case Guardian.RectangleOf.Height
            Case 0 : Case Else : GoTo Leading
        End Select
        Exit Sub
Leading:
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Dim ObjectString As String = Guardian.ObjectBase.Item(Guardian.SelectedOf)
        Dim GetSplit() As String = Split(ObjectString, "|", -1, 0)
        Dim ObjectCode As String = GetSplit(2)
        Select Case ObjectCode
            Case "8000"
            Case Else
                Exit Sub
        End Select
        Dim PosX As Integer = GetSplit(3)
        Dim PosY As Integer = GetSplit(4)
        Dim Width As Integer = GetSplit(6)
        Dim Height As Integer = GetSplit(7)
        ' Save Section
        Dim TopX As Integer = Guardian.RectangleOf.X
        Dim TopY As Integer = Guardian.RectangleOf.Y
        Dim sW As Integer = Guardian.RectangleOf.Width + 1
        Dim sH As Integer = Guardian.RectangleOf.Height + 1
        ' Select the full image
        Dim ImageOf As Bitmap = Guardian.ImageBase(GetSplit(0))
        ' The result bitmap uses the selection size in screen pixels, not bitmap pixels, so with
        ' ceX = 2 a 50-wide selection draws 100 source pixels into 50.
        Dim ImageCopy As New Bitmap(sW, sH)
        Dim g As Graphics = Graphics.FromImage(ImageCopy)
        ' Get multiplicant
        Dim ceX As Single = ImageOf.Width / Width
        Dim ceY As Single = ImageOf.Height / Height
        ' Source rectangle in bitmap pixels; the Single products are rounded when converted to the
        ' Integer rectangle values.
        Dim Rect As New Rectangle(((TopX - PosX) * ceX), ((TopY - PosY) * ceY), (sW * ceX), (sH * ceY))
        ' Crop Image, Rectangle Frame, SelectedImage
        g.DrawImage(ImageOf, New Rectangle(0, 0, sW, sH), Rect, GraphicsUnit.Pixel)
        g.Dispose()
        ' Save Selected Image
        Dim FileStringTemp As String = IO.Path.Combine(IO.Path.GetTempPath, "XCDGFT.dat")
        Select Case IO.File.Exists(FileStringTemp)
            Case True : IO.File.Delete(FileStringTemp)
        End Select
        ImageCopy.Save(FileStringTemp, Guardian.ImageFormatOf)
        ObjectString = Guardian.ImageGetStream(FileStringTemp, Guardian.ImageFormatOf)
        ' UndoPoint comes after the new image is encoded and before any store or record change.
        Guardian.UndoPoint()
        Dim StringReplace As String = GetSplit(0)
        Guardian.ImageBase.Remove(StringReplace)
        Guardian.ImageAdd(StringReplace, ObjectString)
        ' The record's displayed size becomes the crop size (sW by sH), so the picture keeps its
        ' scale on screen. Its position fields are not changed.
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, ImageCopy.Width)
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, ImageCopy.Height)
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.ImageOf, ObjectString, True)
        ImageCopy.Dispose()
        Guardian.ChangesOf = True
        StateOf = 0
        Me.pDRAW.Invalidate()
    End Sub
#End Region

#Region "IMAGE Mark ALL"
    ''' <summary>
    ''' Implements ChangeCodeOf(0075)
    ''' </summary>
    Public Sub FullImageMark()
        ' Marks the whole canvas: the crop corners span pDRAW and the selection is cleared. Ruler
        ' mode and the 30 ms refresh timer follow, as in the Find routines. RectangleOf is left as
        ' it was.
        On Error Resume Next
        ' Implements SharpObject(0075)
        Guardian.CropStartX = 0
        Guardian.CropStartY = 0
        Guardian.CropEndX = pDRAW.Width
        Guardian.CropEndY = pDRAW.Height
        Guardian.SelectedOf = -1
        StateOf = Guardian.ModeOf.RulerTool
        TmRefresh.Interval = 30
        TmRefresh.Enabled = True
    End Sub
#End Region

#Region "DRAWING Frame Of Mark All "
    ''' <summary>
    ''' Implements SharpObject(0120)
    ''' </summary>
    Private Sub FindShapesArray()
        ' Implements SharpObject(0120)
        On Error Resume Next
        ' Find size options
        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, True)
        ' pDRAW is first redrawn through DynamicImage, so the marking frame starts from a current
        ' picture.
        Dim GetSplit() As String
        Dim SizeOf As Integer = 0
        ' 99999 is the "not yet seen" value for the minimum X and Y; the maxima start at 0.
        Dim TmPX As Integer = 99999
        Dim TmPY As Integer = 99999
        Dim TmPX2 As Integer = 0
        Dim TmPY2 As Integer = 0
        Dim CounterOf As Integer = 0
        ' Each PointBase entry begins X|Y|W|H. CounterOf pairs each entry with the same index in
        ' GetColorWidth.
        Dim CountPoint As Integer = Guardian.PointBase.Count
        If CountPoint <> 0 Then
            For Each Values As String In Guardian.PointBase
                ' Set Array: X, Y, W, H, S
                Select Case Values
                    Case Else : GetSplit = Split(Values, "|", -1, 0)
                End Select
                Dim TmX As Integer = GetSplit(0)
                Dim TmY As Integer = GetSplit(1)
                Dim TmW As Integer = GetSplit(2)
                Dim TmH As Integer = GetSplit(3)
                Dim TmS As Integer = Guardian.GetColorWidth(CounterOf)
                ' Up (Add value for chrWidth)
                Select Case TmX
                    Case Is < TmPX
                        Select Case TmS
                            Case Is > SizeOf
                                SizeOf = TmS
                        End Select
                End Select
                Select Case TmY
                    Case Is < TmPY
                        Select Case TmS
                            Case Is > SizeOf
                                SizeOf = TmS
                        End Select
                End Select
                ' Beetween
                Select Case TmX
                    Case Is < TmPX
                        TmPX = TmX
                End Select
                Select Case TmY
                    Case Is < TmPY
                        TmPY = TmY
                End Select
                ' Down
                Select Case TmX + TmW
                    Case Is > TmPX2
                        TmPX2 = TmX + TmW
                End Select
                Select Case TmY + TmH
                    Case Is > TmPY2
                        TmPY2 = TmY + TmH
                End Select
                ' Counter
                CounterOf = CounterOf + 1
            Next
        End If
        ' EndCommand
        Select Case TmPX
            Case Is <> 99999
            Case Else
                TmPX = 0 : TmPY = 0 : TmPX2 = pDRAW.Width + 1 : TmPY2 = pDRAW.Height + 1 : SizeOf = 0
        End Select
        ' The box is widened by SizeOf: min X 20 and SizeOf 3 give 18, and right edge 120 gives
        ' 123.
        Dim ObjectX As Integer = TmPX - SizeOf + 1
        Dim ObjectY As Integer = TmPY - SizeOf + 1
        Dim ObjectW As Integer = TmPX2 + SizeOf + 0
        Dim ObjectH As Integer = TmPY2 + SizeOf + 0
        ' Fixings
        Select Case Strings.Left(ObjectX, 1)
            Case "-" : ObjectX = 0
        End Select
        Select Case Strings.Left(ObjectY, 1)
            Case "-" : ObjectY = 0
        End Select
        ' Set to Max if wrong
        Select Case ObjectW
            Case Is > pDRAW.Width
                ObjectW = pDRAW.Width
        End Select
        Select Case ObjectH
            Case Is > pDRAW.Height
                ObjectH = pDRAW.Height
        End Select
        ' The same box goes to the crop corners and to RectangleOf, whose sides are end minus
        ' start: 18..123 gives Width 105.
        Guardian.CropStartX = ObjectX
        Guardian.CropStartY = ObjectY
        Guardian.CropEndX = ObjectW
        Guardian.CropEndY = ObjectH
        Guardian.RectangleOf.X = ObjectX
        Guardian.RectangleOf.Y = ObjectY
        Guardian.RectangleOf.Width = ObjectW - ObjectX
        Guardian.RectangleOf.Height = ObjectH - ObjectY
        ' Clearing the selection to -1 and entering ruler mode leaves the box as the active mark
        ' that the 30 ms timer refreshes.
        Guardian.SelectedOf = -1
        StateOf = Guardian.ModeOf.RulerTool
        TmRefresh.Interval = 30
        TmRefresh.Enabled = True
    End Sub
    ''' <summary>
    ''' Implements SharpObject(0145)
    ''' </summary>
    Private Sub FindShapesSingle()
        ' Implements SharpObject(0145)
        On Error Resume Next
        ' Needs a selected object, since its record and point entry are read below.
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, True)
        Dim GetSplit() As String
        Dim SizeOf As Integer = 0
        Dim TmPX As Integer = 99999
        Dim TmPY As Integer = 99999
        Dim TmPX2 As Integer = 0
        Dim TmPY2 As Integer = 0
        Dim CountPoint As Integer = Guardian.PointBase.Count
        If CountPoint <> 0 Then
            ' ImageArrayCreate is called with stage 0 before the scan, 1 with each included
            ' record, 2 after the bounds are fixed and 3 at the end, the same order as in
            ' FindShapesLinks.
            ImageArrayCreate(0, "")
            ImageArrayCreate(1, Guardian.ObjectBase.Item(Guardian.SelectedOf))
            ' Set Array: X, Y, W, H, Brush
            GetSplit = Split(Guardian.PointBase.Item(Guardian.SelectedOf + 1), "|", -1, 0)
            Dim TmX As Integer = GetSplit(0)
            Dim TmY As Integer = GetSplit(1)
            Dim TmW As Integer = GetSplit(2)
            Dim TmH As Integer = GetSplit(3)
            Dim TmS As Integer = Guardian.GetColorWidth(Guardian.SelectedOf)
            ' Up (Add value for chrWidth)
            Select Case TmX
                Case Is < TmPX
                    Select Case TmS
                        Case Is > SizeOf
                            SizeOf = TmS
                    End Select
            End Select
            Select Case TmY
                Case Is < TmPY
                    Select Case TmS
                        Case Is > SizeOf
                            SizeOf = TmS
                    End Select
            End Select
            ' Beetween
            Select Case TmX
                Case Is < TmPX
                    TmPX = TmX
            End Select
            Select Case TmY
                Case Is < TmPY
                    TmPY = TmY
            End Select
            ' Down
            Select Case TmX + TmW
                Case Is > TmPX2
                    TmPX2 = TmX + TmW
            End Select
            Select Case TmY + TmH
                Case Is > TmPY2
                    TmPY2 = TmY + TmH
            End Select
        End If
        ' EndCommand
        Select Case TmPX
            Case Is <> 99999
            Case Else
                TmPX = 0 : TmPY = 0 : TmPX2 = pDRAW.Width + 1 : TmPY2 = pDRAW.Height + 1 : SizeOf = 0
        End Select
        Dim ObjectX As Integer = TmPX - SizeOf + 1
        Dim ObjectY As Integer = TmPY - SizeOf + 1
        Dim ObjectW As Integer = TmPX2 + SizeOf + 0
        Dim ObjectH As Integer = TmPY2 + SizeOf + 0
        ' Fixings
        Select Case Strings.Left(ObjectX, 1)
            Case "-" : ObjectX = 0
        End Select
        Select Case Strings.Left(ObjectY, 1)
            Case "-" : ObjectY = 0
        End Select
        ' Set to Max if wrong
        Select Case ObjectW
            Case Is > pDRAW.Width
                ObjectW = pDRAW.Width
        End Select
        Select Case ObjectH
            Case Is > pDRAW.Height
                ObjectH = pDRAW.Height
        End Select
        ImageArrayCreate(2, "")
        Guardian.CropStartX = ObjectX
        Guardian.CropStartY = ObjectY
        Guardian.CropEndX = ObjectW
        Guardian.CropEndY = ObjectH
        Guardian.RectangleOf.X = ObjectX
        Guardian.RectangleOf.Y = ObjectY
        Guardian.RectangleOf.Width = ObjectW - ObjectX
        Guardian.RectangleOf.Height = ObjectH - ObjectY
        Guardian.SelectedOf = -1
        StateOf = Guardian.ModeOf.RulerTool
        TmRefresh.Interval = 30
        TmRefresh.Enabled = True
        ImageArrayCreate(3, "")
    End Sub
    ''' <summary>
    ''' Implements SharpObject(0146)
    ''' </summary>
    Private Sub FindShapesLinks()
        ' Implements SharpObject(0146)
        On Error Resume Next
        ' Find size options
        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, True)
        Dim GetSplit() As String
        Dim GetSplitPoint() As String
        Dim SizeOf As Integer = 0
        Dim TmPX As Integer = 99999
        Dim TmPY As Integer = 99999
        Dim TmPX2 As Integer = 0
        Dim TmPY2 As Integer = 0
        Dim CounterOf As Integer = 0
        ' Field 38 of the selected record is a list text; every object whose field 0 key occurs in
        ' it is included in the box.
        GetSplit = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|", -1, 0)
        Dim Selected As String = GetSplit(38)
        Dim CountPoint As Integer = Guardian.PointBase.Count
        If CountPoint <> 0 Then
            ImageArrayCreate(0, "")
            For Each ValuesX As String In Guardian.PointBase
                ' ObjectBase is read at the same position as the current PointBase entry, so both
                ' stores are walked in step from index 0.
                Dim ValuesY As String = Guardian.ObjectBase.Item(CounterOf)
                ' Get filter
                GetSplit = Split(ValuesY, "|", -1, 0)
                ' Contains is a substring test on the text of field 38, so any key appearing
                ' inside it counts.
                Select Case Selected.Contains(GetSplit(0))
                    Case True
                        ImageArrayCreate(1, ValuesY)
                        ' Set Array: X, Y, W, H, Brush
                        GetSplitPoint = Split(ValuesX, "|", -1, 0)
                        Dim TmX As Integer = GetSplitPoint(0)
                        Dim TmY As Integer = GetSplitPoint(1)
                        Dim TmW As Integer = GetSplitPoint(2)
                        Dim TmH As Integer = GetSplitPoint(3)
                        Dim TmS As Integer = Guardian.GetColorWidth(CounterOf)
                        ' Up (Add value for chrWidth)
                        Select Case TmX
                            Case Is < TmPX
                                Select Case TmS
                                    Case Is > SizeOf
                                        SizeOf = TmS
                                End Select
                        End Select
                        Select Case TmY
                            Case Is < TmPY
                                Select Case TmS
                                    Case Is > SizeOf
                                        SizeOf = TmS
                                End Select
                        End Select
                        ' Beetween
                        Select Case TmX
                            Case Is < TmPX
                                TmPX = TmX
                        End Select
                        Select Case TmY
                            Case Is < TmPY
                                TmPY = TmY
                        End Select
                        ' Down
                        Select Case TmX + TmW
                            Case Is > TmPX2
                                TmPX2 = TmX + TmW
                        End Select
                        Select Case TmY + TmH
                            Case Is > TmPY2
                                TmPY2 = TmY + TmH
                        End Select
                End Select
                ' Counter
                CounterOf = CounterOf + 1
            Next
        End If
        ' EndCommand
        Select Case TmPX
            Case Is <> 99999
            Case Else
                TmPX = 0 : TmPY = 0 : TmPX2 = pDRAW.Width + 1 : TmPY2 = pDRAW.Height + 1 : SizeOf = 0
        End Select
        Dim ObjectX As Integer = TmPX - SizeOf + 1
        Dim ObjectY As Integer = TmPY - SizeOf + 1
        Dim ObjectW As Integer = TmPX2 + SizeOf + 0
        Dim ObjectH As Integer = TmPY2 + SizeOf + 0
        ' Fixings
        Select Case Strings.Left(ObjectX, 1)
            Case "-" : ObjectX = 0
        End Select
        Select Case Strings.Left(ObjectY, 1)
            Case "-" : ObjectY = 0
        End Select
        ' Set to Max if wrong
        Select Case ObjectW
            Case Is > pDRAW.Width
                ObjectW = pDRAW.Width
        End Select
        Select Case ObjectH
            Case Is > pDRAW.Height
                ObjectH = pDRAW.Height
        End Select
        ImageArrayCreate(2, "")
        Guardian.CropStartX = ObjectX
        Guardian.CropStartY = ObjectY
        Guardian.CropEndX = ObjectW
        Guardian.CropEndY = ObjectH
        Guardian.RectangleOf.X = ObjectX
        Guardian.RectangleOf.Y = ObjectY
        Guardian.RectangleOf.Width = ObjectW - ObjectX
        Guardian.RectangleOf.Height = ObjectH - ObjectY
        Guardian.SelectedOf = -1
        StateOf = Guardian.ModeOf.RulerTool
        TmRefresh.Interval = 30
        TmRefresh.Enabled = True
        ImageArrayCreate(3, "")
    End Sub
#End Region

#Region "IMAGE Clearing Routine"
    ''' <summary>
    ''' Implements CodeChangeOf(0106)
    ''' </summary>
    Public Sub ClearOfImage()
        ' Implements SharpObject(0106)
        On Error Resume Next
        ' Turns the selected picture object into a non-picture one and drops its bitmap.
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        ' UndoPoint is called before the bitmap is removed from ImageBase.
        Guardian.UndoPoint()
        Dim GetSplit() As String = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|", -1, 0)
        Dim FirstString As String = GetSplit(0)
        ' ImageObject and the record's image field both become "0".
        ImageObject = "0"
        Guardian.ImageBase.Remove(FirstString)
        ' Code 1300 replaces 8000, so the align, remove and crop routines reject the object from
        ' then on.
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.CodeOf, 1300)
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.Figure, RoutineCommand(1030))
        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.ImageOf, "0")
        Guardian.ChangesOf = True
        ' Disabling before enabling restarts the timer's countdown at 50 ms.
        TmTech.Enabled = False
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub
#End Region

#Region "IMAGE Copy Routine"
    ''' <summary>
    ''' Implements CodeChangeOf(0080)
    ''' </summary>
    Public Sub CopyOfImage()
        ' Implements SharpObject(0080)
        On Error Resume Next
        ' ExternalAdress runs before either copy path.
        Guardian.ExternalAdress(1, False, True)
        Select Case Guardian.SelectedOf
            ' With no selection the whole surface from ImageSupply is copied.
            Case -1
                Select Case SaveAsTransparentToolStripMenuItem.Checked
                    Case True
                        ' When saving as transparent is checked, a PNG-named temp file is placed
                        ' on the clipboard as a file drop instead of a bitmap; Replace collapses
                        ' doubled backslashes in the combined path.
                        Dim TmpString As String = IO.Path.Combine(IO.Path.GetTempPath, "TMPL022.png")
                        TmpString = Replace(TmpString, "\\", "\")
                        ' File.Delete does not fail when the file is absent, so the first copy
                        ' needs no existence check.
                        IO.File.Delete(TmpString)
                        Dim TmpImage As New Bitmap(Me.ImageSupply(False, False))
                        TmpImage.Save(TmpString)
                        TmpImage.Dispose()
                        ' SyncWait(10) comes after the file is written and before the clipboard is
                        ' cleared.
                        Guardian.SyncWait(10)
                        My.Computer.Clipboard.Clear()
                        Dim FileList() As String = New String() {TmpString}
                        Dim ClipBoardData As New DataObject(DataFormats.FileDrop, FileList)
                        My.Computer.Clipboard.SetDataObject(ClipBoardData)
                    Case False
                        ' Without the transparent option, the clipboard gets a plain bitmap copy.
                        Dim CopyImage As New Bitmap(Me.ImageSupply(False, False))
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetImage(CopyImage)
                End Select
            Case Else
                ' With a selection, only that object's picture is copied, through its ImageBase
                ' key.
                Select Case CheckObjectSelected(True, False, False)
                    Case False : Exit Sub
                End Select
                Dim GetSplit() As String = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|", -1, 0)
                ImageGetKey(GetSplit(0), Guardian.SelectedOf)
        End Select
    End Sub
    ''' <summary>
    ''' Implements CodeChangeOf(0081)
    ''' </summary>
    Private Sub ImageGetKey(ByVal Key As String, ByVal IndexOf As Integer)
        ' Copies one stored picture, flattened onto white with a watermark, to the clipboard.
        On Error Resume Next
        ' A key missing from ImageBase ends the copy with the clipboard unchanged.
        Select Case Guardian.ImageBase.Contains(Key)
            Case True : Case False : Exit Sub
        End Select
        Dim ImageOf As Bitmap = Guardian.ImageBase(Key)
        Dim ImageCopy As New Bitmap(ImageOf)
        Dim g As Graphics = Graphics.FromImage(ImageCopy)
        ' The canvas is cleared to white and the picture is redrawn, so transparent pixels become
        ' white.
        g.Clear(Color.White)
        g.DrawImage(ImageOf, 0, 0)
        ' ImageCopyIntern takes the flattened picture before the watermark is drawn.
        ImageCopyIntern = New Bitmap(ImageCopy, ImageOf.Width, ImageOf.Height)
        Guardian.DrawWatermark(g, ImageOf.Width, ImageOf.Height, Guardian.WatermarkCode)
        ' ImageOf now refers to a new watermarked bitmap; the ImageBase entry itself is not
        ' changed.
        ImageOf = New Bitmap(ImageCopy, ImageOf.Width, ImageOf.Height)
        g.Dispose()
        ImageCopy.Dispose()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(ImageOf)
    End Sub
#End Region

End Class
