Imports System.Drawing.Text

''' <summary>
''' Admin tool "Generate Thumbnail": makes the project's ThumbnailImage (the template browser's
''' tile) and PreviewImage (the picture frmPreview and the Studio Viewer show) from the canvas
''' with Guardian.ImageThumbnailString, and on Accept keeps them in ThumbnailImageOf and
''' PreviewImageOf, which SaveLibrary writes into the .xd4.
''' </summary>
Public Class frmThumbnail
    Private ThumbnailString As String = ""
    Private PreviewString As String = ""

    Private Sub frmThumbnail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmThumbnail_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
        ControlStyles.UserPaint Or _
        ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bGenerate)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        ToolStripProfessionalOf.ApplyThemeComboBox(COPL)
        pLogo.Image = My.Resources.Resources.XE01C.ToBitmap
        ' The preview is drawn twice the thumbnail's size unless ImageThumbnailString has its own
        ' factor for the canvas width.
        COPL.SelectedIndex = 1
        GenerateThumbnail()
        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim O As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(O.Brush, -1, -1, Me.Width + 2, 6)
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
    End Sub
    ''' <summary>
    ''' Renders both pictures from the canvas at its current size and shows them with their
    ''' pixel sizes.
    ''' </summary>
    Private Sub GenerateThumbnail()
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim WidthOf As Integer = frmMain.pDRAW.Width, HeightOf As Integer = frmMain.pDRAW.Height
        ThumbnailString = ImageThumbnailString(WidthOf, HeightOf)
        PreviewString = ImageThumbnailString(WidthOf, HeightOf, Val(COPL.Text))
        PTHB.Image = ImageSetStream(ThumbnailString, 0, 0, False)
        PPRV.Image = ImageSetStream(PreviewString, 0, 0, False)
        Label37.Text = "Thumbnail Image (" & PTHB.Image.Width & " x " & PTHB.Image.Height & ")"
        Label38.Text = "Preview Image (" & PPRV.Image.Width & " x " & PPRV.Image.Height & ")"
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub bGenerate_Click(sender As Object, e As EventArgs) Handles bGenerate.Click
        On Error Resume Next
        GenerateThumbnail()
    End Sub
    Private Sub bAccept_Click(sender As Object, e As EventArgs) Handles bAccept.Click
        On Error Resume Next
        ThumbnailImageOf = ThumbnailString
        PreviewImageOf = PreviewString
        ' The pictures belong to the project, so keeping them is a change to save.
        ChangesOf = True
        Me.Close()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
