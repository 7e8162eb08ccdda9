' Renames the currently selected shape in a small themed dialog. On load it takes its text from
' mLang and fills the text box with frmMain.CustomShapeName, or with a default label when that
' name is "0". Enter or the Rename button passes the text to ObjectChange for SelectedOf under
' code 43, sets ChangesOf and closes the dialog. Every close, whatever the cause, sets
' frmMain.PreventMouse and restarts frmMain.TmRelease.
Imports System.Drawing.Text

Public Class frmName
    Private Sub frmName_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        ' Disabling the timer before setting it again restarts a countdown that is already
        ' running, so TmRelease fires 500 ms after this close.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmName_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
        ControlStyles.UserPaint Or _
        ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bRename)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.Resources.XE01C.ToBitmap
        Me.Text = mLang.RE1000A
        Label4.Text = Me.Text
        Label37.Text = mLang.RE1010A
        bRename.Text = mLang.RE1020A
        bClose.Text = mLang.RE1030A
        CloseToolStripMenuItem.Text = mLang.RE1030A
        Label5.Text = mLang.I10360A
        ' "0" marks a shape with no custom name, and the default label shows the index one-based;
        ' for example, SelectedOf 2 gives the label followed by " 3".
        Select Case frmMain.CustomShapeName
            Case "0"
                TXSA.Text = mLang.SH1040A & " " & SelectedOf + 1
            Case Else
                TXSA.Text = frmMain.CustomShapeName
        End Select
        ' With the caret at the end and nothing selected, typing adds to the name instead of
        ' replacing it.
        TXSA.SelectionLength = 0
        TXSA.SelectionStart = Len(TXSA.Text)
        TXSA.Focus()
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub
    Private Sub frmName_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next

    End Sub
    Private Sub frmName_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' The colour is OU10's back colour with alpha forced to 255, so the band is opaque; it
        ' runs from -1 to Width+1 so it also covers the edges.
        Dim O As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim OB As Brush = O.Brush
        e.Graphics.FillRectangle(OB, -1, -1, Me.Width + 2, 6)
        OB.Dispose()
        O.Dispose()
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub
    Private Sub TXSA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXSA.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            RenameShape()
            e.Handled = True
        End If
        ' Escape is only swallowed here; it does not close the dialog.
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
        End If
    End Sub
    Private Sub RenameShape()
        On Error Resume Next
        ' Empty text is stored as "0", the same marker Load treats as no name, so clearing the box
        ' brings back the default label.
        Select Case TXSA.Text
            Case ""
                ObjectChange(SelectedOf, 43, "0", True)
            Case Else
                ObjectChange(SelectedOf, 43, TXSA.Text, True)
        End Select
        ChangesOf = True
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub bRename_Click(sender As Object, e As EventArgs) Handles bRename.Click
        On Error Resume Next
        RenameShape()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
