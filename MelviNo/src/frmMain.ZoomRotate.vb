' Runs a magnifier panel over the drawing and handles two small menus. ZoomCreate renders the
' whole drawing at ZoomValue scale into ZoomImage. ZoomUpdate copies a PZOOM-sized window out of
' ZoomImage, taken at xZoom plus ZoomHorizontal and yZoom plus ZoomVertical. ZoomScrollCheck keeps
' that window position inside the image. While StateOf is 6, TmZoom_Tick re-centres xZoom and
' yZoom on the ruler pointer, and the arrow keys and the wheel shift the view through the two
' offsets. Mouse events on the magnifier are mapped back to drawing coordinates and passed to the
' navigation handlers. The zoom menu items rescale every position value when the scale changes,
' and the remaining handlers place the CMRT menu at the cursor and set the rotate style checks.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms
Imports System.ComponentModel
Imports WIA

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Declaration"

    'Index

    'Navigator

    'Ruler

    'ZoomTool

    'Controls

#End Region


#Region "ZoomTool & Move"

    Private Sub PZOOM_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PZOOM.MouseLeave 'Stop motion

        On Error Resume Next

        ' Leaving the magnifier clears MoveObject, so a drag does not carry on once the mouse is
        ' outside the panel.
        MoveObject = False


    End Sub
    Private Sub PZOOM_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PZOOM.MouseMove

        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' Turns a magnifier pixel back into a drawing coordinate: the window origin, the
                ' mouse offset and the pan offset are each divided by ZoomValue and then added.
                ' For example, at ZoomValue 2 with xZoom 100, e.X 50 and ZoomHorizontal 20, the
                ' result is 50 + 25 + 10 = 85.
                Dim xx As Integer = CInt(xZoom / ZoomValue)
                Dim yy As Integer = CInt(yZoom / ZoomValue)
                xx = CInt(xx + ((e.X / ZoomValue) + (ZoomHorizontal / ZoomValue)))
                yy = CInt(yy + ((e.Y / ZoomValue) + (ZoomVertical / ZoomValue)))

                ' The converted point goes to the same move handler used for pDRAW, with pDRAW as
                ' the target, so dragging in the magnifier acts on the drawing itself.
                NavigateMouseMove(pDRAW, e, xx, yy, False)

        End Select

        'Select Case
        Select Case sender.Focused 'current control has the focus
            Case False
                ' Takes focus whenever the mouse moves over the panel, so that the wheel and
                ' PreviewKeyDown events come to PZOOM without a click.
                sender.Focus()
        End Select

    End Sub
    Private Sub PZOOM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PZOOM.MouseUp

        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' Uses the same magnifier-to-drawing conversion as PZOOM_MouseMove, so press, move
                ' and release all report consistent coordinates.
                Dim xx As Integer = CInt(xZoom / ZoomValue)
                Dim yy As Integer = CInt(yZoom / ZoomValue)
                xx = CInt(xx + ((e.X / ZoomValue) + (ZoomHorizontal / ZoomValue)))
                yy = CInt(yy + ((e.Y / ZoomValue) + (ZoomVertical / ZoomValue)))

                NavigateMouseUp(pDRAW, e, xx, yy, False)

        End Select

        sender.Focus()

    End Sub

    Private Sub PZOOM_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PZOOM.MouseWheel

        Const vBoolean As Boolean = True : On Error Resume Next

        Select Case My.Computer.Mouse.WheelExists 'Mouse has a wheel
            ' Only a delta of exactly 120 or -120 pans the view. Any other delta skips both cases
            ' but still reaches ZoomUpdate.
            Case vBoolean : Select Case e.Delta
                Case "120"
                    ' If the current position was out of range, ZoomScrollCheck has already
                    ' clamped it, and this event exits without applying the 10-pixel step.
                    Select Case ZoomScrollCheck()
                        Case False : Exit Sub
                    End Select
                    ' Wheel up moves the window 10 zoomed pixels toward the top of the image.
                    ZoomVertical -= 10
                Case "-120"
                    Select Case ZoomScrollCheck()
                        Case False : Exit Sub
                    End Select
                    ZoomVertical += 10
            End Select
            ZoomUpdate()
            Exit Sub
        End Select

    End Sub
    Private Sub PZOOM_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PZOOM.Paint

        On Error Resume Next

        ' The icon is drawn on top of the current magnified image at every paint. The bitmap made
        ' from the resource is disposed once it has been drawn.
        Dim Ico As Bitmap = My.Resources.XI08R.ToBitmap()
        e.Graphics.DrawImage(Ico, 5, 5)
        Ico.Dispose()

    End Sub
    Private Sub PZOOM_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles PZOOM.PreviewKeyDown

        On Error Resume Next

        'Select Case
        Select Case e.KeyCode
            Case Keys.Up
                ' Each arrow key pans 10 zoomed pixels and redraws. When the range check fails,
                ' the handler exits here, so SetPreviewKeyDown is not reached for that key press.
                Select Case ZoomScrollCheck()
                    Case False : Exit Sub
                End Select
                ZoomVertical -= 10
                ZoomUpdate()
            Case Keys.Down
                Select Case ZoomScrollCheck()
                    Case False : Exit Sub
                End Select
                ZoomVertical += 10
                ZoomUpdate()
            Case Keys.Right
                Select Case ZoomScrollCheck()
                    Case False : Exit Sub
                End Select
                ZoomHorizontal += 10
                ZoomUpdate()
            Case Keys.Left
                Select Case ZoomScrollCheck()
                    Case False : Exit Sub
                End Select
                ZoomHorizontal -= 10
                ZoomUpdate()
            ' These keys have no magnifier action and fall through to SetPreviewKeyDown, like any
            ' unlisted key.
            Case Keys.Enter
            Case Keys.PageUp
            Case Keys.PageDown
            Case Keys.End
            Case Keys.Home
        End Select
        SetPreviewKeyDown(sender, e, 1)

    End Sub
    Public Sub ZoomCreate()

        Const vBoolean As Boolean = True : On Error Resume Next

        ' ZoomWorking blocks re-entry: a call made while a render is in progress returns at once
        ' instead of starting a second render.
        Select Case ZoomWorking
            Case False : ZoomWorking = True
            Case vBoolean : Exit Sub
        End Select

        ' The canvas is pDRAW's size multiplied by ZoomValue. At ZoomValue 3, a 400x300 drawing
        ' becomes a 1200x900 bitmap.
        Dim DrawnCanvas As New Bitmap(pDRAW.Width * ZoomValue, pDRAW.Height * ZoomValue)
        Dim g As Graphics = Graphics.FromImage(DrawnCanvas)

        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' PageIndex 1 to 6 picks the page's background colour. Any other value leaves the new
        ' bitmap uncleared.
        Select Case PageIndex
            Case 1
                g.Clear(Guardian.BackColorPage1.Color)
            Case 2
                g.Clear(Guardian.BackColorPage2.Color)
            Case 3
                g.Clear(Guardian.BackColorPage3.Color)
            Case 4
                g.Clear(Guardian.BackColorPage4.Color)
            Case 5
                g.Clear(Guardian.BackColorPage5.Color)
            Case 6
                g.Clear(Guardian.BackColorPage6.Color)
        End Select

        ' Guardian.ZoomOf holds ZoomValue only while the background, grid, edge and objects are
        ' drawn. It is set back to 1 before the pointer markers and the edit handles, which this
        ' method draws at their stored coordinates with no scale applied.
        Guardian.ZoomOf = ZoomValue

        'Background
        Guardian.BackgroundImage(g, Guardian.BackgroundBitmap, Guardian.BackgroundX, _
        Guardian.BackgroundY, Guardian.BackgroundW, Guardian.BackgroundH, True)

        'Grid
        Select Case CHSG.Checked
            Case vBoolean
                Guardian.DrawGrid(g, DrawnCanvas.Width, _
                DrawnCanvas.Height, _
                GridColor, Guardian.ShowGridInsideEdge, True)
        End Select

        'Edge
        Select Case CHDE.Checked
            Case vBoolean
                Guardian.DrawEdge(g, Guardian.EdgeColumnX1, _
                Guardian.EdgeColumnY1, Guardian.EdgeColumnW1, _
                Guardian.EdgeColumnH1, Guardian.EdgeColumnX2, _
                Guardian.EdgeColumnX3, EdgeColor, True)
        End Select

        'Drawing Items
        Dim item As String
        ' Every entry in ObjectBase is drawn in list order, so later entries paint over earlier
        ' ones.
        For Each item In Guardian.ObjectBase
            Guardian.DrawObject(g, item, True, False)
        Next

        Guardian.ZoomOf = 1S

        Dim Spl() As String

        'Ruler
        Select Case CHSF.Checked 'Pointer
            Case vBoolean

                For Each PointOf As String In Guardian.PointBase

                    Spl = Split(PointOf, "|")
                    ' A PointBase entry is pipe-separated: fields 0 and 1 are a position and
                    ' fields 2 and 3 are a size. The 6-pixel marker is centred on the middle of
                    ' that box. For example, "10|20|40|30" gives xx = 10 + 20 - 3 = 27 and yy = 20
                    ' + 15 - 3 = 32.
                    Dim xPos As Integer = Spl(2)
                    Dim yPos As Integer = Spl(3)

                    Dim xx As Integer = Spl(0) + (xPos / 2) - 3
                    Dim yy As Integer = Spl(1) + (yPos / 2) - 3
                    g.FillEllipse(Brushes.White, xx, yy, 6, 6)
                    g.DrawEllipse(Pens.Black, xx, yy, 6, 6)

                Next

        End Select

        ' A SelectedOf of -1 means no selection, so no edit handles are drawn.
        If Guardian.SelectedOf <> -1 Then

            Spl = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")

            ' Path handles are drawn only for an object whose type field is "700", only while
            ' StateOf is 8, and only when field 12 is not "0".
            Select Case Spl(2)
                Case "700"

                    Select Case StateOf
                        Case 8

                            If Spl(12) <> "0" Then
                                Dim _Spl() As String

                                ' The first comma-separated item of field 10 is the edit style.
                                ' Style "1010" adds a second handle at a,b for each point, and
                                ' style "1000" draws only the x,y handle.
                                _Spl = Split(Spl(10), ",")
                                Dim EditStyle As String = _Spl(0)
                                ' -999 marks the point being edited as not found. It stays -999
                                ' when DrawingEditIndex matches no point, and the red highlight is
                                ' then skipped.
                                Dim xPos As Integer = -999
                                Dim yPos As Integer = -999
                                Dim aPos As Integer = -999
                                Dim bPos As Integer = -999

                                ' Field 12 holds "#"-separated points, each given as "x,y,a,b".
                                ' Spl is reused for this list, so the object's fields cannot be
                                ' read after this line.
                                Spl = Split(Spl(12), "#")
                                Dim i As Int64

                                For i = 0 To UBound(Spl)

                                    _Spl = Split(Spl(i), ",")
                                    Dim x As Integer = CInt(Val(_Spl(0)))
                                    Dim y As Integer = CInt(Val(_Spl(1)))
                                    Dim a As Integer = CInt(Val(_Spl(2)))
                                    Dim b As Integer = CInt(Val(_Spl(3)))

                                    Select Case i
                                        Case DrawingEditIndex 'Path editing index
                                            xPos = x
                                            yPos = y
                                            aPos = a
                                            bPos = b
                                    End Select

                                    g.FillEllipse(Brushes.White, x - 2, y - 2, 5, 5)
                                    g.DrawEllipse(Pens.Black, x - 2, y - 2, 5, 5)

                                    Select Case EditStyle
                                        Case "1000"
                                        Case "1010"
                                            g.FillEllipse(Brushes.White, a - 2, b - 2, 5, 5)
                                            g.DrawEllipse(Pens.Black, a - 2, b - 2, 5, 5)
                                    End Select

                                Next

                                If xPos <> -999 Then

                                    ' DrawingEditCode 1 highlights the point's main x,y handle in
                                    ' red. Code 2 highlights its a,b handle, but only for style
                                    ' "1010".
                                    Select Case DrawingEditCode
                                        Case 1
                                            g.FillEllipse(Brushes.Red, xPos - 2, yPos - 2, 5, 5)
                                            g.DrawEllipse(Pens.Black, xPos - 2, yPos - 2, 5, 5)
                                        Case 2
                                            Select Case EditStyle
                                                Case "1000"
                                                Case "1010"
                                                    g.FillEllipse(Brushes.Red, aPos - 2, bPos - 2, 5, 5)
                                                    g.DrawEllipse(Pens.Black, aPos - 2, bPos - 2, 5, 5)
                                            End Select
                                    End Select

                                End If
                            End If

                    End Select

            End Select

        End If

        g.Dispose()
        ' The previous ZoomGraphics is disposed before the ZoomImage it draws on, and only then is
        ' the new canvas put in place.
        If ZoomGraphics IsNot Nothing Then ZoomGraphics.Dispose()
        If ZoomImage IsNot Nothing Then ZoomImage.Dispose()
        ZoomImage = DrawnCanvas

        ZoomGraphics = Graphics.FromImage(ZoomImage)
        ' ZoomGraphics is scaled by ZoomValue, so anything drawn through it in drawing coordinates
        ' lands at the matching place in the zoomed image.
        ZoomGraphics.ScaleTransform(ZoomValue, ZoomValue)

        ZoomGraphics.SmoothingMode = SmoothingMode.AntiAlias
        ZoomGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ZoomWorking = False

    End Sub

    Private Sub ZoomStart()

        Const vBoolean As Boolean = True : On Error Resume Next

        ' Opening the magnifier always resets the pan offsets, so the view starts from the xZoom
        ' and yZoom position set just below.
        ZoomVertical = 0 : ZoomHorizontal = 0
        Select Case PNZO.Visible
            Case False

                ' On the first opening the panel is laid out and shown. If it is already visible,
                ' only the follow state and the timers are reset.
                DialogPanelsBouns() : ZoomSetup()
                ' StateOf 6 is the state that TmZoom_Tick checks to keep the magnifier following
                ' the pointer every 50 ms.
                PreventMouse = True : StateOf = 6
                TmZoom.Enabled = False : TmZoom.Interval = 50 : TmZoom.Enabled = True
                xZoom = 80 : yZoom = 80
                PNZO.Visible = True : PNZO.Invalidate()
                TmTech.Enabled = False : TmTech.Interval = 10 : TmTech.Enabled = True
            Case vBoolean
                PreventMouse = True : StateOf = 6
                TmZoom.Enabled = False : TmZoom.Interval = 50 : TmZoom.Enabled = True
                xZoom = 80 : yZoom = 80
                TmTech.Enabled = False : TmTech.Interval = 10 : TmTech.Enabled = True
        End Select

    End Sub
    Private Sub ZoomUpdate()

        On Error Resume Next

        If PNZO.Visible Then
            Select Case xZoom
                ' An xZoom of 0 skips the redraw. Once it has been set, ZoomScrollCheck keeps it
                ' at 1 or more.
                Case Is <> 0
                    Dim DrawnCanvas As Bitmap
                    Dim g As Graphics

                    Dim x As Integer = xZoom
                    Dim y As Integer = yZoom

                    Dim W As Integer = PZOOM.Width
                    Dim H As Integer = PZOOM.Height

                    'Select Case
                    Select Case ZoomScrollCheck()
                        Case False : Exit Sub
                        Case Else

                            DrawnCanvas = New Bitmap(W, _
                            H)
                            g = Graphics.FromImage(DrawnCanvas)

                            Dim rBitmap As New Rectangle(0, 0, _
                            W, H)

                            ' The source rectangle is the same size as PZOOM, so ZoomImage pixels
                            ' are copied 1:1 starting at the panned origin. The scaling is already
                            ' built into ZoomImage.
                            Dim Target As New Rectangle(x + ZoomHorizontal, y + _
                            ZoomVertical, W, _
                            H)

                            g.DrawImage(ZoomImage, rBitmap, Target, _
                            GraphicsUnit.Pixel)
                            g.Dispose()

                            ' The new bitmap is assigned before the old one is disposed, so PZOOM
                            ' never holds a disposed image.
                            Dim OldImage As Image = PZOOM.Image
                            PZOOM.Image = DrawnCanvas
                            If OldImage IsNot Nothing Then OldImage.Dispose()

                    End Select
            End Select
        End If

    End Sub
    Private Sub ZoomSetup()

        On Error Resume Next

        ' The viewport has a fixed size of 300x220 and sits under the PPZO header. PNZO adds 2
        ' pixels of width and 1 pixel of height around the two.
        PZOOM.Left = 1 : PZOOM.Top = PPZO.Top + PPZO.Height
        PZOOM.Width = 300 : PZOOM.Height = 220
        PNZO.Width = PZOOM.Width + 2
        PNZO.Height = PZOOM.Height + PPZO.Height + 1S
        PNZO.BringToFront()

    End Sub
    Private Sub TmZoom_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TmZoom.Tick

        On Error Resume Next

        'Select Case
        Select Case StateOf
            Case 6
                pDRAW.Invalidate()
                'Pointer
                Dim Interval As Integer = 1
                'Select Case
                Select Case xRuler
                    Case Is < -48 : Interval = 0
                    Case Is > pDRAW.Width + 60 : Interval = 0
                End Select
                Select Case yRuler
                    Case Is < -48 : Interval = 0
                    Case Is > pDRAW.Height + 46 : Interval = 0
                End Select
                Select Case Interval
                    Case 0 : Exit Sub
                    Case 1
                        ' zy is half the viewport width and is used for x, while zx is half the
                        ' height and is used for y. Example: with xRuler 200, ZoomValue 2 and a
                        ' width of 300, xZoom = 400 - 150 = 250, which centres the pointer.
                        Dim zy As Integer = CInt(PZOOM.Width / 2)
                        Dim zx As Integer = CInt(PZOOM.Height / 2)
                        xZoom = xRuler * ZoomValue
                        xZoom -= zy
                        yZoom = yRuler * ZoomValue
                        yZoom -= zx
                        ZoomUpdate()

                End Select
            Case Else
                ' Once StateOf leaves 6, the timer stops itself, ZoomOf goes back to 1, and
                ' TmRelease is started at 500 ms unless it is already running.
                TmZoom.Enabled = False
                Guardian.ZoomOf = 1S
                'Release Timer
                Select Case TmRelease.Enabled
                    Case False
                        TmRelease.Interval = 500
                        TmRelease.Enabled = True
                End Select
                pDRAW.Invalidate()
        End Select

    End Sub

    Private Sub Zoom100ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Zoom100ToolStripMenuItem.Click

        On Error Resume Next

        'Select Case
        Select Case ZoomValue
            ' Every position value is divided by the old scale, so the same part of the drawing
            ' stays in view at 100%. For example, an xZoom of 300 at 3x becomes 100.
            Case 2
                xZoom = CInt(xZoom / 2)
                yZoom = CInt(yZoom / 2)
                ZoomVertical = CInt(ZoomVertical / 2)
                ZoomHorizontal = CInt(ZoomHorizontal / 2)
            Case 3
                xZoom = CInt(xZoom / 3)
                yZoom = CInt(yZoom / 3)
                ZoomVertical = CInt(ZoomVertical / 3)
                ZoomHorizontal = CInt(ZoomHorizontal / 3)
            Case 1
                Exit Sub
        End Select

        ' Only one zoom item stays checked. The new scale is stored, and TmTech is restarted at 50
        ' ms.
        Zoom100ToolStripMenuItem.Checked = True : Zoom200ToolStripMenuItem.Checked = False : Zoom300ToolStripMenuItem.Checked = False
        ZoomValue = 1 : PPZO.Invalidate()
        TmTech.Interval = 50 : TmTech.Enabled = True

    End Sub
    Private Sub Zoom200ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Zoom200ToolStripMenuItem.Click

        On Error Resume Next

        'Select Case
        Select Case ZoomValue
            Case 1
                xZoom *= 2
                yZoom *= 2
                ZoomVertical *= 2
                ZoomHorizontal *= 2
            Case 3
                ' Going from 3x to 2x, x - x/3 gives 2x/3. For example, an xZoom of 300 becomes
                ' 200.
                xZoom -= CInt(xZoom / 3)
                yZoom -= CInt(yZoom / 3)
                ZoomVertical -= CInt(ZoomVertical / 3)
                ZoomHorizontal -= CInt(ZoomHorizontal / 3)
            Case 2
                Exit Sub
        End Select

        Zoom100ToolStripMenuItem.Checked = False : Zoom200ToolStripMenuItem.Checked = True : Zoom300ToolStripMenuItem.Checked = False
        ZoomValue = 2 : PPZO.Invalidate()
        TmTech.Interval = 50 : TmTech.Enabled = True

    End Sub
    Private Sub Zoom300ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Zoom300ToolStripMenuItem.Click

        On Error Resume Next

        'Select Case
        Select Case ZoomValue
            Case 1
                xZoom *= 3
                yZoom *= 3
                ZoomVertical *= 3
                ZoomHorizontal *= 3
            Case 2
                ' Going from 2x to 3x, 2x - x/2 gives 1.5x. For example, an xZoom of 200 becomes
                ' 300.
                xZoom = CInt(xZoom * 2 - xZoom / 2)
                yZoom = CInt(yZoom * 2 - yZoom / 2)
                ZoomVertical = CInt(ZoomVertical * 2 - ZoomVertical / 2)
                ZoomHorizontal = CInt(ZoomHorizontal * 2 - ZoomHorizontal / 2)
            Case 3
                Exit Sub
        End Select

        Zoom100ToolStripMenuItem.Checked = False : Zoom200ToolStripMenuItem.Checked = False : Zoom300ToolStripMenuItem.Checked = True
        ZoomValue = 3 : PPZO.Invalidate()
        TmTech.Interval = 50 : TmTech.Enabled = True

    End Sub
    ''' <summary>
    ''' Clamps the window origin, xZoom plus the pan offset, to the zoomed image and returns False
    ''' if it had to move it. The function has no declared type, so callers get a Boolean boxed as
    ''' Object.
    ''' </summary>
    Private Function ZoomScrollCheck()

        Const vBoolean As Boolean = True : On Error Resume Next

        Dim WithinRange As Boolean = vBoolean
        ' Only the X and Y of this 1x1 rectangle are used.
        Dim Point As New Rectangle(xZoom + ZoomHorizontal, yZoom + ZoomVertical, 1, 1)

        ' W and H are the largest origins that still let the viewport fit inside the zoomed image.
        ' For example, 800 * 2 - 300 = 1300.
        Dim W As Integer = pDRAW.Width * ZoomValue - PZOOM.Width
        Dim H As Integer = pDRAW.Height * ZoomValue - PZOOM.Height

        'Select Case
        Select Case Point.X
            ' A clamp moves the whole origin into xZoom and resets the pan offset to 0. The check
            ' runs on the position before the caller applies its step, so one step can pass the
            ' edge and the next check brings it back.
            Case Is < 1 : xZoom = 1 : ZoomHorizontal = 0 : WithinRange = False
            Case Is > W : xZoom = W : ZoomHorizontal = 0 : WithinRange = False
        End Select

        'Select Case
        Select Case Point.Y
            Case Is < 1 : yZoom = 1 : ZoomVertical = 0 : WithinRange = False
            Case Is > H : yZoom = H : ZoomVertical = 0 : WithinRange = False
        End Select

        'Return Value
        Return WithinRange

    End Function

#End Region


#Region "CMRT"

    Private Sub PRTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRTA.Click

        On Error Resume Next

        ' Both PRTA and PRTB open the same CMRT menu and do nothing if it is already showing.
        Select Case CMRT.Visible
            Case True : Exit Sub
            Case Else : CMRT.Show()
        End Select

    End Sub
    Private Sub PRTB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRTB.Click

        On Error Resume Next

        Select Case CMRT.Visible
            Case True : Exit Sub
            Case Else : CMRT.Show()
        End Select

    End Sub

    Private Sub CMRT_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMRT.Opening

        On Error Resume Next

        ' The menu is moved to the cursor both when it opens and when its visibility changes.
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y

    End Sub
    Private Sub CMRT_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CMRT.VisibleChanged

        On Error Resume Next

        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y

    End Sub

#End Region

#Region "Perspective"

    ''' <summary>
    ''' RotateStyle codes are 0 for middle, 1 for left and 2 for right. A different code leaves all
    ''' three items unchecked. UpdateCode decides whether UpdateOf(1) runs after the change.
    ''' </summary>
    Private Sub RotateStyleOf(ByVal CodeOf As Integer, ByVal UpdateCode As Boolean)

        Const vBoolean As Boolean = True : On Error Resume Next

        ' All three checks are cleared first, so at most one rotate item stays checked.
        RotateFromLeftToolStripMenuItem.Checked = False
        RotateOnMiddleToolStripMenuItem.Checked = False
        RotateFromRightToolStripMenuItem.Checked = False

        RotateStyle = CodeOf

        'Select Case
        Select Case RotateStyle
            Case 0 : RotateOnMiddleToolStripMenuItem.Checked = True
            Case 1 : RotateFromLeftToolStripMenuItem.Checked = True
            Case 2 : RotateFromRightToolStripMenuItem.Checked = True
        End Select

        Select Case UpdateCode
            Case vBoolean : UpdateOf(1)
        End Select

    End Sub
    Private Sub RotateFromLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateFromLeftToolStripMenuItem.Click

        On Error Resume Next

        RotateStyleOf(1, True)

    End Sub
    Private Sub RotateOnMiddleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateOnMiddleToolStripMenuItem.Click

        On Error Resume Next

        RotateStyleOf(0, True)

    End Sub
    Private Sub RotateFromRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateFromRightToolStripMenuItem.Click

        On Error Resume Next

        RotateStyleOf(2, True)

    End Sub


#End Region

End Class
