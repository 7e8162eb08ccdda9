''' <summary>
''' Lets the user edit the watermark settings kept on Guardian (the general and project flags, the
''' text, the CHCA mode and the color) and applies them when Accept is pressed. Load copies
''' Guardian's values into the controls and keeps the current color pen in TempColor. The color
''' swatch hands Guardian.WatermarkColor straight to frmMain.ShowColorDialog, so the color can
''' change before anything is accepted. FormClosing writes TempColor back on every close, and Accept
''' refreshes TempColor first, so only an accepted color survives. CHCA, however, writes
''' Guardian.WatermarkCode as soon as it is toggled.
''' </summary>
Public Class frmWatermark
    ''' <summary>
    ''' Snapshot of the watermark pen, used to undo live color edits. It is opaque white only until
    ''' Load replaces it.
    ''' </summary>
    Dim TempColor As Pen = New Pen(Color.FromArgb(255, 255, 255, 255))
    ''' <summary>
    ''' Stays 0 and is read only by the Select in DrawColorBox.
    ''' </summary>
    Dim ColorIndex As Integer = 0

    Private Sub frmWatermark_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Guardian.WatermarkColor = TempColor

        frmMain.PreventMouse = True
        ' Turning the timer off and on again restarts its countdown, so the release fires 500 ms
        ' after this close, with PreventMouse set until then.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Private Sub frmWatermark_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' The form paints its own top strip and logo in OnPaint, and double buffering keeps that
        ' from flickering.
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        MyBase.UpdateStyles()

        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bLogo)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        pLogo.Image = My.Resources.XE01C.ToBitmap()

        Me.Text = mLang.WA1000A
        Label14.Text = mLang.WA1020A
        CHWG.Text = mLang.WA1030A
        CHWP.Text = mLang.WA1040A
        CloseToolStripMenuItem.Text = mLang.WA1060A
        CHCA.Text = mLang.WA1090A
        bAccept.Text = mLang.WA1050A
        bClose.Text = mLang.WA1060A
        Label4.Text = mLang.WA1080A
        Label5.Text = mLang.WA1081A

        bLogo.Text = mLang.LO1110A

        CHWG.Checked = Guardian.WatermarkGenerelt
        CHWP.Checked = Guardian.WatermarkProject
        TXPR.Text = Guardian.WatermarkText
        PCOA.BackColor = Guardian.WatermarkColor.Color
        ' Taken before any color dialog can run, so closing without Accept restores exactly this
        ' pen.
        TempColor = Guardian.WatermarkColor

        ' 0 means free text, with the text box editable. 1 means CHCA is checked and the text box
        ' is locked. Any other value leaves the designer's state.
        Select Case Guardian.WatermarkCode
            Case 0
                CHCA.Checked = False
                TXPR.Enabled = True
            Case 1
                CHCA.Checked = True
                TXPR.Enabled = False
        End Select

        ' When ApplicationProvide is 0, the text is fixed, the general watermark is forced on and
        ' Accept is hidden, so nothing can be saved here. Checking CHWG also clears CHWP through
        ' its handler.
        If Guardian.ApplicationProvide = 0 Then
            TXPR.Text = "CalvaVex Creative Studio Tryout"
            CHWG.Checked = True
            CHCA.Checked = False
            bAccept.Visible = False
        End If
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)

        Me.Opacity = 1
    End Sub

    Private Sub frmWatermark_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub

    Private Sub frmWatermark_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' Alpha is forced to 255, and the strip runs 1 pixel past each side so that no edge shows.
        Dim TmPen As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim TmBrush As Brush = TmPen.Brush
        e.Graphics.FillRectangle(TmBrush, -1, -1, Me.Width + 2, 6)
        TmBrush.Dispose()
        TmPen.Dispose()

        ' The logo is drawn onto the form itself, 1 pixel right of and 4 pixels below pLogo's
        ' position.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)

        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    Private Sub PCOA_Click(sender As Object, e As System.EventArgs) Handles PCOA.Click
        On Error Resume Next
        frmMain.ShowColorDialog(14, Guardian.WatermarkColor, sender)
    End Sub

    Private Sub PCOA_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PCOA.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 0)
    End Sub

    ''' <summary>
    ''' Masks the square control with the parent's color, then fills an inset ellipse with the
    ''' control's own BackColor, with alpha dropped. It finishes with a parent-colored ring and an
    ''' outer ring in frmMain.LineColor. For a 20x20 box: fill at (2,2) sized 15x15, ring at (1,1)
    ''' sized 17x17, outline at (0,0) sized 19x19.
    ''' </summary>
    Private Sub DrawColorBox(sender As Object, e As System.Windows.Forms.PaintEventArgs, CodeOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim TmPen As Pen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        Dim TmBrush As Brush = TmPen.Brush
        e.Graphics.FillRectangle(TmBrush, -1, -1, sender.Width + 2, sender.Height + 2)
        TmBrush.Dispose()
        TmPen.Dispose()
        TmPen = New Pen(Color.FromArgb(sender.BackColor.R, sender.BackColor.G, sender.BackColor.B))
        TmBrush = TmPen.Brush
        e.Graphics.FillEllipse(TmBrush, 2, 2, sender.Width - 5, sender.Height - 5)
        TmBrush.Dispose()
        TmPen.Dispose()
        TmPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        e.Graphics.DrawEllipse(TmPen, 1, 1, sender.Width - 3, sender.Height - 3)
        TmPen.Dispose()
        Select Case CodeOf
            Case ColorIndex
                ' Do not need any color stuff over here!
        End Select
        e.Graphics.DrawEllipse(frmMain.LineColor, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Guardian.WatermarkColor = TempColor

        Me.Close()
    End Sub

    Private Sub bAccept_Click(sender As System.Object, e As System.EventArgs) Handles bAccept.Click
        On Error Resume Next
        Guardian.WatermarkGenerelt = CHWG.Checked
        Guardian.WatermarkProject = CHWP.Checked
        Guardian.WatermarkText = TXPR.Text

        ' The saved pen is rebuilt from the swatch's BackColor, including its alpha.
        Dim TmPen As Pen = New Pen(Color.FromArgb(PCOA.BackColor.A, PCOA.BackColor.R, PCOA.BackColor.G, PCOA.BackColor.B))

        Guardian.WatermarkColor = TmPen

        ' Without this, FormClosing would put the old pen back after Accept.
        TempColor = Guardian.WatermarkColor

        Guardian.SaveSettings()

        ' The project is marked changed only when the command file exists and the project
        ' watermark is on.
        If IO.File.Exists(Guardian.CommandFileName) = True Then
            If Guardian.WatermarkProject = True Then Guardian.ChangesOf = True
        End If

        ' The indicator on frmMain shows if either watermark flag is on and clears if both are
        ' off.
        Dim TMW As Boolean = False

        If Guardian.WatermarkGenerelt = True Then TMW = True
        If Guardian.WatermarkProject = True Then TMW = True

        If TMW = False Then
            frmMain.PCWRT.Image = Nothing
        ElseIf TMW = True Then
            frmMain.PCWRT.Image = My.Resources.XF02A.ToBitmap()
        End If

        Me.Close()
    End Sub

    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Guardian.WatermarkColor = TempColor
        frmMain.PreventMouse = True
        ' Starts the timer only if it is idle. Me.Close then raises FormClosing, which restores
        ' the color again and restarts the timer anyway.
        If frmMain.TmRelease.Enabled = False Then
            frmMain.TmRelease.Interval = 500
            frmMain.TmRelease.Enabled = True
        End If

        Me.Close()
    End Sub

    Private Sub CHWG_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHWG.CheckedChanged
        On Error Resume Next
        ' The two flags exclude each other, but both may end up unchecked.
        If CHWG.Checked Then CHWP.Checked = False
    End Sub

    Private Sub CHWP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHWP.CheckedChanged
        On Error Resume Next
        If CHWP.Checked Then CHWG.Checked = False
    End Sub

    Private Sub CHCA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHCA.CheckedChanged
        On Error Resume Next
        Select Case CHCA.Checked
            Case True
                ' Guardian is changed at once here, not through Accept.
                Guardian.WatermarkCode = 1
                TXPR.Enabled = False
            Case False
                Guardian.WatermarkCode = 0
                TXPR.Enabled = True
        End Select
    End Sub

    Private Sub bLogo_Click(sender As System.Object, e As System.EventArgs) Handles bLogo.Click
        On Error Resume Next
        ' Disposing the default instance first makes ShowDialog open a fresh frmLogo.
        frmLogo.Dispose()
        frmLogo.ShowDialog()
    End Sub
End Class
