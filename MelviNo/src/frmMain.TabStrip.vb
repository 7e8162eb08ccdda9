' Keeps the form's menus and tab strip in line with the current state. A timer reads the selected
' object's pipe-delimited record from Guardian.ObjectBase and enables the matching menu items,
' caching the handled selection in EnabledModeIndex so the long refresh runs only when the
' selection changes. A custom tab strip is drawn on OU10: TabPlugin builds the tab list through
' TabAdd on first use, records TabSelected, shows the matching PM*A panel and repaints. TabAdd
' stores each tab as a tab-separated string in TabColl, the Paint handler walks TabColl through
' TabGround, TabGlow and TabDraw, and MouseDown maps a click position back to a tab number. Every
' method runs under On Error Resume Next, so a failing statement is skipped and execution
' continues with the next one.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm
#Region "General"
#Region "Language and Mouse Tip"

    Private Sub TmEnabled_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmEnabled.Tick
        On Error Resume Next
        ' PALC3 is switched off first, so it stays off when nothing is selected or StateOf is
        ' anything other than 0 or 1; this part runs on every tick, ahead of the early exit below.
        PALC3.Enabled = False

        ' A SelectedOf of -1 means no selection, and it must not be used to index ObjectBase.
        If Guardian.SelectedOf = -1 Then
        Else
            Select Case StateOf
                Case 0, 1
                    ' The selected record is handed to UShape1.ComposingCheck, and its Boolean
                    ' result alone decides whether PALC3 is usable.
                    Select Case UShape1.ComposingCheck(Guardian.ObjectBase(Guardian.SelectedOf))
                        Case True
                            PALC3.Enabled = True
                        Case False
                            PALC3.Enabled = False
                    End Select
            End Select
        End If

        ' The menu refresh below is skipped while the selection equals the cached
        ' EnabledModeIndex. The cache is updated even when StateOf is not 0 or 1, so a change made
        ' in another state is not refreshed later until the selection changes again.
        Select Case Guardian.SelectedOf
            Case EnabledModeIndex : Exit Sub
            Case Else
                EnabledModeIndex = Guardian.SelectedOf
        End Select

        ' The menus are touched only in states 0 and 1; in any other state they keep whatever they
        ' last had.
        Select Case StateOf
            Case 0, 1
                ' Everything is disabled first and then only the subset fitting the selected
                ' record is re-enabled, so items left on by a previously selected object of
                ' another kind are switched off.
                UShape1.FreehandLockToolStripMenuItem.Enabled = False
                UShape1.FreehandUnlockToolStripMenuItem.Enabled = False
                UShape1.CopyPointToolStripMenuItem.Enabled = False
                UShape1.PastePointToolStripMenuItem.Enabled = False
                UShape1.FreehandAddPointToolStripMenuItem.Enabled = False
                UShape1.FreehandResumeToolStripMenuItem.Enabled = False
                UShape1.FreehandEditingToolStripMenuItem.Enabled = False
                UShape1.FreehandRemovePointToolStripMenuItem.Enabled = False
                UShape1.FreehandConnectToolStripMenuItem.Enabled = False
                UShape1.FreehandSaveAsToolStripMenuItem.Enabled = False
                ResetShapeToolStripMenuItem.Enabled = False
                ExportSelectedToolStripMenuItem.Enabled = False
                CopyObjectToolStripMenuItem.Enabled = False


                CutShapesToolStripMenuItem.Enabled = False
                DeleteObjectToolStripMenuItem.Enabled = False
                SquareShapeToolStripMenuItem.Enabled = False
                ColorLevelsPlusToolStripMenuItem.Enabled = False
                ColorLevelsMinusToolStripMenuItem.Enabled = False
                CloneColorsToolStripMenuItem.Enabled = False
                SaveCloneDataToToolStripMenuItem.Enabled = False
                OpenCloneDataFromToolStripMenuItem.Enabled = False
                RenameShapeToolStripMenuItem.Enabled = False
                ' F2 is restored on every refresh and is cleared only further down, for records
                ' whose type field is "700".
                RenameShapeToolStripMenuItem.ShortcutKeys = Keys.F2
                CopyOnlyColorsToolStripMenuItem.Enabled = False
                CopyOnlyStyleToolStripMenuItem.Enabled = False
                CopyStyleColorToolStripMenuItem.Enabled = False
                SetToSolidShapeToolStripMenuItem.Enabled = False
                SetToRubberbandToolStripMenuItem.Enabled = False
                LockShapeToolStripMenuItem.Enabled = False
                AddSurroundEffectToolStripMenuItem.Enabled = False
                SaveImageToolStripMenuItem.Enabled = False
                CopyImageToolStripMenuItem.Enabled = False
                PlaceImageToTheMiddleToolStripMenuItem.Enabled = False
                PlaceImageToMiddleTopToolStripMenuItem.Enabled = False
                PlaceImageToMiddleBottomToolStripMenuItem.Enabled = False
                EditImageToolStripMenuItem.Enabled = False
                ClearImageToolStripMenuItem.Enabled = False
                RemoveSelectedArea.Enabled = False
                CropSelectedArea.Enabled = False
                MakeImageTransparentToolStripMenuItem.Enabled = False
                SaveImageAsToolStripMenuItem.Enabled = False
                CopyTextureToolStripMenuItem.Enabled = False
                EditImageToolStripMenuItem1.Enabled = False
                ClearTextureToolStripMenuItem.Enabled = False
                FullStretchToolStripMenuItem.Enabled = False
                LeftMarginToolStripMenuItem.Enabled = False
                RightMarginToolStripMenuItem.Enabled = False
                MidMarginToolStripMenuItem.Enabled = False
                AlignToTopToolStripMenuItem.Enabled = False
                AlignToRightToolStripMenuItem.Enabled = False
                AlignToBottomToolStripMenuItem.Enabled = False
                AlignToLeftToolStripMenuItem.Enabled = False
                AlignToFillToolStripMenuItem.Enabled = False
                SendToBackToolStripMenuItem.Enabled = False
                SendBackwardToolStripMenuItem.Enabled = False
                BringToFrontToolStripMenuItem.Enabled = False
                SendForwardToolStripMenuItem.Enabled = False
                LinkShapesToolStripMenuItem.Enabled = False
                CopyLinksToolStripMenuItem.Enabled = False
                SendLinksToBackToolStripMenuItem.Enabled = False
                BringLinksToFrontToolStripMenuItem.Enabled = False
                UnlinkShapesToolStripMenuItem.Enabled = False
                MarkLinksToolStripMenuItem.Enabled = False
                DeleteAllLinksToolStripMenuItem.Enabled = False
                SelectLinksAreaToolStripMenuItem1.Enabled = False
                SelectSingleAreaToolStripMenuItem.Enabled = False
                SelectLinksAreaToolStripMenuItem.Enabled = False
                EditShapeTextToolStripMenuItem.Enabled = False
                CenterLabelTextToolStripMenuItem.Enabled = False
                ChangeFontAndSizeToolStripMenuItem1.Enabled = False
                DynamicTextResizeToolStripMenuItem.Enabled = False
                ClearFormTextToolStripMenuItem.Enabled = False
                TextFormStyleToolStripMenuItem.Enabled = False
                CalculateAndInsertToolStripMenuItem.Enabled = False
                RemoveCalculationToolStripMenuItem.Enabled = False
                CodeToolStripMenuItem.Enabled = False
                CodeToolStripMenuItem1.Enabled = False
                CodeToolStripMenuItem2.Enabled = False
                CodeToolStripMenuItem3.Enabled = False
                CodeToolStripMenuItem4.Enabled = False
                CodeToolStripMenuItem5.Enabled = False

                ' With no selection every item stays disabled. EnabledModeIndex now holds -1, so
                ' the next real selection differs from it and triggers a full refresh.
                Select Case Guardian.SelectedOf
                    Case -1
                        Exit Sub
                    Case Else
                        ' These general items apply to any selected object, whatever its type.
                        ResetShapeToolStripMenuItem.Enabled = True
                        ExportSelectedToolStripMenuItem.Enabled = True
                        CopyObjectToolStripMenuItem.Enabled = True

                        CutShapesToolStripMenuItem.Enabled = True
                        DeleteObjectToolStripMenuItem.Enabled = True
                        SquareShapeToolStripMenuItem.Enabled = True
                        ColorLevelsPlusToolStripMenuItem.Enabled = True
                        ColorLevelsMinusToolStripMenuItem.Enabled = True
                        CloneColorsToolStripMenuItem.Enabled = True
                        SaveCloneDataToToolStripMenuItem.Enabled = True
                        OpenCloneDataFromToolStripMenuItem.Enabled = True
                        RenameShapeToolStripMenuItem.Enabled = True
                        CopyOnlyColorsToolStripMenuItem.Enabled = True
                        CopyOnlyStyleToolStripMenuItem.Enabled = True
                        CopyStyleColorToolStripMenuItem.Enabled = True
                        SetToSolidShapeToolStripMenuItem.Enabled = True
                        SetToRubberbandToolStripMenuItem.Enabled = True
                        LockShapeToolStripMenuItem.Enabled = True
                        AddSurroundEffectToolStripMenuItem.Enabled = True

                        FullStretchToolStripMenuItem.Enabled = True
                        LeftMarginToolStripMenuItem.Enabled = True
                        RightMarginToolStripMenuItem.Enabled = True
                        MidMarginToolStripMenuItem.Enabled = True
                        AlignToTopToolStripMenuItem.Enabled = True
                        AlignToRightToolStripMenuItem.Enabled = True
                        AlignToBottomToolStripMenuItem.Enabled = True
                        AlignToLeftToolStripMenuItem.Enabled = True
                        AlignToFillToolStripMenuItem.Enabled = True

                        SendToBackToolStripMenuItem.Enabled = True
                        SendBackwardToolStripMenuItem.Enabled = True
                        BringToFrontToolStripMenuItem.Enabled = True
                        SendForwardToolStripMenuItem.Enabled = True
                        LinkShapesToolStripMenuItem.Enabled = True
                        SelectSingleAreaToolStripMenuItem.Enabled = True
                        EditShapeTextToolStripMenuItem.Enabled = True
                        CenterLabelTextToolStripMenuItem.Enabled = True
                        ChangeFontAndSizeToolStripMenuItem1.Enabled = True
                        DynamicTextResizeToolStripMenuItem.Enabled = True
                        ClearFormTextToolStripMenuItem.Enabled = True
                        TextFormStyleToolStripMenuItem.Enabled = True

                        ' Field indexes are zero-based. Field 2 acts as a type code, field 38
                        ' gates the link items and field 65 gates the texture items, so the record
                        ' needs at least 66 fields.
                        Dim ObjStru As String() = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                        ' "700" enables UShape1's freehand point items, "8000" the image items,
                        ' and "1700" or "9000" the calculation and code items; any other code
                        ' leaves only the general items on.
                        Select Case ObjStru(2)
                            Case "700"
                                RenameShapeToolStripMenuItem.ShortcutKeys = Keys.None
                                UShape1.FreehandLockToolStripMenuItem.Enabled = True
                                UShape1.FreehandUnlockToolStripMenuItem.Enabled = True
                                UShape1.CopyPointToolStripMenuItem.Enabled = True
                                UShape1.PastePointToolStripMenuItem.Enabled = True
                                UShape1.FreehandAddPointToolStripMenuItem.Enabled = True
                                UShape1.FreehandResumeToolStripMenuItem.Enabled = True
                                UShape1.FreehandEditingToolStripMenuItem.Enabled = True
                                UShape1.FreehandRemovePointToolStripMenuItem.Enabled = True
                                UShape1.FreehandConnectToolStripMenuItem.Enabled = True
                                UShape1.FreehandSaveAsToolStripMenuItem.Enabled = True
                            Case "8000"
                                SaveImageToolStripMenuItem.Enabled = True
                                CopyImageToolStripMenuItem.Enabled = True
                                PlaceImageToTheMiddleToolStripMenuItem.Enabled = True
                                PlaceImageToMiddleTopToolStripMenuItem.Enabled = True
                                PlaceImageToMiddleBottomToolStripMenuItem.Enabled = True
                                EditImageToolStripMenuItem.Enabled = True
                                ClearImageToolStripMenuItem.Enabled = True
                                CropSelectedArea.Enabled = True
                                RemoveSelectedArea.Enabled = True
                                MakeImageTransparentToolStripMenuItem.Enabled = True
                            Case "1700", "9000"
                                CalculateAndInsertToolStripMenuItem.Enabled = True
                                RemoveCalculationToolStripMenuItem.Enabled = True
                                CodeToolStripMenuItem.Enabled = True
                                CodeToolStripMenuItem1.Enabled = True
                                CodeToolStripMenuItem2.Enabled = True
                                CodeToolStripMenuItem3.Enabled = True
                                CodeToolStripMenuItem4.Enabled = True
                                CodeToolStripMenuItem5.Enabled = True
                        End Select
                        ' Any value other than "0" in field 38 enables the link commands; "0"
                        ' leaves them disabled.
                        Select Case ObjStru(38)
                            Case "0"
                            Case Else
                                CopyLinksToolStripMenuItem.Enabled = True
                                SendLinksToBackToolStripMenuItem.Enabled = True
                                BringLinksToFrontToolStripMenuItem.Enabled = True
                                UnlinkShapesToolStripMenuItem.Enabled = True
                                MarkLinksToolStripMenuItem.Enabled = True
                                DeleteAllLinksToolStripMenuItem.Enabled = True
                                SelectLinksAreaToolStripMenuItem1.Enabled = True
                                SelectLinksAreaToolStripMenuItem.Enabled = True
                        End Select
                        ' Any value other than "0" in field 65 enables the texture image commands.
                        Select Case ObjStru(65)
                            Case "0"
                            Case Else
                                SaveImageAsToolStripMenuItem.Enabled = True
                                CopyTextureToolStripMenuItem.Enabled = True
                                EditImageToolStripMenuItem1.Enabled = True
                                ClearTextureToolStripMenuItem.Enabled = True
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Clicking the balloon tip opens a web page through Guardian.WebVisitSite, but only when
    ''' My.Computer.Network reports a network as available.
    ''' </summary>
    Private Sub TrayIcon_BalloonTipClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayIcon.BalloonTipClicked
        Const CheckEnabled As Boolean = True
        On Error Resume Next
        Dim x As Boolean = My.Computer.Network.IsAvailable
        If x <> CheckEnabled Then Exit Sub
        Guardian.WebVisitSite("http://www.vendor.example/download/")
    End Sub
    ''' <summary>
    ''' Only the right button is acted on; it gives the form the focus.
    ''' </summary>
    Private Sub TrayIcon_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right : Me.Focus()
        End Select
    End Sub
#End Region
#Region "Open menu"
#Region "Open Functions"
    ''' <summary>
    ''' Starts TmFocus with a 1000 ms interval, so its Tick handler first runs one second after the
    ''' click.
    ''' </summary>
    Private Sub OU10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OU10.Click
        On Error Resume Next
        TmFocus.Interval = 1000
        TmFocus.Enabled = True
    End Sub
    Private Sub OU10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OU10.MouseDown
        On Error Resume Next
        Select Case e.Y
            ' Clicks count only inside the bottom strip of TabHeight pixels, the same band that
            ' TabAdd uses as each tab's top.
            Case Is > (sender.Height - TabHeight)
4:
                ' Tab k (zero-based) starts at TabWidth*k + TabCalibra, so removing that offset
                ' and half a tab width and then rounding gives the nearest k. Example: TabWidth
                ' 100, TabCalibra 10, e.X 260 gives xOf 200 and Index 2, the third tab. The
                ' division yields a Double, and storing it in an Integer rounds half to even.
                Dim xOf As Integer = e.X - (TabWidth / 2) - TabCalibra
                Dim Index As Integer = (xOf / TabWidth)
                Select Case Index
                    ' Clicks left of the first tab or right of the last one are ignored.
                    Case Is < 0 : Exit Sub
                    Case Is > (TabCount - 1) : Exit Sub
                    Case Else
                        ' Tab numbers in TabSelected and TabColl start at 1, hence Index + 1;
                        ' clicking the tab already selected does nothing.
                        Select Case Index + 1
                            Case TabSelected : Exit Sub
                            Case Else
                                TabPlugin(Index + 1)
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' All drawing goes through TabGround, which paints from the entries stored in TabColl.
    ''' </summary>
    Private Sub OU10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles OU10.Paint
        On Error Resume Next
        TabGround(sender, e, Me.Text)
    End Sub
    ''' <summary>
    ''' Selecting the tab that is already selected returns at once, without touching the panels or
    ''' repainting.
    ''' </summary>
    Public Sub TabPlugin(ByVal IndexOf As Integer)
        On Error Resume Next
        Select Case IndexOf
            Case TabSelected : Exit Sub
            Case Else
        End Select
        ' The tab list is built lazily on the first call. Clear resets the count and list, eight
        ' captions are added in order (tabs 1 to 8), and Update invalidates OU10.
        Select Case TabCount
            Case Is = 0
                TabAdd(OU10, "Clear", "")
                TabAdd(OU10, "Add", mLang.L10000A)
                TabAdd(OU10, "Add", mLang.L10010A)
                TabAdd(OU10, "Add", mLang.L10020A)
                TabAdd(OU10, "Add", mLang.L10030A)
                TabAdd(OU10, "Add", mLang.L10040A)
                TabAdd(OU10, "Add", mLang.L10050A)
                TabAdd(OU10, "Add", mLang.L10060A)
                TabAdd(OU10, "Add", mLang.L10070A)
                TabAdd(OU10, "Update", "")
            Case Else
        End Select
        ' Every panel is hidden first, so exactly one of PM1A to PM8A is visible afterwards; 9 or
        ' any other number leaves all of them hidden.
        TabSelected = IndexOf
        PM1A.Visible = False
        PM2A.Visible = False
        PM3A.Visible = False
        PM4A.Visible = False
        PM5A.Visible = False
        PM6A.Visible = False
        PM7A.Visible = False
        PM8A.Visible = False

        Select Case TabSelected
            Case 1 : PM1A.Visible = True
            Case 2 : PM2A.Visible = True
            Case 3 : PM3A.Visible = True
            Case 4 : PM4A.Visible = True
            Case 5 : PM5A.Visible = True
            Case 6 : PM6A.Visible = True
            Case 7 : PM7A.Visible = True
            Case 8 : PM8A.Visible = True
            Case 9
        End Select


        ' Repainting moves the highlight to the new TabSelected.
        OU10.Invalidate()
    End Sub
