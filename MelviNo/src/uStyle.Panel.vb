' Shows the entries of VariantBase, each a "|"-delimited record, as a grid of tiles on PTEM, and
' moves PTEM up and down inside PAEN to scroll it. UpdatePanel sizes PTEM from the entry count and
' rebuilds LocationBase with each tile's bounds. PTEM_Paint walks VariantBase with the same
' wrapping rule to draw each tile, outlining the tile whose position equals BodyIndex in its own
' color. Keyboard handling and press-and-hold on PSLA and PSLC either scroll through ScrollDelta
' or move the selection through NavigateIndex. ItemClick applies the selected record to the
' objects in Guardian.ObjectBase. Every handler uses On Error Resume Next, so a failing line is
' skipped and execution continues on the next line.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Cratic.Technology
Imports System.Drawing.Text

Partial Public Class uStyle
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Up and PageUp both scroll up, and Down and PageDown both scroll down, by the same five-row
    ''' step. Left and Right move the selection with wraparound, and Enter applies the selected
    ''' record. End and Home are matched but do nothing.
    ''' </summary>
    Private Sub PTEM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        Dim DelegateKey As Integer = CInt(e.Control) And e.KeyCode
        Select Case e.KeyCode
            Case Keys.Up : ScrollDelta(1)
            Case Keys.Down : ScrollDelta(2)
            Case Keys.Right : NavigateIndex(True)
            Case Keys.Left : NavigateIndex(False)
            Case Keys.Enter : ItemClick()
            Case Keys.PageDown : ScrollDelta(2)
            Case Keys.PageUp : ScrollDelta(1)
            Case Keys.End
            Case Keys.Home
        End Select
        With e
            Dim modifier = e.Alt
            modifier = e.Shift
            modifier = e.Control
        End With
        ' Focus is given back to the sender so that later key presses keep reaching this handler.
        sender.Focus()
    End Sub
    ''' <summary>
    ''' Tiles are laid out left to right and wrap to a new row when the next tile would pass the
    ''' control's width. This is the same rule UpdatePanel uses, so the drawn tiles line up with
    ''' LocationBase. For example, with a width of 203 and BodyWidth 28, the tiles sit at lefts 0
    ''' through 168. The eighth tile would end at 224, so it wraps to left 0 and top BodyHeight.
    ''' </summary>
    Private Sub PTEM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim MyControlColor As New Pen(Color.FromArgb(40, 40, 40))
        Dim MyTextureFormat As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.WordBreak
        Dim MyTextureFont As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        Dim MyTextureItemStroke As New Pen(Color.FromArgb(205, 126, 131, 182))
        Dim PIECE() As String
        Dim MyPadding As Integer = 0
        Dim MyColumnLeft As Integer = MyPadding
        Dim MyTextureTop As Integer = MyPadding
        Dim MaxTextures As Integer = 0
        Dim Reposition As Integer = Math.Round(sender.Width / BodyWidth)
        Dim VariantIndex As Integer = 0
        Dim NewPreview As Bitmap = Nothing

        ' Chr(124) is the same "|" delimiter that the other methods split records on.
        For Each ObjectOf As String In VariantBase
            PIECE = Split(ObjectOf, Chr(124))
            If (MyColumnLeft + BodyWidth) > sender.Width Then
                MyColumnLeft = MyPadding
                MyTextureTop += BodyHeight + MyPadding
            End If
            ' Each outline starts as frmMain.LineColor at alpha 100. The tile whose position
            ' equals BodyIndex gets a fixed opaque pen instead.
            Dim LineStroke As New Pen(Color.FromArgb(100, frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B))
            ' The white background is inset one pixel on each side of the tile.
            DrawRoundEdged(e.Graphics, True, False, Pens.White, MyColumnLeft + 1, MyTextureTop + 1, BodyWidth - 2, BodyHeight - 2, 6)
            Select Case VariantIndex
                Case BodyIndex
                    LineStroke.Dispose() : LineStroke = New Pen(Color.FromArgb(254, 184, 10))
            End Select
            ' The tile's content depends on BodyWidth. A width of 28 draws a color layout from the
            ' record's fields, and a width of 40 draws a preview image. Any other width draws only
            ' the background, outline and label.
            Select Case BodyWidth
                Case 28
                    ' The fill color is taken from field 45 and forced to full alpha. If it is
                    ' pure white, the code tries field 47, then field 46, then field 51, stopping
                    ' at the first one that is not white. For example, if field 45 is white and
                    ' field 47 is red, the tile is drawn red.
                    Dim FillColorOf As Pen = New Pen(Guardian.ToColor(PIECE(45)).Color, Guardian.ToColor(PIECE(45)).Width)
                    FillColorOf = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                    Select Case FillColorOf.Color.R : Case 255
                            Select Case FillColorOf.Color.G : Case 255
                                    Select Case FillColorOf.Color.B : Case 255
                                            FillColorOf = New Pen(Guardian.ToColor(PIECE(47)).Color, Guardian.ToColor(PIECE(47)).Width)
                                            FillColorOf = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                                            Dim LineColor As New Pen(Guardian.ToColor(PIECE(46)).Color, Guardian.ToColor(PIECE(46)).Width)
                                            LineColor = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                                            Select Case FillColorOf.Color.R : Case 255
                                                    Select Case FillColorOf.Color.G : Case 255
                                                            Select Case FillColorOf.Color.B : Case 255
                                                                    FillColorOf = New Pen(Guardian.ToColor(PIECE(46)).Color, Guardian.ToColor(PIECE(46)).Width)
                                                                    FillColorOf = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                                                                    Dim AlphaColor As New Pen(Guardian.ToColor(PIECE(47)).Color, Guardian.ToColor(PIECE(51)).Width)
                                                                    AlphaColor = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                                                                    Select Case FillColorOf.Color.R : Case 255
                                                                            Select Case FillColorOf.Color.G : Case 255
                                                                                    Select Case FillColorOf.Color.B : Case 255
                                                                                            FillColorOf = New Pen(Guardian.ToColor(PIECE(51)).Color, Guardian.ToColor(PIECE(51)).Width)
                                                                                            FillColorOf = New Pen(Color.FromArgb(255, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B))
                                                                                    End Select
                                                                            End Select
                                                                    End Select
                                                            End Select
                                                    End Select
                                            End Select
                                    End Select
                            End Select
                    End Select
                    ' The first pen is always opaque because of the forcing above. The second pen
                    ' is the same color at alpha 100. The layout is inset three pixels inside the
                    ' tile.
                    Guardian.DrawColorLayout(sender, e.Graphics, New Pen(Color.FromArgb(FillColorOf.Color.A, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B)), New Pen(Color.FromArgb(100, FillColorOf.Color.R, FillColorOf.Color.G, FillColorOf.Color.B)), MyColumnLeft + 3, MyTextureTop + 3, BodyWidth - 6, BodyHeight - 6, True)
                    FillColorOf.Dispose()
                Case 40
                    ' The image for tile position VariantIndex is read at VariantIndex + 1, the
                    ' same offset used when reading records from VariantBase. It is drawn at a
                    ' fixed 50 by 50 size, starting one pixel in.
                    NewPreview = VariantImages(VariantIndex + 1)
                    e.Graphics.DrawImage(NewPreview, MyColumnLeft + 1, MyTextureTop + 1, 50, 50)
            End Select
            ' The outline is drawn after the content so that the border sits on top of it. The pen
            ' is disposed on every pass because a new one is created for each tile.
            DrawRoundEdged(e.Graphics, False, False, LineStroke, MyColumnLeft + 1, MyTextureTop + 1, BodyWidth - 2, BodyHeight - 2, 6)
            LineStroke.Dispose()
            ' The one-based tile number is drawn only when BodyHeight is 56, in a 20-pixel-high
            ' band that starts 18 pixels above the tile's bottom.
            Select Case BodyHeight
                Case 56
                    TextRenderer.DrawText(e.Graphics, VariantIndex + 1, MyTextureFont, New Rectangle(MyColumnLeft + MyPadding, MyTextureTop + BodyHeight - 18, BodyWidth - (MyPadding * 2), 20), MyControlColor.Color, MyTextureFormat)
            End Select
            MyColumnLeft += (BodyWidth + MyPadding)
            VariantIndex += 1
        Next
        MyControlColor.Dispose() : MyTextureItemStroke.Dispose() : MyTextureFont.Dispose()
    End Sub
    ''' <summary>
    ''' Clears both labels when VariantIndex is -1. Otherwise it shows field 28 and the one-based
    ''' number of the record at BodyIndex, then repaints the three panels. The guard tests
    ''' VariantIndex but the read uses BodyIndex, so callers need to make the two equal first, as
    ''' NavigateIndex does.
    ''' </summary>
    Private Sub ItemName()
        On Error Resume Next
        Dim PIECE() As String
        Select Case VariantIndex
            Case Is = -1 : Label14.Text = "" : Label1.Text = "" : Exit Sub
        End Select
        PIECE = Split(VariantBase(BodyIndex + 1), "|")
        Label14.Text = PIECE(28)
        Label1.Text = BodyIndex + 1
        frmMain.PPSS.Invalidate()
        frmMain.PPSN.Invalidate()
        pVariant.Invalidate()
    End Sub
    ''' <summary>
    ''' Positions start at 1 here, so 0 and -1 are rejected. Field 44 is split on "#", and its third
    ''' part is copied to frmMain.CloneSettings unless it is empty or "0". For example, "a#3#5" sets
    ''' CloneSettings to "5".
    ''' </summary>
    Private Sub OpenCloneData(ByVal IndexOf As Integer)
        On Error Resume Next
        If VariantBase.Count = 0 Then Exit Sub
        Select Case IndexOf
            Case Is = -1, 0 : Exit Sub
        End Select
        Dim PIECE() As String = Split(VariantBase(IndexOf), "|")
        Dim PieceOf As String = PIECE(44)
        Dim PieceBox() As String = Split(PieceOf, "#")
        Dim PieceBoxSetting As String = PieceBox(2)
        Select Case PieceBoxSetting
            Case "", "0" : Exit Sub
        End Select
        Dim PieceBoxOriginal As String = PieceBox(0)
        Dim PieceBoxIndex As String = PieceBox(1)
        frmMain.CloneSettings = PieceBoxSetting
    End Sub
    ''' <summary>
    ''' Exits when BodyIndex is past the last tile in LocationBase, when there are no records or
    ''' objects, or when nothing is selected. frmMain.GraphicsUpdate runs before ObjectBase is read.
    ''' </summary>
    Private Sub ItemClick()
        On Error Resume Next
        Dim PIECE() As String
        Dim ObjectOf As String
        Select Case BodyIndex
            Case Is > LocationBase.Count - 1 : Exit Sub
        End Select
        If VariantBase.Count = 0 Then Exit Sub
        Dim VariantKey As String = VariantBase(BodyIndex + 1)
        frmMain.GraphicsUpdate()
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        Dim IndexOf As Integer = Guardian.SelectedOf
        If IndexOf = -1 Then Exit Sub
        ' Setting VariantIndex to BodyIndex makes the later VariantBase(VariantIndex + 1) reads
        ' return the same record as VariantKey.
        VariantIndex = BodyIndex
        ' When CheckString holds no comma, it is set to the selected object's Key field, so that
        ' the duplicate test below still finds that single object.
        If Guardian.CheckString.Contains(",") = False Then PIECE = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|") : Guardian.CheckString = PIECE(Guardian.ObjectProperty.Key)
        PIECE = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' When ColorAllLinks is checked, each object whose Key occurs as a substring of this Stack
        ' field is also given the variant.
        Dim ItemClicked As String = PIECE(Guardian.ObjectProperty.Stack)
        For i As Integer = 0 To Guardian.ObjectBase.Count - 1
            PIECE = Split(Guardian.ObjectBase(i), "|")
            Dim CoordOf As String = PIECE(6)
            Dim FillOf As String = PIECE(7)
            Dim [NameOf] As String = PIECE(Guardian.ObjectProperty.Key)
            ' Each object can pass both this linked test and the CheckString test below, and
            ' VariantObject then runs on it once for each test that matches.
            Select Case ColorAllLinksToolStripMenuItem.Checked : Case True
                    Dim Clicked As Boolean = ItemClicked.Contains([NameOf])
                    Select Case Clicked : Case True
                            VariantObject(i, VariantKey, UseSheetsForTextToolStripMenuItem.Checked, KeepShapeStyleToolStripMenuItem.Checked, KeepPenSizeToolStripMenuItem.Checked)
                            Dim IsChatter As String = PIECE(68)
                            Select Case IsChatter : Case "0"
                            End Select
                            Dim CombineOf As String = PIECE(Guardian.IndexOf.CodeOf)
                            Select Case CombineOf
                                ' Objects with these codes only receive VariantObject. Code 8000
                                ' also has its image recolored with field 45 of the selected
                                ' record.
                                Case "1100", "1110", "1120", "1130", "1140", "1150", "1700", "9000"
                                Case "8000"
                                    Dim PresetPiece() As String = Split(VariantBase(VariantIndex + 1), "|")
                                    Dim ColorOf As New Pen(Guardian.ToColor(PresetPiece(45)).Color, 1)
                                    ' The pen's alpha is passed as TransparentOf, and AlterSize is
                                    ' False, so the image is recolored at its stored size.
                                    ImageToColor(ColorOf, i, ColorOf.Color.A, False)
                                Case Else
                                    Select Case CheckTextureTool()
                                        Case True
                                    End Select
                            End Select
                    End Select
            End Select
            ' Objects that IdInList finds in CheckString receive the variant even when they are
            ' not linked.
            Dim AlreadyDuplicated As Boolean = Guardian.IdInList(Guardian.CheckString, [NameOf])
            Select Case AlreadyDuplicated : Case True
                    VariantObject(i, VariantKey, UseSheetsForTextToolStripMenuItem.Checked, KeepShapeStyleToolStripMenuItem.Checked, KeepPenSizeToolStripMenuItem.Checked)
                    Dim IsChatter As String = PIECE(68)
                    Select Case IsChatter : Case "0"
                    End Select
                    Dim CombineOf As String = PIECE(Guardian.IndexOf.CodeOf)
                    Select Case CombineOf
                        Case "1100", "1110", "1120", "1130", "1140", "1150", "1700", "9000"
                        Case "8000"
                            PIECE = Split(VariantBase(VariantIndex + 1), "|")
                            Dim ColorOf As New Pen(Guardian.ToColor(PIECE(45)).Color, 1)
                            ImageToColor(ColorOf, i, ColorOf.Color.A, False)
                        ' For other codes, a texture is generated only when CheckTextureTool
                        ' returns True. It uses the record's field 45 color, the object's fields 6
                        ' and 7, and Guardian.TextureCodeIndex.
                        Case Else
                            Select Case CheckTextureTool()
                                Case True
                                    PIECE = Split(VariantBase(VariantIndex + 1), "|")
                                    Dim DrawPen As New Pen(Guardian.ToColor(PIECE(45)).Color, 1)
                                    frmTexture.GenerateTextureToObject(i, DrawPen, CoordOf, FillOf, Guardian.TextureCodeIndex)
                            End Select
                    End Select
            End Select
        Next
        ' Duplicate entries in ObjectBase are removed once, after every object has been processed.
        Guardian.RemoveDuplicates(Guardian.ObjectBase)

    End Sub
    ''' <summary>
    ''' Moves the selection with wraparound. With five records, Right from 4 goes to 0 because 4
    ''' &gt; 3, and Left from 0 goes to 4. With one record, or from -1 in either direction, the
    ''' result is 0. BodyIndex is synced before ItemName runs because ItemName reads BodyIndex.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next
        If VariantBase.Count = 0 Then Exit Sub
        Select Case VariantIndex
            Case Is = -1 : VariantIndex = 0
            Case Else
                Select Case VariantBase.Count
                    Case 1 : VariantIndex = 0
                    Case Else
                        Select Case NextOf
                            Case True
                                Select Case VariantIndex
                                    Case Is > VariantBase.Count - 2 : VariantIndex = 0
                                    Case Else : VariantIndex += 1
                                End Select
                            Case False
                                Select Case VariantIndex
                                    Case Is = 0 : VariantIndex = VariantBase.Count - 1
                                    Case Else : VariantIndex -= 1
                                End Select
                        End Select
                End Select
        End Select
        BodyIndex = VariantIndex
        ItemName()
        VariantColor(BodyIndex)
        PTEM.Invalidate()
    End Sub
    ''' <summary>
    ''' Acts only on objects with code 8000 whose image field is at least two characters long. The
    ''' image is decoded, resized to the object's WidthX and WidthY when AlterSize is set, and
    ''' darkened by -1. Each channel is then scaled by the pen's value divided by 255. For example,
    ''' R 255, G 128, B 0 gives factors 1, about 0.502 and 0.
    ''' </summary>
    Public Sub ImageToColor(ByVal ColorOf As Pen, ByVal IndexOf As Integer, ByVal TransparentOf As String, AlterSize As Boolean)
        On Error Resume Next
        Dim PIECE() As String
        Dim [NameOf] As String
        Dim ImageOf As Bitmap
        Dim Bitmap32 As Cratic.Technology.Bitmap32
        Dim ImageBelow As String
        Select Case IndexOf : Case Is <> -1
                PIECE = Split(Guardian.ObjectBase(IndexOf), "|")
                Select Case PIECE(Guardian.IndexOf.CodeOf)
                    Case "8000"
                        Select Case Len(PIECE(Guardian.Anchor.Image))
                            Case Is < 2 : Exit Sub
                        End Select
                        [NameOf] = PIECE(Guardian.ObjectProperty.Key)
                        ' ImageSetStream returns a new Bitmap, so it is used directly and disposed below.
                        ImageOf = Guardian.ImageSetStream(PIECE(Guardian.Anchor.Image), 0, 0, False)
                        Select Case AlterSize : Case Is = True : ImageOf.Dispose() : ImageOf = Guardian.ImageSetStream(PIECE(Guardian.Anchor.Image), PIECE(Guardian.IndexOf.WidthX), PIECE(Guardian.IndexOf.WidthY), False)
                        End Select
                        Bitmap32 = New Cratic.Technology.Bitmap32(ImageOf)
                        Bitmap32.AdjustBrightness(-1)
                        Bitmap32.AdjustColors(ColorOf.Color.R / 255, ColorOf.Color.G / 255, ColorOf.Color.B / 255)
                        ' The adjusted bitmap is encoded back to a string in
                        ' Guardian.ImageFormatOf before it is disposed.
                        ImageBelow = Guardian.ImageGetString(ImageOf, Guardian.ImageFormatOf)
                        ImageOf.Dispose()
                        ' Any existing entry under the object's Key is removed before ImageAdd, so
                        ' the name points to the new image. The object's image field is then set
                        ' to the same string.
                        Select Case Guardian.ImageBase.Contains([NameOf]) : Case Is = True : Guardian.ImageBase.Remove([NameOf])
                        End Select
                        Guardian.ImageAdd([NameOf], ImageBelow)
                        Guardian.ObjectChange(IndexOf, Guardian.Anchor.Image, ImageBelow, False)

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' PTEM is made three pixels wider than PAEN. Its height grows by one row each time i Mod
    ''' Reposition equals 1, plus two extra rows. For example, with seven tiles per row and TotalOf
    ''' 20, the matches are at 1, 8 and 15, so the height is five times BodyHeight. With TotalOf 0
    ''' there is no match and the height is left unchanged.
    ''' </summary>
    Public Sub UpdatePanel(ByVal TotalOf As Integer)
        On Error Resume Next
        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width + 3
        ' This is the tiles per row used to size the height. For example, 203 / 28 rounds down to 7.
        Dim Reposition As Integer = Math.Floor(PTEM.Width / BodyWidth)
        Dim Reindex As Integer = 0
        For i As Integer = 0 To TotalOf
            Dim Reindexing As Integer = i Mod Reposition
            Select Case Reindexing : Case 1
                    Reindex += 1
                    PTEM.Height = (BodyHeight * Reindex) + (BodyHeight * 2)
            End Select
        Next
        Dim MyPadding As Integer = 0
        Dim MyColumnLeft As Integer = MyPadding
        Dim MyTextureTop As Integer = MyPadding
        Reindex = 0
        ' LocationBase is rebuilt with one "left|top|width|height" entry per record, using the
        ' same wrap rule as PTEM_Paint. ItemClick uses its count as the upper bound for BodyIndex.
        ' For example, at a width of 203 the eighth entry is 0, BodyHeight, 28, BodyHeight.
        LocationBase.Clear()
        For Each ObjectOf As String In VariantBase
            Select Case MyColumnLeft + BodyWidth
                Case Is > PTEM.Width
                    MyColumnLeft = MyPadding
                    MyTextureTop += BodyHeight + MyPadding
            End Select
            LocationBase.Add(MyColumnLeft & "|" & MyTextureTop & "|" & BodyWidth & "|" & BodyHeight)
            MyColumnLeft += (BodyWidth + MyPadding)
            Reindex += 1
        Next
        PTEM.Invalidate()
        UpdateOf()
    End Sub
    ''' <summary>
    ''' Starts a 30 ms one-shot focus timer unless it is already running, so several calls in a row
    ''' lead to only one focus change.
    ''' </summary>
    Private Sub UpdateOf()
        On Error Resume Next
        If TmFocus.Enabled = True Then Exit Sub
        TmFocus.Interval = 30
        TmFocus.Enabled = True
    End Sub
    ''' <summary>
    ''' The timer disables itself before focusing PTEM, which makes it fire only once.
    ''' </summary>
    Private Sub TmFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        TmFocus.Enabled = False
        PTEM.Focus()
    End Sub
    ''' <summary>
    ''' While a scroll button is held, ScrollDelta repeats every 100 ms in the direction stored by
    ''' ScrollPoint.
    ''' </summary>
    Private Sub TmScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmScroll.Tick
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub
    ''' <summary>
    ''' Only the timer is started here, so the first scroll step comes 100 ms after the press.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next
        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True
    End Sub
    ''' <summary>
    ''' Direction 1 snaps Top to 0 when it is 0 or above 1. Otherwise it adds five rows, so a Top of
    ''' -560 with BodyHeight 56 becomes -280. Direction 2 moves up five rows unless PTEM's bottom
    ''' edge is already above PAEN's height. For example, with a height of 1000, PAEN at 300 and Top
    ''' -560, the bottom is at 440, so Top becomes -840. The bottom is then at 160, and further
    ''' steps stop.
    ''' </summary>
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next
        Select Case DeltaOf
            Case 1
                Select Case PTEM.Top
                    Case 0, Is > 1 : PTEM.Top = 0
                    Case Else : PTEM.Top += BodyHeight * 5
                End Select
            Case 2 : Select Case PTEM.Height + PTEM.Top
                    Case Is < PAEN.Height
                    Case Else : PTEM.Top -= BodyHeight * 5
                End Select
        End Select
        UpdateOf()
    End Sub

    ''' <summary>
    ''' Releasing the button or leaving either scroll button stops the repeat timer, so scrolling
    ''' lasts only while the button is held over it.
    ''' </summary>
    Private Sub PSLA_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLA.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled = True
            Case True : TmScroll.Enabled = False
        End Select
    End Sub
    Private Sub PSLA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled = True
            Case True : TmScroll.Enabled = False
        End Select
    End Sub
    Private Sub PSLC_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLC.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled = True
            Case True : TmScroll.Enabled = False
        End Select
    End Sub
    Private Sub PSLC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled = True
            Case True : TmScroll.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Only the left button starts scrolling. PSLA scrolls up with direction 1, and PSLC scrolls
    ''' down with direction 2.
    ''' </summary>
    Private Sub PSLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left : ScrollPoint(1)
        End Select
    End Sub
    Private Sub PSLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left : ScrollPoint(2)
        End Select
    End Sub

End Class
