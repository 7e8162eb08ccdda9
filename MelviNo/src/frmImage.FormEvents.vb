' Sets up and runs the image form: loading applies a theme, default pictures, translated texts and
' starting scroll values, then starts TmCheck, and closing makes frmMain set PreventMouse and
' restart its TmRelease timer. OnPaint draws a thin top strip in the back colour of frmMain.OU10.
' Edits to the LACR, LACG and LACB text boxes are clamped and mirrored onto their scroll controls,
' and each accepted edit calls UpdateValue. UpdateValue delays the update by arming TmUpdate for
' 300 ms, so a burst of edits starts the timer only once. Every handler uses On Error Resume Next,
' so a failing statement is skipped and the rest of the handler still runs.
Imports Cratic
Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    Private Sub frmImage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        ' Turning the timer off and back on restarts its countdown, so TmRelease fires 500 ms
        ' after this close even if it was already running with time left.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Private Sub frmImage_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Double buffering with user painting keeps the strip drawn in OnPaint from flickering
        ' during repaints.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        '
        'Initial Properties
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)

        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bSize)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose1)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose2)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose3)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bColor1)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose4)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bColor)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose5)

        ' The fixed 490 by 336 size is applied on every load and replaces any size the form had
        ' before.
        Me.Size = New Size(490, 336)

        '
        'Set by default preview image
        '
        PZUA.Image = My.Resources.XI10R.ToBitmap
        PZUB.Image = My.Resources.XI09R.ToBitmap()

        PTH1.Image = My.Resources.XI01E.ToBitmap()
        PTH2.Image = My.Resources.XI05E.ToBitmap()
        PTH3.Image = My.Resources.XI02E.ToBitmap()
        PTH4.Image = My.Resources.XI06E.ToBitmap()
        PTH5.Image = My.Resources.XI04E.ToBitmap()
        PTH6.Image = My.Resources.XI07E.ToBitmap()
        PTH7.Image = My.Resources.XI03E.ToBitmap()
        PTH8.Image = My.Resources.XI08E.ToBitmap()

        OpenImageToolStripMenuItem.Image = My.Resources.XB001J.ToBitmap()
        SaveAsToolStripMenuItem.Image = My.Resources.XB001O.ToBitmap()
        UndoToolStripMenuItem.Image = My.Resources.XB001B.ToBitmap()
        CopyToClipboardToolStripMenuItem.Image = My.Resources.XB001N.ToBitmap()
        PasteFromClipboardToolStripMenuItem.Image = My.Resources.XB001M.ToBitmap()
        '
        'Specify ScrollBar Name
        '
        UACR.DesignCode = 1
        ' Each of the twelve scroll controls gets DesignCode 1, including UACR on the line above.
        UACG.DesignCode = 1
        UACB.DesignCode = 1
        UAHU.DesignCode = 1
        UASA.DesignCode = 1
        UABR.DesignCode = 1
        UARF.DesignCode = 1
        UARO.DesignCode = 1
        UXCS.DesignCode = 1
        UXBS.DesignCode = 1
        UXBP.DesignCode = 1
        UATR.DesignCode = 1

        '
        'Translate Form
        '
        bClose1.Text = mLang.IM1130A
        bClose2.Text = mLang.IM1130A
        bClose3.Text = mLang.IM1130A
        bClose4.Text = mLang.IM1130A
        bClose5.Text = mLang.IM1130A

        FileToolStripMenuItem.Text = mLang.IR1001A
        EditToolStripMenuItem.Text = mLang.IR1002A
        SettingsToolStripMenuItem.Text = mLang.IR1003A

        OpenImageToolStripMenuItem.Text = mLang.IM1000A
        SaveAsToolStripMenuItem.Text = mLang.IM1010A
        CopyToClipboardToolStripMenuItem.Text = mLang.IM1020A
        PasteFromClipboardToolStripMenuItem.Text = mLang.IM1030A

        SelectPhotofiltreToolStripMenuItem.Text = mLang.IM1040A
        InvertColorsToolStripMenuItem.Text = mLang.IM1050A
        GrayscaleImageToolStripMenuItem.Text = mLang.IM1060A
        UndoToolStripMenuItem.Text = mLang.IM1100A
        ResetDefaultImageToolStripMenuItem.Text = mLang.IM1110A
        CloseToolStripMenuItem.Text = mLang.IM1130A

        MakeTransparentToolStripMenuItem.Text = mLang.IM1140A
        KeepShapeAspectRatioToolStripMenuItem.Text = mLang.IM1150A
        ResizeImageToShapeSizeToolStripMenuItem.Text = mLang.IM1160A
        ChkFade.Text = mLang.IM1170A
        ChkReflection.Text = mLang.IM1170A

        '
        'Language CheckList
        '
        Label15.Text = mLang.IB1150A
        Label33.Text = mLang.IB1030A
        Label35.Text = mLang.IB1040A
        Label34.Text = mLang.IB1050A
        Label1.Text = mLang.IB1060A
        Label5.Text = mLang.IB1070A
        Label6.Text = mLang.IB1080A
        Label21.Text = mLang.IB1090A
        Label23.Text = mLang.IB1100A
        Label18.Text = mLang.IB1110A
        bSize.Text = mLang.IB1120A
        CHRZ.Text = mLang.IB1130A
        Label14.Text = mLang.IB1140A

        bColor.Text = mLang.IM1041A
        bColor1.Text = mLang.IM1041A

        ' These lines copy the current KeepShapeAspectRatio, ResizeImageToShapeSize and
        ' ImageFadeColor values into the menu check marks and the colour swatch. Invalidate
        ' repaints the swatch right away.
        KeepShapeAspectRatioToolStripMenuItem.Checked = KeepShapeAspectRatio
        ResizeImageToShapeSizeToolStripMenuItem.Checked = ResizeImageToShapeSize
        PCOLOR.BackColor = ImageFadeColor.Color
        PCOLOR.Invalidate()

        bSize.Focus()

        ' ScrollSetup runs before UpdateImage(True) and TabUpdateSelected(1), so the scroll
        ' controls already hold their starting values when those calls run.
        ScrollSetup()
        UpdateImage(True)
        TabUpdateSelected(1)
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuMenuStrip(Me.MSIM, True)
        ' Opacity becomes 1 only after all setup is done, so the form shows at full opacity once
        ' its texts and images are set.
        Me.Opacity = 1
        TmCheck.Interval = 1000
        TmCheck.Enabled = True
    End Sub
    Private Sub frmImage_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        On Error Resume Next

    End Sub
    Private Sub frmImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' The alpha is forced to 255 and only the RGB parts of OU10's back colour are kept, so the
        ' strip is always opaque.
        Dim Pef As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim PefBrush As Brush = Pef.Brush
        ' The rectangle starts at -1,-1 and is Width + 2 wide and 6 high, so it covers rows 0 to 4
        ' across the whole width. For a width of 490 it runs from x = -1 to x = 491.
        e.Graphics.FillRectangle(PefBrush, -1, -1, Me.Width + 2, 6)
        ' Both the brush and the pen are disposed on every paint, so no GDI objects build up
        ' across repaints.
        PefBrush.Dispose()
        Pef.Dispose()

    End Sub
    Public Sub ScrollSetup()
        On Error Resume Next
        '
        'Initial Hue Scroll
        '
        UAHU.ScrollLinkOf = LAHU
        ' These scroll controls get a range of 0 to 360 and start at 180. The text handlers below
        ' map text -180..180 to these positions by adding 180, so 180 stands for a text value of
        ' 0.
        UAHU.ScrollMaximum(360, 0, 180)
        UAHU.ScrollSet = 180
        '
        'Initial SAT Scroll
        '
        UASA.ScrollLinkOf = LASA
        UASA.ScrollMaximum(200, 0, 100)
        UASA.ScrollSet = 100

        '
        'Initial Bright Scroll
        '
        UABR.ScrollLinkOf = LABR
        UABR.ScrollMaximum(200, 0, 100)
        UABR.ScrollSet = 100
        '
        'Initial RED Scroll
        '
        UACR.ScrollLinkOf = LACR
        UACR.ScrollMaximum(360, 0, 180)
        UACR.ScrollSet = 180
        '
        'Initial Green Scroll
        '
        UACG.ScrollLinkOf = LACG
        UACG.ScrollMaximum(360, 0, 180)
        UACG.ScrollSet = 180
        '
        'Initial Blue Scroll
        '
        UACB.ScrollLinkOf = LACB
        UACB.ScrollMaximum(360, 0, 180)
        UACB.ScrollSet = 180
        '
        'Initial Reflection Speed Scroll
        '
        UARF.ScrollLinkOf = LARF
        UARF.ScrollMaximum(360, 0, 180)
        UARF.ScrollSet = 180
        '
        'Initial Reflection Position Scroll
        '
        UARO.ScrollLinkOf = LARO
        UARO.ScrollMaximum(360, 0, 180)
        UARO.ScrollSet = 180
        '
        'Initial corner Size Scroll
        '
        UXCS.ScrollLinkOf = TXCS
        ' The corner and border size controls start at 0, the low end of their 0 to 3000 range,
        ' not at a midpoint.
        UXCS.ScrollMaximum(3000, 0, 0)
        UXCS.ScrollSet = 0
        '
        'Initial Border Size Scroll
        '
        UXBS.ScrollLinkOf = TXBS
        UXBS.ScrollMaximum(3000, 0, 0)
        UXBS.ScrollSet = 0
        '
        'Initial Border Color Scroll
        '
        UXBP.ScrollLinkOf = TXPR
        UXBP.ScrollMaximum(200, 0, 100)
        UXBP.ScrollSet = 100
        '
        'Initial Shape Transparency Scroll
        '
        LATR.Text = "100"
        ' LATR is set to "100" before it is linked, so the label and the scroll control agree from
        ' the start. The control then starts at 100, the top of its 0 to 100 range.
        UATR.ScrollLinkOf = LATR
        UATR.ScrollMaximum(100, 0, 0)
        UATR.ScrollSet = 100

    End Sub
    Public Sub UpdateValue()
        On Error Resume Next
        ' Nothing is queued while the form is hidden or while UpdateWorking is True. While
        ' TmUpdate is already armed, later calls also return early, so the tick comes 300 ms after
        ' the first change in a burst, not after the last one.
        If Me.Visible = True Then
            If Me.UpdateWorking = False Then
                If Me.TmUpdate.Enabled = True Then Exit Sub
                Me.TmUpdate.Interval = 300
                Me.TmUpdate.Enabled = True
            End If
        End If
    End Sub
    Private Sub LACR_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LACR.TextChanged
        On Error Resume Next
        ' An empty box is ignored, so clearing the text to type a new number neither moves the
        ' scroll nor queues an update.
        Select Case sender.Text
            Case ""
                Exit Sub
        End Select
        ' The value is used only when frmMain.CheckValue returns True. Any other result leaves the
        ' scroll control and the image as they were.
        Dim P As Object = frmMain.CheckValue(CStr(sender.Text))
        Select Case P
            Case True
                ' Val reads the leading number of the text. Writing the clamped text back raises
                ' TextChanged again, and that nested call stores the limit. For example, "250"
                ' becomes "180" and gives position 360, and the second UpdateValue call returns
                ' early because TmUpdate is already armed.
                Select Case Val(sender.Text)
                    Case Is < -180
                        sender.Text = "-180"
                    Case Is > 180
                        sender.Text = "180"
                End Select
                ' The string plus 180 is added as numbers, not joined as text, so "-45" gives
                ' scroll position 135.
                UACR.ScrollSet = sender.Text + 180
                Me.UpdateValue()
        End Select
    End Sub
    Private Sub LACG_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LACG.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
        End Select
        Dim P As Object = frmMain.CheckValue(CStr(sender.Text))
        Select Case P
            Case True
                ' This follows the same clamp and offset rule as LACR, applied to UACG.
                Select Case Val(sender.Text)
                    Case Is < -180
                        sender.Text = "-180"
                    Case Is > 180
                        sender.Text = "180"
                End Select
                UACG.ScrollSet = sender.Text + 180
                Me.UpdateValue()
        End Select

    End Sub
    Private Sub LACB_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LACB.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
        End Select
        Dim P As Object = frmMain.CheckValue(CStr(sender.Text))
        Select Case P
            Case True
                ' This follows the same clamp and offset rule as LACR, applied to UACB. For
                ' example, "0" gives position 180, the starting value set in ScrollSetup.
                Select Case Val(sender.Text)
                    Case Is < -180
                        sender.Text = "-180"
                    Case Is > 180
                        sender.Text = "180"
                End Select
                UACB.ScrollSet = sender.Text + 180
                Me.UpdateValue()
        End Select

    End Sub

End Class
