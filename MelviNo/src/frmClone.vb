' Edits fourteen on/off clone options that live in frmMain.CloneSettings as one comma-separated
' string of True/False values, with box A at index 0 through box N at index 13. Loading the form
' parses that string into the check boxes, and closing it by any route rebuilds the string, so
' ordinary box changes reach the shared field only on close. Reset and paste overwrite the shared
' string first and then reload the boxes from it. The copy and paste menu items are hidden unless
' Admin.txt exists in the startup folder.
Imports System.IO
Imports MetroFramework

Public Class frmClone

    Private Sub frmClone_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Saving comes first so the shared string matches the boxes however the form was closed;
        ' disabling and re-enabling the main form's timer restarts its countdown, so it fires 500
        ' ms later while PreventMouse is set.
        Call ProfileChange()
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Private Sub frmClone_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        'Color City
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(Me.bReset)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(Me.bClose)

        pLogo.Image = My.Resources.XE01C.ToBitmap
        Me.Text = mLang.CL1020A
        bReset.Text = mLang.CL1010A
        bClose.Text = mLang.CL1011A
        CloseToolStripMenuItem.Text = mLang.CL1011A
        Label4.Text = mLang.I10330A
        UCCCA.Text = mLang.CL1030A
        UCCCB.Text = mLang.CL1040A
        UCCCC.Text = mLang.CL1050A
        UCCCD.Text = mLang.CL1060A
        UCCCE.Text = mLang.CL1070A
        UCCCF.Text = mLang.CL1080A
        UCCCG.Text = mLang.CL1090A
        UCCCH.Text = mLang.CL1100A
        UCCCI.Text = mLang.CL1110A
        UCCCJ.Text = mLang.CL1120A
        UCCCK.Text = mLang.CL1130A
        UCCCL.Text = mLang.CL1140A
        UCCCM.Text = mLang.CL1150A
        UCCCN.Text = mLang.CL1160A

        'Master Key
        If File.Exists(Application.StartupPath & "\Admin.txt") = True Then
        Else
            CopySettingsToolStripMenuItem.Visible = False
            PasteSettingsToolStripMenuItem.Visible = False
            ToolStripMenuItem1.Visible = False
        End If

        Call ProfileSettings()
        Call mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1.0R

    End Sub

    Private Sub frmClone_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        'Top Line
        Dim pn1 As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim br1 As Brush = pn1.Brush
        ' The strip starts one pixel outside the left and top edges and is two pixels wider than
        ' the form, so no gap shows at either side; it takes the main form's OU10 back color at
        ' full opacity.
        e.Graphics.FillRectangle(br1, -1, -1, Me.Width + 2, 6)
        br1.Dispose()
        pn1.Dispose()
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)


    End Sub

    Private Sub ProfileSettings()
        On Error Resume Next
        Dim s() As String
        s = Split(frmMain.CloneSettings, ",")
        ' Each part converts implicitly from text such as "True" to Boolean; if the string has
        ' only 10 parts, the reads for K to N fail, On Error Resume Next skips them, and those
        ' boxes keep their current state.
        UCCCA.Checked = s(0)
        UCCCB.Checked = s(1)
        UCCCC.Checked = s(2)
        UCCCD.Checked = s(3)
        UCCCE.Checked = s(4)
        UCCCF.Checked = s(5)
        UCCCG.Checked = s(6)
        UCCCH.Checked = s(7)
        UCCCI.Checked = s(8)
        UCCCJ.Checked = s(9)
        UCCCK.Checked = s(10)
        UCCCL.Checked = s(11)
        UCCCM.Checked = s(12)
        UCCCN.Checked = s(13)
    End Sub

    Private Sub ProfileChange()
        On Error Resume Next
        ' Joining a Boolean into a string yields "True" or "False", which ProfileSettings parses
        ' back; the A to N order must match its indexes.
        frmMain.CloneSettings = UCCCA.Checked & "," & UCCCB.Checked & "," & UCCCC.Checked & "," & UCCCD.Checked & "," & UCCCE.Checked & "," & UCCCF.Checked & "," & UCCCG.Checked & "," & UCCCH.Checked & "," & UCCCI.Checked & "," & UCCCJ.Checked & "," & UCCCK.Checked & "," & UCCCL.Checked & "," & UCCCM.Checked & "," & UCCCN.Checked
    End Sub

    Private Sub CopySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopySettingsToolStripMenuItem.Click
        On Error Resume Next
        Dim S As String
        ' Same format as ProfileChange, but it goes only to the clipboard and leaves the shared
        ' field unchanged.
        S = UCCCA.Checked & "," & UCCCB.Checked & "," & UCCCC.Checked & "," & UCCCD.Checked & "," & UCCCE.Checked & "," & UCCCF.Checked & "," & UCCCG.Checked & "," & UCCCH.Checked & "," & UCCCI.Checked & "," & UCCCJ.Checked & "," & UCCCK.Checked & "," & UCCCL.Checked & "," & UCCCM.Checked & "," & UCCCN.Checked
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(S)
    End Sub

    Private Sub PasteSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteSettingsToolStripMenuItem.Click
        On Error Resume Next
        Dim S As String
        S = My.Computer.Clipboard.GetText
        ' Clipboard text replaces the shared string as is, and the boxes are then reloaded from
        ' it.
        frmMain.CloneSettings = S
        Call ProfileSettings()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        On Error Resume Next
        ' The shared string is set before the reload because ProfileSettings reads from it rather
        ' than from the boxes.
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        Call ProfileSettings()
    End Sub

    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

End Class
