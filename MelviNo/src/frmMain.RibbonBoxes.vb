Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Ribbon Buttons"

    ' Each ribbon button runs the command of the menu item with the same caption or tooltip, and
    ' only on the left button, as PALE1 does.

    Private Sub RibbonCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles PALB1.MouseDown, PALB2.MouseDown, PALB3.MouseDown, PALB4.MouseDown, PALB5.MouseDown, PALB6.MouseDown, PALB7.MouseDown, PALB8.MouseDown, PALG2.MouseDown, PALB9.MouseDown, PALB10.MouseDown, PALB11.MouseDown, PALB12.MouseDown, PALB13.MouseDown, PALC1.MouseDown, PALC2.MouseDown, PALC4.MouseDown, PALC5.MouseDown, PALD2.MouseDown, PALD3.MouseDown, PALD4.MouseDown, PALF8.MouseDown, PALF10.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case True
            Case sender Is PALB1 : NewToolStripMenuItem_Click(sender, e)
            Case sender Is PALB2 : OpenToolStripMenuItem_Click(sender, e)
            Case sender Is PALB3 : SaveToolStripMenuItem_Click(sender, e)
            Case sender Is PALB4 : SaveAsToolStripMenuItem_Click(sender, e)
            Case sender Is PALB5 : PrintNowToolStripMenuItem_Click(sender, e)
            Case sender Is PALB6 : PrintPreviewToolStripMenuItem_Click(sender, e)
            Case sender Is PALB7 : PrintSettingsToolStripMenuItem_Click(sender, e)
            ' "Templates" and "Select Edge" both open the paper and edge template dialog (File > Paper).
            Case sender Is PALB8, sender Is PALG2 : TemplatesToolStripMenuItem_Click(sender, e)
            Case sender Is PALB9 : ClearBoardToolStripMenuItem_Click(sender, e)
            Case sender Is PALB10 : ResetShapeToolStripMenuItem_Click(sender, e)
            Case sender Is PALB11 : ExportSelectedToolStripMenuItem_Click(sender, e)
            Case sender Is PALB12 : ExportAllToolStripMenuItem_Click(sender, e)
            Case sender Is PALB13 : ImportFileToolStripMenuItem_Click(sender, e)
            ' "Single": saves the selected shape alone to an image file.
            Case sender Is PALC1 : SaveOfObject()
            Case sender Is PALC2 : SaveImageToolStripMenuItem_Click(sender, e)
            Case sender Is PALC4 : EditImageToolStripMenuItem_Click(sender, e)
            Case sender Is PALC5 : RawShapesToolStripMenuItem_Click(sender, e)
            Case sender Is PALD2 : EditShapeTextToolStripMenuItem_Click(sender, e)
            Case sender Is PALD3 : InsertNewTextToolStripMenuItem_Click(sender, e)
            Case sender Is PALD4 : AddATextboxToolStripMenuItem_Click(sender, e)
            Case sender Is PALF8 : GetShortcutKeys()
            Case sender Is PALF10 : CalvavexStudioHelpToolStripMenuItem_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' "Geometry": TmEnabled enables the button only for a shape that UShape1 can modify, and the
    ''' click opens the same editor as a double-click on such a shape.
    ''' </summary>
    Private Sub PALC3_MouseDown(sender As Object, e As MouseEventArgs) Handles PALC3.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Select Case UShape1.ComposingCheck(Guardian.ObjectBase.Item(Guardian.SelectedOf))
            Case True
                frmModify.Dispose()
                frmModify.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' "Art": opens the text art dialog for the selected object, as frmText's Select Text Art does.
    ''' </summary>
    Private Sub PALD1_MouseDown(sender As Object, e As MouseEventArgs) Handles PALD1.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        frmTextArt.Dispose()
        frmTextArt.BodyIndex = TextArena
        frmTextArt.ShowDialog()
    End Sub

    ''' <summary>
    ''' "Visit Homepage" opens the address shown on the about panel (LHOM), "Purchase License Key"
    ''' the same page as the tray balloon. "Facebook Profile" and "Meet us at facebook": the code
    ''' holds no address of the studio's own page, so Facebook's start page is opened.
    ''' </summary>
    Private Sub RibbonWebSite_MouseDown(sender As Object, e As MouseEventArgs) Handles PALF1.MouseDown, PALF4.MouseDown, PALF9.MouseDown, PALF12.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case True
            Case sender Is PALF1 : Guardian.WebVisitSite(LHOM.Text)
            Case sender Is PALF4 : Guardian.WebVisitSite("http://www.vendor.example/download/")
            Case sender Is PALF9, sender Is PALF12 : Guardian.WebVisitSite("www.facebook.com")
        End Select
    End Sub

    ''' <summary>
    ''' "Check for Updates": the same check TmLive runs, but it tells the answer to the user.
    ''' </summary>
    Private Sub PALF3_MouseDown(sender As Object, e As MouseEventArgs) Handles PALF3.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim Listener As New cLive
        If Listener.LiveUpdateWorking = True Then Exit Sub
        Listener.LiveUpdateCheck(True)
    End Sub

    ''' <summary>
    ''' A fresh copy of the button's dialog, shown modal.
    ''' </summary>
    Private Sub RibbonDialog_MouseDown(sender As Object, e As MouseEventArgs) Handles PALF5.MouseDown, PALF6.MouseDown, PALF11.MouseDown, PALG3.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case True
            Case sender Is PALF5
                frmRegistered.Dispose()
                frmRegistered.ShowDialog()
            Case sender Is PALF6
                frmAbout.Dispose()
                frmAbout.ShowDialog()
            Case sender Is PALF11
                frmLogo.Dispose()
                frmLogo.ShowDialog()
            Case sender Is PALG3
                frmWatermark.Dispose()
                frmWatermark.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' "Languages Select": the same steps as the Languages button of frmOptions.
    ''' </summary>
    Private Sub PALF7_MouseDown(sender As Object, e As MouseEventArgs) Handles PALF7.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        OpenLanguagesFile()
        UTemplates1.UpdateContents(False)
        Guardian.SaveSettings()
    End Sub

#End Region

#Region "Position and Size Boxes"

    ' LOSA to LOSD hold the selected shape's X, Y, width and height in pixels (CurrentSet reads
    ' them); LOTA to LOTD show the same values in the ruler unit and are the boxes the user types
    ' in. The sliders UOSC and UOSD write LOSC and LOSD. ControlTyping is set while a typed value
    ' is written to its pixel box, so that box does not rewrite the text the user is typing.

    ''' <summary>
    ''' The number boxes of the ribbon: these four and those of the next region.
    ''' </summary>
    Private Sub LOTA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTA.KeyPress, LOTB.KeyPress, LOTC.KeyPress, LOTD.KeyPress, LAOR.KeyPress, LATR.KeyPress, LCOR.KeyPress, LCOG.KeyPress, LCOB.KeyPress, LCOA.KeyPress, TXXC.KeyPress, TXYC.KeyPress, TGRD.KeyPress, TXSW.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        ' Enter and Escape are always swallowed, whatever NumbersOnly returned.
        Select Case e.KeyChar
            Case Chr(13) : e.Handled = True
            Case Chr(27) : e.Handled = True
        End Select
    End Sub

    Private Sub LOTA_TextChanged(sender As Object, e As EventArgs) Handles LOTA.TextChanged, LOTB.TextChanged
        On Error Resume Next
        Select Case True
            Case sender Is LOTA : RulerBoxApply(LOTA, LOSA)
            Case sender Is LOTB : RulerBoxApply(LOTB, LOSB)
        End Select
    End Sub

    Private Sub LOTC_TextChanged(sender As Object, e As EventArgs) Handles LOTC.TextChanged, LOTD.TextChanged
        On Error Resume Next
        Select Case True
            Case sender Is LOTC : If RulerBoxApply(LOTC, LOSC) = True Then UOSC.ScrollSet = Val(LOSC.Text)
            Case sender Is LOTD : If RulerBoxApply(LOTD, LOSD) = True Then UOSD.ScrollSet = Val(LOSD.Text)
        End Select
    End Sub

    ''' <summary>
    ''' The sliders, Square Shape and CurrentGet write the width and height in pixels; the ruler
    ''' boxes follow them and the value is applied to the selection.
    ''' </summary>
    Private Sub LOSC_TextChanged(sender As Object, e As EventArgs) Handles LOSC.TextChanged, LOSD.TextChanged
        On Error Resume Next
        If ControlTyping = False Then
            Select Case True
                Case sender Is LOSC : RulerBoxShow(LOSC, LOTC)
                Case sender Is LOSD : RulerBoxShow(LOSD, LOTD)
            End Select
        End If
        Select Case CheckValue(sender.Text)
            Case True : UpdateOf(1)
        End Select
    End Sub

    ''' <summary>
    ''' Writes a typed ruler value to its pixel box and applies it. Empty or unfinished text (not
    ''' ending in a digit) waits for more typing. Text that already shows the pixel box's value
    ''' comes from CurrentGet or a change of ruler unit, not from the user, and is not applied
    ''' again. Returns True when the value was applied.
    ''' </summary>
    Private Function RulerBoxApply(RulerBox As TextBox, PixelBox As TextBox) As Boolean
        On Error Resume Next
        RulerBoxApply = False
        Select Case RulerBox.Text
            Case "" : Exit Function
        End Select
        If CheckValue(RulerBox.Text) = False Then Exit Function
        If RulerBox.Text = CStr(CalculateSize(PixelBox.Text, 1, RulerIndex, RulerIndex)) Then Exit Function
        ControlTyping = True
        PixelBox.Text = CalculateSize(RulerBox.Text, 0, RulerIndex, RulerIndex)
        ControlTyping = False
        UpdateOf(1)
        RulerBoxApply = True
    End Function

    ''' <summary>
    ''' Shows a pixel value in the ruler unit, as CalculatePixel does for all four boxes.
    ''' </summary>
    Private Sub RulerBoxShow(PixelBox As TextBox, RulerBox As TextBox)
        On Error Resume Next
        RulerBox.Text = CalculateSize(PixelBox.Text, 1, RulerIndex, RulerIndex)
    End Sub

    ''' <summary>
    ''' The arrows above (POVX, POVY) and below (POTX, POTY) the position boxes move the selection
    ''' one pixel: up adds, down subtracts.
    ''' </summary>
    Private Sub POVX_MouseDown(sender As Object, e As MouseEventArgs) Handles POVX.MouseDown, POTX.MouseDown, POVY.MouseDown, POTY.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case True
            Case sender Is POVX : PositionStep(LOSA, LOTA, 1)
            Case sender Is POTX : PositionStep(LOSA, LOTA, -1)
            Case sender Is POVY : PositionStep(LOSB, LOTB, 1)
            Case sender Is POTY : PositionStep(LOSB, LOTB, -1)
        End Select
    End Sub

    Private Sub PositionStep(PixelBox As TextBox, RulerBox As TextBox, StepOf As Integer)
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        PixelBox.Text = CStr(Val(PixelBox.Text) + StepOf)
        RulerBoxShow(PixelBox, RulerBox)
        UpdateOf(1)
    End Sub

    ''' <summary>
    ''' "Use of same value": the down arrow beside the width gives the height the width's value
    ''' (as Square Shape does), the up arrow beside the height gives the width the height's value.
    ''' LOSC and LOSD then apply the change.
    ''' </summary>
    Private Sub POTC_MouseDown(sender As Object, e As MouseEventArgs) Handles POTC.MouseDown, POTD.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Select Case True
            Case sender Is POTC
                LOSD.Text = LOSC.Text
                UOSD.ScrollSet = Val(LOSC.Text)
            Case sender Is POTD
                LOSC.Text = LOSD.Text
                UOSC.ScrollSet = Val(LOSD.Text)
        End Select
    End Sub

    Private Sub POVX_Paint(sender As Object, e As PaintEventArgs) Handles POVX.Paint, POVY.Paint, POTD.Paint
        On Error Resume Next
        DrawArrow(sender, e, True)
    End Sub

    Private Sub POTX_Paint(sender As Object, e As PaintEventArgs) Handles POTX.Paint, POTY.Paint, POTC.Paint
        On Error Resume Next
        DrawArrow(sender, e, False)
    End Sub

    ''' <summary>
    ''' A small triangle in the middle of the box, pointing up or down, in the line colour.
    ''' </summary>
    Private Sub DrawArrow(sender As Object, e As PaintEventArgs, UpOf As Boolean)
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim W As Integer = sender.Width
        Dim H As Integer = sender.Height
        Dim ArrowPen As New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B))
        Dim Points() As Point
        Select Case UpOf
            Case True
                Points = {New Point(2, H - 4), New Point(W - 3, H - 4), New Point(W \ 2, 3)}
            Case Else
                Points = {New Point(2, 3), New Point(W - 3, 3), New Point(W \ 2, H - 4)}
        End Select
        e.Graphics.FillPolygon(ArrowPen.Brush, Points)
    End Sub

#End Region

#Region "Rotation, Colour and Edge Boxes"

    ''' <summary>
    ''' Shape rotation (LAOR, slider UAOR, field 11) and text rotation (LATR, slider UATR, field
    ''' 24), shown from -180 to 180. The slider holds the stored angle, which carries +180
    ''' (CurrentGet shows the field minus 180), and CurrentSet reads it from the slider.
    ''' </summary>
    Private Sub LAOR_TextChanged(sender As Object, e As EventArgs) Handles LAOR.TextChanged, LATR.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)
                    Case Is = True
                        Select Case Val(sender.Text)
                            Case Is < -180 : sender.Text = "-180"
                            Case Is > 180 : sender.Text = "180"
                        End Select
                        Select Case True
                            Case sender Is LAOR : UAOR.ScrollSet = Val(sender.Text) + 180
                            Case sender Is LATR : UATR.ScrollSet = Val(sender.Text) + 180
                        End Select
                        UpdateOf(1)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The red, green, blue and alpha of the active colour slot, 0 to 255. CurrentSet builds the
    ''' slot's pen from the four boxes; the swatch PCOX shows the colour at once.
    ''' </summary>
    Private Sub LCOR_TextChanged(sender As Object, e As EventArgs) Handles LCOR.TextChanged, LCOG.TextChanged, LCOB.TextChanged, LCOA.TextChanged
        On Error Resume Next
        Select Case True
            Case sender Is LCOR : ColorBoxApply(sender, UCOR)
            Case sender Is LCOG : ColorBoxApply(sender, UCOG)
            Case sender Is LCOB : ColorBoxApply(sender, UCOB)
            Case sender Is LCOA : ColorBoxApply(sender, UCOA)
        End Select
    End Sub

    Private Sub ColorBoxApply(sender As Object, ScrollOf As uScroll)
        On Error Resume Next
        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)
                    Case Is = True
                        ' Clamping rewrites the text, and the nested call applies the clamped
                        ' value; this call then repeats it, as LABV does.
                        Select Case Val(sender.Text)
                            Case Is < 0 : sender.Text = "0"
                            Case Is > 255 : sender.Text = "255"
                        End Select
                        ScrollOf.ScrollSet = Val(sender.Text)
                        PCOX.BackColor = Color.FromArgb(Val(LCOA.Text), Val(LCOR.Text), Val(LCOG.Text), Val(LCOB.Text))
                        UpdateOf(1)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Text offset X and Y; SetSettings reads both boxes as they are (fields 30 and 31).
    ''' </summary>
    Private Sub TXXC_TextChanged(sender As Object, e As EventArgs) Handles TXXC.TextChanged, TXYC.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)
                    Case Is = True
                        UpdateOf(1)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Edge width, the same rule as the shadow box TXTR.
    ''' </summary>
    Private Sub TXSW_TextChanged(sender As Object, e As EventArgs) Handles TXSW.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case CheckValue(sender.Text)
                    Case True
                        EdgeWidth = sender.Text
                        USCW.ScrollSet = EdgeWidth
                        GraphicsUpdate()
                        UpdateOf(1)
                    Case Else
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Grid width. The grid belongs to the page, not to a shape, so the board is rebuilt as the
    ''' Show Grid items do. A width of 0 draws no lines (DrawGrid).
    ''' </summary>
    Private Sub TGRD_TextChanged(sender As Object, e As EventArgs) Handles TGRD.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case CheckValue(sender.Text)
                    Case True
                        UGRD.ScrollSet = Val(sender.Text)
                        ' Opening settings or a project sets GridWidth before the box, and the
                        ' board is drawn there anyway.
                        If Val(sender.Text) = Guardian.GridWidth Then Exit Sub
                        Guardian.GridWidth = sender.Text
                        Guardian.CreateWorld(pDRAW, True)
                        TmTech.Interval = 50
                        TmTech.Enabled = True
                    Case Else
                End Select
        End Select
    End Sub

