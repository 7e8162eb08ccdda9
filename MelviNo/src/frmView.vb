Imports System.Drawing.Text

''' <summary>
''' The full-page design view: IMGP shows the whole canvas as Guardian.FullImage renders it. The
''' caller (PTLH) sets IMGP.Image before ShowDialog.
''' </summary>
Public Class frmView
    Private Sub frmView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        ' Disabling then re-enabling restarts the timer, so the 500 ms block on mouse input counts
        ' from this close.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmView_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
        ControlStyles.UserPaint Or _
        ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bUpdate)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        Me.Text = mLang.DE1000A
        bUpdate.Text = mLang.DE1010A
        bClose.Text = mLang.DE1020A
        UpdateImageToolStripMenuItem.Text = mLang.DE1010A
        CloseToolStripMenuItem.Text = mLang.DE1020A
        Rotate180ToolStripMenuItem.Text = mLang.DE1030A
        RotateLeftToolStripMenuItem.Text = mLang.DE1040A
        RotateRightToolStripMenuItem.Text = mLang.DE1050A
        ' A full-page view: the window takes most of the screen it opens on, centred on it.
        Dim AreaOf As Rectangle = Screen.FromControl(frmMain).WorkingArea
        Me.Width = AreaOf.Width * 0.85
        Me.Height = AreaOf.Height * 0.85
        Me.Left = AreaOf.Left + (AreaOf.Width - Me.Width) \ 2
        Me.Top = AreaOf.Top + (AreaOf.Height - Me.Height) \ 2
        mLang.SetAllMenuContext(CMPL, True)
        ' The form starts at Opacity 0 in the designer and only becomes visible here.
        Me.Opacity = 1
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim O As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(O.Brush, -1, -1, Me.Width + 2, 6)
    End Sub
    ''' <summary>
    ''' Renders the canvas again, as PTLH does when it opens the view, so changes made since then
    ''' show.
    ''' </summary>
    Private Sub UpdateImage()
        On Error Resume Next
        IMGP.Image = FullImage(frmMain.pDRAW.Image.Width, frmMain.pDRAW.Image.Height, False, frmMain.CHDE.Checked, False, False)
    End Sub
    ''' <summary>
    ''' Turns the shown picture only; the drawing itself is not changed.
    ''' </summary>
    Private Sub RotateImage(ByVal RotateOf As RotateFlipType)
        On Error Resume Next
        Dim ImageOf As New Bitmap(IMGP.Image)
        ImageOf.RotateFlip(RotateOf)
        IMGP.Image = ImageOf
    End Sub
    Private Sub UpdateImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateImageToolStripMenuItem.Click
        On Error Resume Next
        UpdateImage()
    End Sub
    Private Sub bUpdate_Click(sender As Object, e As EventArgs) Handles bUpdate.Click
        On Error Resume Next
        UpdateImage()
    End Sub
    Private Sub Rotate180ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Rotate180ToolStripMenuItem.Click
        On Error Resume Next
        RotateImage(RotateFlipType.Rotate180FlipNone)
    End Sub
    Private Sub RotateLeftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotateLeftToolStripMenuItem.Click
        On Error Resume Next
        RotateImage(RotateFlipType.Rotate270FlipNone)
    End Sub
    Private Sub RotateRightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotateRightToolStripMenuItem.Click
        On Error Resume Next
        RotateImage(RotateFlipType.Rotate90FlipNone)
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
