' Edits four integer values (BackgroundX, Y, W, H) and the BackgroundAuto flag held on Guardian,
' and rebuilds the drawing on frmMain.pDRAW when they change. On load, UpdateOf(0) copies the
' Guardian values into the text boxes and binds each one to a scroll control. Edits then flow
' through the TextChanged handlers or the checkbox into UpdateOf(1), which writes everything back
' to Guardian and arms TmUpdate. The timer tick calls Guardian.CreateWorld and starts
' frmMain.TmTech. Closing the form sets frmMain.PreventMouse and restarts frmMain.TmRelease.
Imports MetroFramework

Public Class frmGround

    Private Sub frmGround_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' The timer is disabled before the interval is set and then re-enabled, which restarts its
        ' countdown so TmRelease fires 500 ms after this close even if it was already running.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Private Sub frmGround_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' UserPaint with double buffering lets the OnPaint override draw the top strip and logo
        ' without flicker.
        SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        UpdateStyles()
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        Text = mLang.BG1000A
        CloseToolStripMenuItem.Text = mLang.BG1010A
        Label30.Text = mLang.BG1020A
        Label29.Text = mLang.BG1030A
        Label1.Text = mLang.BG1040A
        Label2.Text = mLang.BG1050A
        CHAU.Text = mLang.BG1060A
        bClose.Text = mLang.BG1010A
        Label4.Text = mLang.I10340A
        CHAU.Text = mLang.I10341A
        ' Filling the text boxes here raises their TextChanged handlers and so UpdateOf(1), but
        ' that branch acts only when the form is Visible. During Load it therefore writes nothing
        ' back and does not rebuild the drawing.
        UpdateOf(0)
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Opacity = 1
    End Sub

    ''' <summary>
    ''' CodeOf 0 copies Guardian into the controls, and CodeOf 1 copies the controls into Guardian
    ''' and schedules a rebuild. Any other value does nothing.
    ''' </summary>
    Sub UpdateOf(CodeOf As Integer)
        On Error Resume Next
        Select Case CodeOf
            Case 0

                TXXC.Text = Guardian.BackgroundX
                TXYC.Text = Guardian.BackgroundY
                TXWC.Text = Guardian.BackgroundW
                TXHC.Text = Guardian.BackgroundH
                CHAU.Checked = Guardian.BackgroundAuto

                ' Each scroll control is linked to its text box and capped by the pDRAW size:
                ' width for X and W, height for Y and H. Its position is then set from the text
                ' that was just loaded.
                UOSA.ScrollLinkOf = TXXC
                UOSA.ScrollMaximum(frmMain.pDRAW.Width + 0, 0, 0)
                UOSA.ScrollSet = CSng(TXXC.Text)
                UOSB.ScrollLinkOf = TXYC
                UOSB.ScrollMaximum(frmMain.pDRAW.Height + 0, 0, 0)
                UOSB.ScrollSet = CSng(TXYC.Text)
                UOSC.ScrollLinkOf = TXWC
                UOSC.ScrollMaximum(frmMain.pDRAW.Width, 2, 0)
                UOSC.ScrollSet = CSng(TXWC.Text)
                UOSD.ScrollLinkOf = TXHC
                UOSD.ScrollMaximum(frmMain.pDRAW.Height, 2, 0)
                UOSD.ScrollSet = CSng(TXHC.Text)

            Case 1

                ' Every call rewrites all four values and the flag, not only the field that
                ' changed. Under On Error Resume Next, a CInt that fails on bad text skips that
                ' assignment and leaves the old Guardian value.
                If Visible = True Then

                    Guardian.BackgroundX = CInt(TXXC.Text)
                    Guardian.BackgroundY = CInt(TXYC.Text)
                    Guardian.BackgroundW = CInt(TXWC.Text)
                    Guardian.BackgroundH = CInt(TXHC.Text)
                    Guardian.BackgroundAuto = CHAU.Checked

                    ' The timer is armed only when it is idle. Several edits within the 10 ms
                    ' window, such as quick keystrokes, therefore collapse into a single rebuild
                    ' on the next tick.
                    If TmUpdate.Enabled = False Then
                        TmUpdate.Interval = 10
                        TmUpdate.Enabled = True
                    End If

                End If

        End Select
    End Sub

    Private Sub TmUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles TmUpdate.Tick
        On Error Resume Next
        ' The timer is switched off first so each arming produces exactly one CreateWorld call.
        TmUpdate.Enabled = False
        Guardian.ChangesOf = True
        Guardian.CreateWorld(frmMain.pDRAW, True)
        If frmMain.TmTech.Enabled = False Then
            frmMain.TmTech.Interval = 10
            frmMain.TmTech.Enabled = True
        End If
    End Sub

    Private Sub TXXC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXXC.KeyPress
        On Error Resume Next
        ' NumbersOnly decides whether the key is blocked. Enter and Escape are then always
        ' swallowed, whatever NumbersOnly returned.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = vbCr Then e.Handled = True : Exit Sub
        If e.KeyChar = ChrW(27) Then e.Handled = True : Exit Sub
    End Sub

    Private Sub TXYC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXYC.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = vbCr Then e.Handled = True : Exit Sub
        If e.KeyChar = ChrW(27) Then e.Handled = True : Exit Sub
    End Sub

    Private Sub TXWC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXWC.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = vbCr Then e.Handled = True : Exit Sub
        If e.KeyChar = ChrW(27) Then e.Handled = True : Exit Sub
    End Sub

    Private Sub TXHC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXHC.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = vbCr Then e.Handled = True : Exit Sub
        If e.KeyChar = ChrW(27) Then e.Handled = True : Exit Sub
    End Sub

    Private Sub TXXC_TextChanged(sender As Object, e As System.EventArgs) Handles TXXC.TextChanged
        On Error Resume Next
        ' An empty box exits at once, so clearing a field mid-edit neither moves the scroll
        ' control nor writes to Guardian. Only text that frmMain.CheckValue accepts goes on to the
        ' scroll control and UpdateOf(1).
        Select Case sender.Text
            Case Is = "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case Is = True
                UOSA.ScrollSet = CSng(sender.Text)
                UpdateOf(1)
        End Select
    End Sub

    Private Sub TXYC_TextChanged(sender As Object, e As System.EventArgs) Handles TXYC.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case Is = "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case Is = True
                UOSB.ScrollSet = CSng(sender.Text)
                UpdateOf(1)
        End Select
    End Sub

    Private Sub TXWC_TextChanged(sender As Object, e As System.EventArgs) Handles TXWC.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case Is = "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case Is = True
                UOSC.ScrollSet = CSng(sender.Text)
                UpdateOf(1)
        End Select
    End Sub

    Private Sub TXHC_TextChanged(sender As Object, e As System.EventArgs) Handles TXHC.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case Is = "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case Is = True
                UOSD.ScrollSet = CSng(sender.Text)
                UpdateOf(1)
        End Select
    End Sub

    ''' <summary>
    ''' Closing from the menu or the button both pass through frmGround_FormClosing.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Close()
    End Sub

    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Close()
    End Sub

    Private Sub frmGround_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' A 6-pixel strip in OU10's back colour, forced to full alpha, is filled across the top. It
    ''' starts at -1 and spans Width + 2 so no edge pixel is left unpainted. The logo is then drawn
    ''' offset by 1 to the right and 4 down from pLogo's position.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim UXx As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim UXb As Brush = UXx.Brush
        e.Graphics.FillRectangle(UXb, -1, -1, Width + 2, 6)
        UXb.Dispose()
        UXx.Dispose()
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
    End Sub

    ''' <summary>
    ''' Toggling the checkbox goes through the same write-back and delayed rebuild as a text edit.
    ''' </summary>
    Private Sub CHAU_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHAU.CheckedChanged
        On Error Resume Next
        UpdateOf(1)
    End Sub
End Class