#End Region

#Region "Grid and Edge"

    ''' <summary>
    ''' uCheck has already flipped its state on the press; the grid menu items follow it and the
    ''' board is rebuilt, as Show Grid does.
    ''' </summary>
    Private Sub CHSG_MouseDown(sender As Object, e As MouseEventArgs) Handles CHSG.MouseDown
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        ShowGridToolStripMenuItem.Checked = CHSG.Checked
        ShowGridToolStripMenuItem1.Checked = CHSG.Checked
        Guardian.CreateWorld(pDRAW, True)
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    Private Sub CHDE_MouseDown(sender As Object, e As MouseEventArgs) Handles CHDE.MouseDown
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        Guardian.CreateWorld(pDRAW, True)
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    ''' <summary>
    ''' Grid colour and edge colour: the colour dialog writes the pen back, and the board is rebuilt
    ''' with it.
    ''' </summary>
    Private Sub PHSG_MouseDown(sender As Object, e As MouseEventArgs) Handles PHSG.MouseDown, PHDE.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case True
            Case sender Is PHSG : ShowColorDialog(4, GridColor, sender)
            Case sender Is PHDE : ShowColorDialog(5, EdgeColor, sender)
        End Select
        sender.Invalidate()
        Guardian.CreateWorld(pDRAW, True)
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    Private Sub PHSG_Paint(sender As Object, e As PaintEventArgs) Handles PHSG.Paint, PHDE.Paint
        On Error Resume Next
        Select Case True
            Case sender Is PHSG : DrawSettingColor(sender, e, GridColor)
            Case sender Is PHDE : DrawSettingColor(sender, e, EdgeColor)
        End Select
    End Sub

    ''' <summary>
    ''' The round swatch of DrawColorBox, filled with a setting's colour instead of the box's back
    ''' colour. The colour is drawn opaque, whatever its alpha.
    ''' </summary>
    Private Sub DrawSettingColor(sender As Object, e As PaintEventArgs, ColorOf As Pen)
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim BorderColor As Pen = New Pen(Color.FromArgb(CInt(sender.Parent.BackColor.R), CInt(sender.Parent.BackColor.G), CInt(sender.Parent.BackColor.B)))
        e.Graphics.FillRectangle(BorderColor.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        Dim FillColor As Pen = New Pen(Color.FromArgb(CInt(ColorOf.Color.R), CInt(ColorOf.Color.G), CInt(ColorOf.Color.B)))
        e.Graphics.FillEllipse(FillColor.Brush, 2, 2, sender.Width - 5, sender.Height - 5)
        e.Graphics.DrawEllipse(BorderColor, 1, 1, sender.Width - 3, sender.Height - 3)
        e.Graphics.DrawEllipse(LineColor, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub

#End Region

#Region "Text Align and Text Style"

    ' The ribbon twins of frmText's align and style pickers: PTAA to PTAF set TextAlignOf 0 to 5
    ' (left, flip vertical, right, centre, flip horizontal, flip vertical and centre), PTSA to
    ' PTSE set TextMethods 0 to 4 (which of the fill, edge and texture colours the text uses).
    ' Each picker's index is its place in its row.

    Private Function TextAlignIndex(sender As Object) As Integer
        On Error Resume Next
        Return Array.IndexOf(New Object() {PTAA, PTAB, PTAC, PTAD, PTAE, PTAF}, sender)
    End Function

    Private Function TextStyleIndex(sender As Object) As Integer
        On Error Resume Next
        Return Array.IndexOf(New Object() {PTSA, PTSB, PTSC, PTSD, PTSE}, sender)
    End Function

    Private Sub PTAA_MouseDown(sender As Object, e As MouseEventArgs) Handles PTAA.MouseDown, PTAB.MouseDown, PTAC.MouseDown, PTAD.MouseDown, PTAE.MouseDown, PTAF.MouseDown
        On Error Resume Next
        TextAlignSet(e, TextAlignIndex(sender))
    End Sub

    Private Sub TextAlignSet(e As MouseEventArgs, IndexOf As Integer)
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TextAlignOf = IndexOf
                ' GraphicsUpdate repaints all eleven pickers, so the old ring goes and the new
                ' one is drawn.
                GraphicsUpdate()
                UpdateOf(1)
        End Select
    End Sub

    Private Sub PTSA_MouseDown(sender As Object, e As MouseEventArgs) Handles PTSA.MouseDown, PTSB.MouseDown, PTSC.MouseDown, PTSD.MouseDown, PTSE.MouseDown
        On Error Resume Next
        TextStyleSet(e, TextStyleIndex(sender))
    End Sub

    Private Sub TextStyleSet(e As MouseEventArgs, IndexOf As Integer)
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TextMethods = IndexOf
                GraphicsUpdate()
                UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAA_Paint(sender As Object, e As PaintEventArgs) Handles PTAA.Paint, PTAB.Paint, PTAC.Paint, PTAD.Paint, PTAE.Paint, PTAF.Paint
        On Error Resume Next
        frmText.DrawTextAlign(sender, e, TextAlignIndex(sender))
    End Sub

    Private Sub PTSA_Paint(sender As Object, e As PaintEventArgs) Handles PTSA.Paint, PTSB.Paint, PTSC.Paint, PTSD.Paint, PTSE.Paint
        On Error Resume Next
        frmText.DrawTextStyle(sender, e, TextStyleIndex(sender))
    End Sub

#End Region

#Region "Text Fill, Path and Hide"

    ' TextFillObject (field 35) is 0 for plain text, 1 to fill the shape with text (DrawFillText)
    ' and 2 for text along the shape's path (DrawTextPath). HideObject (field 42) "1" draws the
    ' text but not the shape. CMDS (behind PNDS) and CMRT each hold a copy of the first two items.

    Private Sub FillObjectWithTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FillObjectWithTextToolStripMenuItem.Click, FillObjectWithTextToolStripMenuItem1.Click
        On Error Resume Next
        TextFillSet(1)
    End Sub

    Private Sub DrawTextOnPathToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawTextOnPathToolStripMenuItem.Click, DrawTextOnPathToolStripMenuItem1.Click
        On Error Resume Next
        TextFillSet(2)
    End Sub

    ''' <summary>
    ''' Choosing the checked mode again turns it off (back to 0). The four menu items are kept in
    ''' step as CurrentGet keeps them, and CurrentSet writes the mode to the selection.
    ''' </summary>
    Private Sub TextFillSet(CodeOf As Integer)
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Select Case TextFillObject
            Case CodeOf : TextFillObject = 0
            Case Else : TextFillObject = CodeOf
        End Select
        FillObjectWithTextToolStripMenuItem.Checked = (TextFillObject = 1)
        FillObjectWithTextToolStripMenuItem1.Checked = (TextFillObject = 1)
        DrawTextOnPathToolStripMenuItem.Checked = (TextFillObject = 2)
        DrawTextOnPathToolStripMenuItem1.Checked = (TextFillObject = 2)
        UpdateOf(1)
    End Sub

    Private Sub HideObjectNotTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideObjectNotTextToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Select Case HideObject
            Case "1"
                HideObject = "0"
                HideObjectNotTextToolStripMenuItem.Checked = False
            Case Else
                HideObject = "1"
                HideObjectNotTextToolStripMenuItem.Checked = True
        End Select
        UpdateOf(1)
    End Sub

    ''' <summary>
    ''' PNDS opens CMDS and PRCH opens CMTX, as PRTA opens CMRT; both menus open at the cursor.
    ''' </summary>
    Private Sub PNDS_Click(sender As Object, e As EventArgs) Handles PNDS.Click, PRCH.Click
        On Error Resume Next
        Dim MenuOf As ContextMenuStrip = CMDS
        If sender Is PRCH Then MenuOf = CMTX
        Select Case MenuOf.Visible
            Case True : Exit Sub
            Case Else : MenuOf.Show()
        End Select
    End Sub

    Private Sub CMDS_Opening(sender As Object, e As EventArgs) Handles CMDS.Opening, CMTX.Opening, CMDS.VisibleChanged, CMTX.VisibleChanged
        On Error Resume Next
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

#End Region

#Region "Form Calculations"

    ' A text box (type 9000) that receives a calculation keeps in field 15 (CalculateCode) its
    ' operator and the ids of the boxes it is calculated from, in the order they were picked,
    ' e.g. "*,101,102"; "0" means no calculation. Its text shows the result behind the marker
    ' "p <operator> ", e.g. "p * 12", which MathStrings strips when the box is drawn or printed.
    ' The operators: + sums the boxes, - subtracts the others from the first, * multiplies,
    ' / divides the first by the others, % takes each further box as a percentage of the value so
    ' far, and = copies the first box.

    ''' <summary>
    ''' Pick at least two boxes and then the box for the result (the last one picked), then choose
    ''' Calculate and Insert. The operator is the one checked under Calculate Code, * by default.
    ''' </summary>
    Private Sub CalculateAndInsertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalculateAndInsertToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Dim Target() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' The members are the other picked text boxes, in the order they were picked.
        Dim Members As New ArrayList
        For Each IdOf As String In Split(Guardian.CheckString, ",")
            Select Case IdOf
                Case "", Target(0)
                Case Else
                    Select Case TextBoxIndex(IdOf)
                        Case -1
                        Case Else : Members.Add(IdOf)
                    End Select
            End Select
        Next
        If Target(2) <> "9000" Or Members.Count < 2 Then
            MsgBox(mLang.I10560A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
            Exit Sub
        End If
        Select Case Target(15)
            Case "", "0"
            Case Else
                Select Case MsgBox(Replace(mLang.I10580A, "<BR>", vbCrLf), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Guardian.ApplicationTitle)
                    Case MsgBoxResult.No : Exit Sub
                End Select
        End Select
        Guardian.UndoPoint()
        Dim CodeString As String = CalculateOperator() & "," & String.Join(",", CType(Members.ToArray(GetType(String)), String()))
        Guardian.ObjectChange(Guardian.SelectedOf, 15, CodeString, False)
        CalculateCode = CodeString
        CalculateUpdate()
        Guardian.ChangesOf = True
        MsgBox(mLang.I10570A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
    End Sub

    ''' <summary>
    ''' The selected calculated boxes lose their calculation; the last result stays as plain text.
    ''' </summary>
    Private Sub RemoveCalculationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveCalculationToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Dim Picked As String = "," & Guardian.CheckString & ","
        If Guardian.CheckString.Contains(",") = False Then
            Picked = "," & Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")(0) & ","
        End If
        Dim Found As New ArrayList
        For i As Integer = 0 To Guardian.ObjectBase.Count - 1
            Dim m As String() = Split(Guardian.ObjectBase(i), "|")
            If m(2) = "9000" And Picked.Contains("," & m(0) & ",") Then
                Select Case m(15)
                    Case "", "0"
                    Case Else : Found.Add(i)
                End Select
            End If
        Next
        If Found.Count = 0 Then Exit Sub
        Guardian.UndoPoint()
        For Each i As Integer In Found
            Dim m As String() = Split(Guardian.ObjectBase(i), "|")
            Dim TextOf As String = Trim(CStr(Guardian.MathStrings(TextBoxText(m), "0")))
            Guardian.ObjectChange(i, 15, "0", False)
            Guardian.ObjectChange(i, 28, TextOf, False)
            Dim ctrol As Control = pDRAW.Controls(m(0))
            If ctrol IsNot Nothing Then ctrol.Text = TextOf
            If i = Guardian.SelectedOf Then
                CalculateCode = "0"
                TextString = TextOf
            End If
        Next
        Guardian.ChangesOf = True
        pDRAW.Invalidate()
    End Sub

    ''' <summary>
    ''' The six Calculate Code items choose the operator. The choice is kept as the item's check
    ''' mark for the next Calculate and Insert, and a selected calculated box takes it at once.
    ''' </summary>
    Private Sub CodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodeToolStripMenuItem.Click, CodeToolStripMenuItem1.Click, CodeToolStripMenuItem2.Click, CodeToolStripMenuItem3.Click, CodeToolStripMenuItem4.Click, CodeToolStripMenuItem5.Click
        On Error Resume Next
        CodeToolStripMenuItem.Checked = (sender Is CodeToolStripMenuItem)
        CodeToolStripMenuItem1.Checked = (sender Is CodeToolStripMenuItem1)
        CodeToolStripMenuItem2.Checked = (sender Is CodeToolStripMenuItem2)
        CodeToolStripMenuItem3.Checked = (sender Is CodeToolStripMenuItem3)
        CodeToolStripMenuItem4.Checked = (sender Is CodeToolStripMenuItem4)
        CodeToolStripMenuItem5.Checked = (sender Is CodeToolStripMenuItem5)
        Select Case Guardian.SelectedOf
            Case -1 : Exit Sub
        End Select
        Dim m As String() = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        If m(2) <> "9000" Then Exit Sub
        Select Case m(15)
            Case "", "0" : Exit Sub
        End Select
        Guardian.UndoPoint()
        Dim CodeString As String = CalculateOperator() & Mid(m(15), 2)
        Guardian.ObjectChange(Guardian.SelectedOf, 15, CodeString, False)
        CalculateCode = CodeString
        CalculateUpdate()
        Guardian.ChangesOf = True
    End Sub

    ''' <summary>
    ''' The operator of the checked Calculate Code item, in the menu's order % / * + - =.
    ''' </summary>
    Private Function CalculateOperator() As String
        On Error Resume Next
        CalculateOperator = "*"
        If CodeToolStripMenuItem.Checked Then CalculateOperator = "%"
        If CodeToolStripMenuItem1.Checked Then CalculateOperator = "/"
        If CodeToolStripMenuItem3.Checked Then CalculateOperator = "+"
        If CodeToolStripMenuItem4.Checked Then CalculateOperator = "-"
        If CodeToolStripMenuItem5.Checked Then CalculateOperator = "="
    End Function

    ''' <summary>
    ''' Recalculates every calculated text box from its members' current values and writes the
    ''' result to its text (the live box on pDRAW and field 28). A result can be a member of
    ''' another calculation, so the pass repeats until nothing changes (at most once per box).
    ''' </summary>
    Private Sub CalculateUpdate()
        On Error Resume Next
        If CalculateWorking = True Then Exit Sub
        CalculateWorking = True
        Dim Passes As Integer = 0
        Dim Changed As Boolean = True
        Do While Changed = True And Passes <= Guardian.ObjectBase.Count
            Changed = False
            Passes += 1
            For i As Integer = 0 To Guardian.ObjectBase.Count - 1
                Dim m As String() = Split(Guardian.ObjectBase(i), "|")
                If m(2) <> "9000" Then Continue For
                Select Case m(15)
                    Case "", "0" : Continue For
                End Select
                Dim Code As String() = Split(m(15), ",")
                Dim Values As New ArrayList
                For k As Integer = 1 To UBound(Code)
                    Dim Index As Integer = TextBoxIndex(Code(k))
                    If Index = -1 Then Continue For
                    Values.Add(TextBoxValue(Split(Guardian.ObjectBase(Index), "|")))
                Next
                Dim ResultOf As String = "p " & Code(0) & " " & CStr(Math.Round(CalculateValues(Code(0), Values), 2))
                If TextBoxText(m) = ResultOf And m(28) = ResultOf Then Continue For
                Guardian.ObjectChange(i, 28, ResultOf, False)
                Dim ctrol As Control = pDRAW.Controls(m(0))
                If ctrol IsNot Nothing Then ctrol.Text = ResultOf
                ' CurrentSet writes TextString back to the selected box, so it must not keep
                ' the old text.
                If i = Guardian.SelectedOf Then TextString = ResultOf
                Changed = True
            Next
        Loop
        CalculateWorking = False
        pDRAW.Invalidate()
    End Sub

    Private Function CalculateValues(OperatorOf As String, Values As ArrayList) As Double
        On Error Resume Next
        Dim Total As Double = 0
        If Values.Count = 0 Then Return 0
        Total = Values(0)
        For k As Integer = 1 To Values.Count - 1
            Dim ValueOf As Double = Values(k)
            Select Case OperatorOf
                Case "+" : Total += ValueOf
                Case "-" : Total -= ValueOf
                Case "*" : Total *= ValueOf
                ' Division by an empty or zero box leaves the value so far.
                Case "/" : If ValueOf <> 0 Then Total /= ValueOf
                Case "%" : Total = Total * ValueOf / 100
                Case "=" : Exit For
            End Select
        Next
        Return Total
    End Function

    ''' <summary>
    ''' The index of the text box (type 9000) with this id, or -1.
    ''' </summary>
    Private Function TextBoxIndex(IdOf As String) As Integer
        On Error Resume Next
        For i As Integer = 0 To Guardian.ObjectBase.Count - 1
            Dim m As String() = Split(Guardian.ObjectBase(i), "|")
            If m(0) = IdOf And m(2) = "9000" Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' A text box's text: the live box on pDRAW when there is one, otherwise field 28.
    ''' </summary>
    Private Function TextBoxText(m As String()) As String
        On Error Resume Next
        Dim ctrol As Control = pDRAW.Controls(m(0))
        If ctrol IsNot Nothing Then Return ctrol.Text
        Return m(28)
    End Function

    ''' <summary>
    ''' A text box's number, without a calculation marker; a decimal comma counts as a point, and
    ''' empty or other text is 0.
    ''' </summary>
    Private Function TextBoxValue(m As String()) As Double
        On Error Resume Next
        Dim TextOf As String = Trim(CStr(Guardian.MathStrings(TextBoxText(m), "0")))
        Return Val(Replace(TextOf, ",", "."))
    End Function

    ''' <summary>
    ''' ResetSelected starts TmForm after the selection is cleared, so the calculated boxes show
    ''' the values typed into their members.
    ''' </summary>
    Private Sub TmForm_Tick(sender As Object, e As EventArgs) Handles TmForm.Tick
        On Error Resume Next
        TmForm.Enabled = False
        CalculateUpdate()
    End Sub

#End Region

#Region "Export Text"

    ''' <summary>
    ''' Writes the text of the selected label, text box and check box objects to a text file, one
    ''' line with the texts in drawing order, separated by tabs: the tab-separated text that
    ''' Import reads back into form fields. Calculation markers are left out.
    ''' </summary>
    Private Sub ExportToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToFileToolStripMenuItem.Click
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        Dim Picked As String = "," & Guardian.CheckString & ","
        If Guardian.CheckString.Contains(",") = False Then
            Picked = "," & Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")(0) & ","
        End If
        Dim Texts As New ArrayList
        For i As Integer = 0 To Guardian.ObjectBase.Count - 1
            Dim m As String() = Split(Guardian.ObjectBase(i), "|")
            If Picked.Contains("," & m(0) & ",") = False Then Continue For
            Select Case m(2)
                Case "1700", "9000", "9001"
                    Dim TextOf As String = TextBoxText(m)
                    If m(2) = "9000" Then TextOf = Trim(CStr(Guardian.MathStrings(TextOf, m(15))))
                    ' Line breaks and tabs inside a text would split the line or the columns.
                    TextOf = Replace(TextOf, vbCrLf, " ")
                    TextOf = Replace(TextOf, vbLf, " ")
                    TextOf = Replace(TextOf, vbTab, " ")
                    Texts.Add(TextOf)
            End Select
        Next
        If Texts.Count = 0 Then
            MsgBox(mLang.I10230A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
            Exit Sub
        End If
        PreventMouse = True
        Dim FileSave As New SaveFileDialog()
        With FileSave
            .AutoUpgradeEnabled = True
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Text (Tabulator Separeret) (*.txt)|*.txt"
            Select Case File.Exists(Guardian.DesignTextFileName)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(Guardian.DesignTextFileName)
                    .FileName = Path.GetFileName(Guardian.DesignTextFileName)
                Case False
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                File.WriteAllText(.FileName, String.Join(vbTab, CType(Texts.ToArray(GetType(String)), String())) & vbCrLf)
                Guardian.DesignTextFileName = .FileName
            End If
        End With
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub

#End Region

#Region "Timers"

    ''' <summary>
    ''' Every dialog sets PreventMouse and starts this one-shot timer as it closes, so the click
    ''' that closed it cannot reach the canvas. After the delay the canvas takes the mouse again.
    ''' </summary>
    Private Sub TmRelease_Tick(sender As Object, e As EventArgs) Handles TmRelease.Tick
        On Error Resume Next
        TmRelease.Enabled = False
        PreventMouse = False
    End Sub

    ''' <summary>
    ''' Started by frmOptions (every 100 s) while auto-save is on. The project is saved to its own
    ''' file when it has unsaved changes; an untitled project, one not saved as .xd4, or a moment
    ''' when a dialog or mouse action is busy waits for the next tick.
    ''' </summary>
    Private Sub TmAuto_Tick(sender As Object, e As EventArgs) Handles TmAuto.Tick
        On Error Resume Next
        Select Case Guardian.AutoSaveProject
            Case False
                TmAuto.Enabled = False
                Exit Sub
        End Select
        If Guardian.ChangesOf = False Then Exit Sub
        If OpenDialogCheck() = True Then Exit Sub
        If LCase(Path.GetExtension(Guardian.CommandFileName)) <> ".xd4" Then Exit Sub
        If File.Exists(Guardian.CommandFileName) = False Then Exit Sub
        Guardian.SaveLibrary(Guardian.CommandFileName, "None", False)
    End Sub

    ''' <summary>
    ''' One-shot: saves the settings once the timer runs out, so a burst of changes is written
    ''' once. Nothing in the studio starts it yet.
    ''' </summary>
    Private Sub TmSave_Tick(sender As Object, e As EventArgs) Handles TmSave.Tick
        On Error Resume Next
        TmSave.Enabled = False
        Guardian.SaveSettings()
    End Sub

#End Region

#Region "Side Style Menu"

    ' The side menu of advanced colour styles (headings LE01 to LE11 and their panels PVA1 to
    ' PVA8) lies left of the board pPANB. MenuSystemCode (kept with the settings) is 0 while the
    ' menu is hidden and 1, the default, while it is shown. PCM1 flips it and TmSlide slides the
    ' board over the menu or back.

    Private Const SideMenuShownLeft As Integer = 144
    Private Const SideMenuHiddenLeft As Integer = 6

    Private Sub PCM1_MouseDown(sender As Object, e As MouseEventArgs) Handles PCM1.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Select Case MenuSystemCode
            Case 0 : MenuSystemCode = 1
            Case Else : MenuSystemCode = 0
        End Select
        TmSlide.Interval = 10
        TmSlide.Enabled = True
    End Sub

    ''' <summary>
    ''' PCM1 sits on the form's left border, where the resize cursor may still be showing.
    ''' </summary>
    Private Sub PCM1_MouseMove(sender As Object, e As MouseEventArgs) Handles PCM1.MouseMove, PCM1.MouseUp
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    ''' <summary>
    ''' Moves the board's left edge 23 px per tick towards the place MenuSystemCode asks for, with
    ''' its right edge kept. The menu is shown before the board slides away from it and hidden,
    ''' with any open style panel closed, once the board covers its place.
    ''' </summary>
    Private Sub TmSlide_Tick(sender As Object, e As EventArgs) Handles TmSlide.Tick
        On Error Resume Next
        Dim Target As Integer = SideMenuShownLeft
        If MenuSystemCode = 0 Then Target = SideMenuHiddenLeft
        Dim StepOf As Integer = Math.Sign(Target - pPANB.Left) * Math.Min(23, Math.Abs(Target - pPANB.Left))
        Select Case StepOf
            Case 0
                TmSlide.Enabled = False
                SideMenuShow(MenuSystemCode <> 0)
                PEGR.Invalidate()
                Exit Sub
        End Select
        If MenuSystemCode <> 0 Then SideMenuShow(True)
        pPANB.Left += StepOf
        pPANB.Width -= StepOf
    End Sub

    Private Sub SideMenuShow(VisibleOf As Boolean)
        On Error Resume Next
        ' Hiding closes the open style panel through SideMenuUpdate, as a second click on its
        ' heading does.
        If VisibleOf = False And SideMenuIndex <> -1 Then SideMenuUpdate(SideMenuIndex)
        LE01.Visible = VisibleOf
        LE02.Visible = VisibleOf
        LE03.Visible = VisibleOf
        LE04.Visible = VisibleOf
        LE05.Visible = VisibleOf
        LE06.Visible = VisibleOf
        LE07.Visible = VisibleOf
        LE08.Visible = VisibleOf
        LE09.Visible = VisibleOf
        LE10.Visible = VisibleOf
        LE11.Visible = VisibleOf
    End Sub

#End Region

#Region "Tip Panel"

    ''' <summary>
    ''' The tip panel's icons, as PTIP_Paint places them: the close icon at the top right, and at
    ''' the bottom the previous and next tip, which step through the tips as frmTooltip does.
    ''' </summary>
    Private Sub PTIP_MouseDown(sender As Object, e As MouseEventArgs) Handles PTIP.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim p As Integer = PTIP.Width / 2
        Select Case True
            Case New Rectangle(PTIP.Width - 25, 8, 16, 16).Contains(e.Location)
                PTIP.Visible = False
            Case New Rectangle(p - 12, PTIP.Height - 15, 16, 16).Contains(e.Location)
                Select Case Guardian.ToolTipIndex
                    Case Is < 2 : Guardian.ToolTipIndex = mLang.ToolTipBase.Count
                    Case Else : Guardian.ToolTipIndex -= 1
                End Select
                ToolTipGetText()
            Case New Rectangle(p + 12, PTIP.Height - 15, 16, 16).Contains(e.Location)
                Select Case Guardian.ToolTipIndex
                    Case Is > mLang.ToolTipBase.Count - 1 : Guardian.ToolTipIndex = 1
                    Case Else : Guardian.ToolTipIndex += 1
                End Select
                ToolTipGetText()
        End Select
    End Sub

    ''' <summary>
    ''' A click on the panel gives the focus back to the canvas, as a click on the tab strip does.
    ''' </summary>
    Private Sub PTIP_Click(sender As Object, e As EventArgs) Handles PTIP.Click
        On Error Resume Next
        TmFocus.Interval = 200
        TmFocus.Enabled = True
    End Sub

#End Region

#Region "Rulers and Page Holder"

    ''' <summary>
    ''' PRUA is the horizontal ruler, PRUB the vertical one.
    ''' </summary>
    Private Sub PRUA_Paint(sender As Object, e As PaintEventArgs) Handles PRUA.Paint, PRUB.Paint
        On Error Resume Next
        RulerDraw(sender, e, sender Is PRUA)
    End Sub

    ''' <summary>
    ''' Draws a ruler in the current unit (RulerIndex). ScrollUpdate keeps the rulers 24 px past
    ''' pHOLD, which puts their 0 at the page's left and top edge. Labels fall on a whole 1, 2 or
    ''' 5 times a power of ten units at least 35 px apart, with smaller ticks between them. The
    ''' selected shape's span is shaded, and the pointer position (xRuler, yRuler) is marked.
    ''' </summary>
    Private Sub RulerDraw(sender As Object, e As PaintEventArgs, Horizontal As Boolean)
        On Error Resume Next
        Dim g As Graphics = e.Graphics
        Dim Back As New Pen(Color.FromArgb(CInt(sender.BackColor.R), CInt(sender.BackColor.G), CInt(sender.BackColor.B)))
        g.FillRectangle(Back.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        Dim PageOf As Integer = pDRAW.Width
        Dim Across As Integer = sender.Height
        If Horizontal = False Then
            PageOf = pDRAW.Height
            Across = sender.Width
        End If
        ' The page's own stretch of the ruler is white.
        Select Case Horizontal
            Case True : g.FillRectangle(Brushes.White, 0, 0, PageOf, Across)
            Case Else : g.FillRectangle(Brushes.White, 0, 0, Across, PageOf)
        End Select

        ' Pixels per unit; CalculateSize rounds to whole pixels, so it is read for 1000 units.
        Dim UnitOf As Double = Val(Replace(CStr(CalculateSize("1000", 0, RulerIndex, RulerIndex)), ",", ".")) / 1000
        If UnitOf <= 0 Then UnitOf = 1
        Dim StepOf As Double = 1
        Dim Magnitude As Double = 1
        Dim k As Integer = 0
        Do While StepOf * UnitOf < 35 And Magnitude < 1000000
            k += 1
            Select Case k Mod 3
                Case 1 : StepOf = 2 * Magnitude
                Case 2 : StepOf = 5 * Magnitude
                Case 0 : Magnitude *= 10 : StepOf = Magnitude
            End Select
        Loop
        Dim Minor As Integer = 10
        If StepOf * UnitOf / 10 < 4 Then Minor = 5
        If StepOf * UnitOf / 5 < 4 Then Minor = 2

        ' The selected shape's span (PointBase holds "x|y|w|h").
        Select Case Guardian.SelectedOf
            Case -1
            Case Else
                Dim P() As String = Split(Guardian.PointBase(Guardian.SelectedOf + 1), "|")
                Dim Span As New Pen(Color.FromArgb(60, StyleColor.Color.R, StyleColor.Color.G, StyleColor.Color.B))
                Select Case Horizontal
                    Case True : g.FillRectangle(Span.Brush, CInt(Val(P(0))), 0, CInt(Val(P(2))), Across)
                    Case Else : g.FillRectangle(Span.Brush, 0, CInt(Val(P(1))), Across, CInt(Val(P(3))))
                End Select
        End Select

        Dim TickPen As New Pen(Color.FromArgb(81, 82, 80))
        Dim LabelFont As New Font("Segoe UI", 6.5, FontStyle.Regular, GraphicsUnit.Point)
        Dim i As Integer = 0
        Do While i < 100000
            Dim Pos As Integer = CInt(i * StepOf * UnitOf / Minor)
            If Pos > PageOf Then Exit Do
            Dim LengthOf As Integer = Across \ 4
            If i Mod Minor = 0 Then
                LengthOf = Across - 2
            ElseIf Minor Mod 2 = 0 And i Mod (Minor \ 2) = 0 Then
                LengthOf = Across \ 2
            End If
            Select Case Horizontal
                Case True : g.DrawLine(TickPen, Pos, Across - LengthOf, Pos, Across)
                Case Else : g.DrawLine(TickPen, Across - LengthOf, Pos, Across, Pos)
            End Select
            If i Mod Minor = 0 Then
                Dim LabelOf As String = CStr((i \ Minor) * StepOf)
                Select Case Horizontal
                    Case True
                        g.DrawString(LabelOf, LabelFont, TickPen.Brush, Pos + 1, 0)
                    Case Else
                        ' The vertical ruler's labels read from bottom to top.
                        g.TranslateTransform(0, Pos - 1)
                        g.RotateTransform(-90)
                        g.DrawString(LabelOf, LabelFont, TickPen.Brush, -g.MeasureString(LabelOf, LabelFont).Width, 0)
                        g.ResetTransform()
                End Select
            End If
            i += 1
        Loop

        Dim Mark As New Pen(Color.FromArgb(StyleColor.Color.R, StyleColor.Color.G, StyleColor.Color.B))
        Select Case Horizontal
            Case True : g.DrawLine(Mark, xRuler, 0, xRuler, Across)
            Case Else : g.DrawLine(Mark, 0, yRuler, Across, yRuler)
        End Select
        Select Case Horizontal
            Case True : g.DrawLine(LineColor, 0, Across - 1, sender.Width, Across - 1)
            Case Else : g.DrawLine(LineColor, Across - 1, 0, Across - 1, sender.Height)
        End Select
    End Sub

    ''' <summary>
    ''' The page holder: a shadow and a frame round the page, and the three grips that
    ''' pHOLD_MouseMove tests (right middle, bottom right, bottom middle), drawn where that test
    ''' finds them. While pDRAW is hidden (a file is being opened) only the holder's colour shows.
    ''' </summary>
    Private Sub pHOLD_Paint(sender As Object, e As PaintEventArgs) Handles pHOLD.Paint
        On Error Resume Next
        If pDRAW.Visible = False Then Exit Sub
        Dim g As Graphics = e.Graphics
        Dim Shadow As New Pen(Color.FromArgb(40, 0, 0, 0))
        g.FillRectangle(Shadow.Brush, pDRAW.Left + 3, pDRAW.Top + 3, pDRAW.Width, pDRAW.Height)
        g.DrawRectangle(LineColor, pDRAW.Left - 1, pDRAW.Top - 1, pDRAW.Width + 1, pDRAW.Height + 1)
        Dim Grip As New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B))
        g.FillRectangle(Grip.Brush, pDRAW.Left + pDRAW.Width + 2, pDRAW.Top + CInt(pDRAW.Height / 2) + 2, 8, 8)
        g.FillRectangle(Grip.Brush, pDRAW.Left + pDRAW.Width + 2, pDRAW.Top + pDRAW.Height + 2, 8, 8)
        g.FillRectangle(Grip.Brush, pDRAW.Left + CInt(pDRAW.Width / 2) + 2, pDRAW.Top + pDRAW.Height + 2, 8, 8)
    End Sub

#End Region

End Class
