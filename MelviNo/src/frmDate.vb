''' <summary>
''' A themed dialog for picking a date in the calendar control MCAL; on accept, the chosen day is
''' written as short-date text into frmText.TXOB at its caret, replacing any selected text, and the
''' dialog closes. Load applies the theme and localized captions, and OnPaint draws a thin top strip
''' in frmMain.OU10's back color. Every handler uses On Error Resume Next, so a failing step is
''' skipped silently and the next one still runs. Closing through the button or the menu inserts
''' nothing.
''' </summary>
Public Class frmDate
    Private Sub frmDate_Load(sender As Object, e As EventArgs) _
    Handles MyBase.Load
        On Error Resume Next
        ' User painting with double buffering keeps the strip drawn in OnPaint from flickering.
        Me.SetStyle(ControlStyles.UserPaint Or
                        ControlStyles.AllPaintingInWmPaint Or
                        ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(Me.bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(Me.bClose)
        Me.Text = mLang.S10035B
        CloseToolStripMenuItem.Text = mLang.FR1020A
        Me.bAccept.Text = mLang.FR1010A
        Me.bClose.Text = mLang.FR1020A
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        ' 100 / 100 is 1.0, which makes the form fully opaque.
        Me.Opacity = 100 / 100
    End Sub
    Private Sub frmDate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Resize
        On Error Resume Next
    End Sub
    Private Sub frmDate_Paint(sender As Object, e As PaintEventArgs) _
    Handles Me.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        Dim G As Graphics = e.Graphics
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Alpha is forced to 255 so the strip stays opaque whatever alpha the source color has.
        Dim TOP As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim TOPB As Brush = TOP.Brush
        ' The rectangle spans y = -1 to 4, so 5 rows show; the extra pixel on each side hides the
        ' edges.
        G.FillRectangle(TOPB, -1, -1, Me.Width + 2, 6)
        TOPB.Dispose()
        TOP.Dispose()
    End Sub
    Private Sub MCAL_DateChanged(sender As Object, e As DateRangeEventArgs) _
        Handles MCAL.DateChanged
        On Error Resume Next
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) _
        Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub bAccept_Click(sender As Object, e As EventArgs) _
        Handles bAccept.Click
        On Error Resume Next
        Dim fDate As Date = New Date
        ' SelectionStart is the first day of the selected range, so in a multi-day selection only
        ' that day is used.
        fDate = Me.MCAL.SelectionStart
        frmText.TXOB.SelectedText = fDate.ToShortDateString
        Me.Close()
    End Sub
End Class