#End Region

    ''' <summary>
    ''' CodeOf is compared case-insensitively, and ObjOf is late-bound, so it must expose Height and
    ''' Invalidate.
    ''' </summary>
    Public Sub TabAdd(ByVal ObjOf As Object, ByVal CodeOf As String, ByVal SubjectOf As String)
        On Error Resume Next
        Select Case LCase(CodeOf)
            Case LCase("Clear")
                TabCount = 0
                TabColl.Clear()
            Case LCase("Add")
                ' LeftOf is computed from TabCount before the increment, so the first tab sits at
                ' TabCalibra. With TabWidth 100 and TabCalibra 10, tabs start at 10, 110, 210 and
                ' so on.
                Dim LeftOf As Integer = TabWidth * TabCount + TabCalibra
                Dim TopOf As Integer = CInt(ObjOf.Height - TabHeight)
                TabCount += 1
                ' Each entry holds left, top, width, height, caption and the one-based tab number,
                ' separated by tabs. A caption containing a tab character would shift the fields
                ' that TabGround reads back.
                TabColl.Add(CStr(LeftOf) & vbTab & CStr(TopOf) & vbTab & CStr(TabWidth) & vbTab & CStr(TabHeight) & vbTab & SubjectOf & vbTab & CStr(TabCount))
            Case LCase("Update")
                ' Update only invalidates ObjOf; the tabs are drawn in its next Paint.
                ObjOf.Invalidate()
        End Select
    End Sub
    ''' <summary>
    ''' The background is painted first, then each stored tab. TabGlow and TabDraw get fields 0
    ''' (left), 1 (top), 4 (caption) and 5 (number), converted implicitly to their parameter types;
    ''' the stored width and height are not read back, and TabWidth and TabHeight are used as they
    ''' are at paint time.
    ''' </summary>
    Private Sub TabGround(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal TitleOf As String)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' The fill rectangle reaches one pixel past every edge of the control.
        Dim xRect As Rectangle = New Rectangle(-1, -1, Obj.Width + 2, Obj.Height + 2)
        Dim GradientBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(xRect, Color.FromArgb(255, Obj.BackColor.R - 0, Obj.BackColor.G - 0, Obj.BackColor.B - 0), Color.FromArgb(255, Obj.BackColor.R + 0, Obj.BackColor.G + 0, Obj.BackColor.B + 0), 90.0F)
        e.Graphics.FillRectangle(GradientBrush, xRect)
        GradientBrush.Dispose()
        xRect = New Rectangle(0, 0, Obj.Width, CInt(Obj.Height / 2))

        ' With no tabs stored, only the background is painted.
        If TabColl.Count = 0 Then Exit Sub
        Dim gP As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
        For Each x As String In TabColl
            Dim sString As String() = Split(x.ToString, vbTab)
            TabGlow(e.Graphics, sString(0), sString(4))
            TabDraw(Obj, e, sString(0), sString(1), sString(4), sString(5))
        Next
        Dim GP2 As New Pen(Color.FromArgb(11, 11, 11))
        e.Graphics.FillPath(GP2.Brush, gP)
        GP2.Dispose()
        gP.Dispose()
    End Sub
    ''' <summary>
    ''' Measures the caption in 12-point Arial and builds an ellipse 10 px wider than the text and
    ''' 20 px tall at y 9, centred on the tab. Example: xOf 10, TabWidth 100, text width 40 gives x
    ''' 35 and width 50, centred at 60. A path gradient from translucent white to transparent is set
    ''' up on it, and every GDI object is disposed before return.
    ''' </summary>
    Private Sub TabGlow(ByVal GraphicsOf As System.Drawing.Graphics, ByVal xOf As Integer, ByVal StringOf As String)
        On Error Resume Next
        Dim xFont As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point)

        Dim xBound As SizeF
        xBound = GraphicsOf.MeasureString(StringOf, xFont)
        Dim GP As New System.Drawing.Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        Dim Rect As New Rectangle(CInt(xOf + (TabWidth / 2) - (xBound.Width / 2) - 5), 9, CInt(xBound.Width + 10), 20)
        GP.AddEllipse(Rect)

        Dim GFX2 As New Pen(Color.FromArgb(100, 255, 255, 255))
        Dim GL As New Drawing2D.PathGradientBrush(GP)
        Dim CX As Color() = {Color.Transparent}
        GL.CenterColor = GFX2.Color
        GL.SurroundColors = CX
        GL.Dispose()
        GFX2.Dispose()
        GP.Dispose()
        xFont.Dispose()
    End Sub
    ''' <summary>
    ''' The selected tab gets a white rounded outline drawn 3 px above its top and TabHeight + 5
    ''' tall. Its caption is dark grey, and every other caption is white.
    ''' </summary>
    Private Sub TabDraw(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal xOf As Integer, ByVal yOf As Integer, ByVal TitleOf As String, ByVal IndexOf As Integer)
        On Error Resume Next
        Dim x As Integer = TabWidth
        Dim y As Integer = TabHeight + 5

        Select Case IndexOf
            Case = TabSelected
                DrawRoundEdged(e.Graphics, True, False, Pens.White, xOf, yOf - 3, x, y, 6)
        End Select
        ' The pen is used only for its colour, and it is swapped for a white one when this tab is
        ' not the selected one.
        Dim xFuzz As New Pen(Color.FromArgb(40, 40, 40))
        Select Case IndexOf
            Case = TabSelected
            Case Else
                xFuzz.Dispose()
                xFuzz = New Pen(Color.FromArgb(255, 255, 255))
        End Select
        ' EndEllipsis truncates captions wider than the tab, and NoPrefix shows "&" literally
        ' instead of as a mnemonic.
        Dim sString As Windows.Forms.TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim xFont As New Font("Segoe UI", 8, FontStyle.Regular, GraphicsUnit.Point)
        ' The text box is shifted 2 px right and 2 px up and is TabHeight - 3 tall, so the caption
        ' is centred inside the outline.
        Windows.Forms.TextRenderer.DrawText(e.Graphics, TitleOf, xFont, New Rectangle(xOf + 2, yOf - 2, x, y - 8), xFuzz.Color, sString)
        xFont.Dispose()
        xFuzz.Dispose()
    End Sub
    ''' <summary>
    ''' Exiting is handed entirely to ClosingTime.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        On Error Resume Next
        ClosingTime()
    End Sub
    ''' <summary>
    ''' Has no declared return type, so the Boolean comes back as an Object. It is True only when
    ''' PNTM is visible; the initial False also stands if reading Visible fails.
    ''' </summary>
    Private Function HideCheck()
        Const TrueChk As Boolean = True
        On Error Resume Next
        HideCheck = False
        Select Case PNTM.Visible
            Case TrueChk : HideCheck = True
        End Select
    End Function
#End Region
#End Region
End Class
