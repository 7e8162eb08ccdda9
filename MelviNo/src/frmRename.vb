' Lets the user rename one .xd4 file whose full path the caller puts in FileName before the form
' loads. Enter or the rename button runs TryRename, which cleans the typed name, checks the folder
' for a clash, renames the file and updates the main form when that file is the open one. A rename
' or an unchanged name starts TmUpdate, whose tick closes the form. TmCheck closes the form as
' soon as the main form's PNTM is hidden.
Imports System.Data.OleDb
Imports Cratic
Imports System.IO

Public Class frmRename
    ''' <summary>
    ''' Full path of the file to rename; it must be set before Load runs, because Load and TryRename
    ''' both read it.
    ''' </summary>
    Public FileName As String = ""
    Private Sub frmRename_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint _
Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bRename)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.XE01C.ToBitmap()
        Text = KL0000C
        Label4.Text = KL0000C

        Label37.Text = KL0010C
        bRename.Text = KL0020C
        bClose.Text = KL0030C
        CloseToolStripMenuItem.Text = KL0030C
        Dim BaseName As String = IO.Path.GetFileName(FileName)
        ' Drops the last four characters, the extension, so "Report.xd4" shows as "Report";
        ' TryRename adds ".xd4" back.
        BaseName = Strings.Left(BaseName, Len(BaseName) - 4)
        TXNLF.Text = BaseName
        TXNLF.SelectionLength = 0
        TXNLF.SelectionStart = Len(TXNLF.Text)
        TXNLF.Focus()
        SetAllLabelText(Me, True, "0", "center", "none", 30)
        SetAllMenuContext(CMPL, True)
        Opacity = 1
        TmCheck.Interval = 300
        TmCheck.Enabled = True
    End Sub
    Private Sub frmRename_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next

    End Sub
    Private Sub frmRename_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Takes the main form's OU10 background colour at full opacity and paints a six-pixel
        ' strip across the top edge before the logo and label text are drawn over it.
        Dim pn As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(pn.Brush, -1, -1, Width + 2, 6)
        pn.Dispose()
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        SetAllTextGraphics(Me, e.Graphics)
    End Sub

    Private Sub TmUpdate_Tick(sender As Object, e As EventArgs) Handles TmUpdate.Tick
        On Error Resume Next
        TmUpdate.Enabled = False
        Close()
    End Sub
    ''' <summary>
    ''' Removes \ | : * ? &lt; &gt; and double quotes, turns a slash with spaces around it into " -
    ''' ", collapses doubled spaces and trims one leading and one trailing space. For example,
    ''' "Sales / Q1" becomes "Sales  /  Q1" after both slash passes, then "Sales  -  Q1", then
    ''' "Sales - Q1".
    ''' </summary>
    Private Function SystemCleanFile(StringOf As String)
        On Error Resume Next
        StringOf = Replace(StringOf, "\", "")
        StringOf = Replace(StringOf, "|", "")
        StringOf = Replace(StringOf, ":", "")
        StringOf = Replace(StringOf, "*", "")
        StringOf = Replace(StringOf, "?", "")
        StringOf = Replace(StringOf, "<", "")
        StringOf = Replace(StringOf, ">", "")
        StringOf = Replace(StringOf, """", "")
        StringOf = Replace(StringOf, "ˆ", "_")
        StringOf = Replace(StringOf, "  - ", " - ")
        StringOf = Replace(StringOf, " /", " / ")
        StringOf = Replace(StringOf, "/ ", " / ")
        StringOf = Replace(StringOf, " / ", " - ")
        ' This is a single pass, so three spaces in a row become two.
        StringOf = Replace(StringOf, "  ", " ")
        Dim LeftChar As String = Strings.Left(StringOf, 1)
        Select Case LeftChar
            Case " "
                StringOf = Strings.Right(StringOf, Len(StringOf) - 1)
            Case Else

        End Select
        Dim RightChar As String = Strings.Right(StringOf, 1)
        Select Case RightChar
            Case " "
                StringOf = Strings.Left(StringOf, Len(StringOf) - 1)
            Case Else

        End Select
        Return StringOf
    End Function

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Close()
    End Sub

    ''' <summary>
    ''' Polls every 300 ms, as set in Load, and closes the form once the main form's PNTM is no
    ''' longer visible.
    ''' </summary>
    Private Sub TmCheck_Tick(sender As Object, e As EventArgs) Handles TmCheck.Tick
        On Error Resume Next
        If frmMain.PNTM.Visible = True Then
        Else
            TmCheck.Enabled = False
            Close()
        End If
    End Sub
    Private Sub TryRename()
        On Error Resume Next
        Dim pa As String = Path.GetDirectoryName(FileName) & Path.DirectorySeparatorChar
        ' Collapses the doubled separator produced for a drive root: "C:\" plus "\" gives "C:\\",
        ' which becomes "C:\".
        pa = Replace(pa, "\\", "\")
        Dim cfile As String = pa & SystemCleanFile(TXNLF.Text) & ".xd4"
        Dim NewFileName As String = SystemCleanFile(TXNLF.Text) & ".xd4"
        ' 0 means rename, 1 means the cleaned name equals the current one, 2 means another .xd4
        ' file in the folder already has that name.
        Dim NameState As Integer = 0

        Select Case FileName
            Case pa & NewFileName
                NameState = 1
            Case Else
                ' GetFiles returns full paths built from pa, so they can be compared directly with
                ' pa & NewFileName.
                Dim s() As String = IO.Directory.GetFiles(pa, "*.xd4", IO.SearchOption.TopDirectoryOnly)
                For Each element In s
                    Select Case Strings.Right(UCase(element), 4)
                        Case UCase(".xd4")
                            Select Case element
                                Case pa & NewFileName
                                    NameState = 2
                                    Exit For
                                Case Else
                            End Select
                        Case Else
                    End Select
                Next
        End Select
        Select Case NameState
            Case 0
                Err.Clear()
                ' RenameFile takes only the new name, so the file stays in its folder. A failure
                ' is caught through Err because of On Error Resume Next, and the form stays open.
                My.Computer.FileSystem.RenameFile(FileName, NewFileName)
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, vbExclamation, Guardian.ApplicationTitle)
                    Err.Clear()
                    Exit Sub
                End If
                frmMain.UTemplates1.UpdateContents(False)
                ' When the renamed file is the one currently open, its stored path and short name
                ' are switched to the new name, along with the main window and tray captions.
                Select Case Guardian.CommandFileName
                    Case FileName
                        Guardian.CommandFileName = cfile
                        Dim ShortName As String = IO.Path.GetFileName(Guardian.CommandFileName)
                        ShortName = Strings.Left(ShortName, Len(ShortName) - 0)
                        Guardian.CommandFilePare = ShortName
                        frmMain.OU10.Invalidate()
                        Dim s As String = "CalvaVex Creative Studio" & vbNewLine & "dbase: " & ShortName & "..."
                        frmMain.Text = s
                        frmMain.TrayIcon.Text = s
                    Case Else

                End Select
            ' An unchanged name skips the rename but still closes the form below.
            Case 1
            Case 2
                MsgBox(I10540A, vbExclamation, Guardian.ApplicationTitle)
                Exit Sub
            Case Else
        End Select
        ' TmUpdate's first tick closes the form after 200 ms.
        TmUpdate.Interval = 200
        TmUpdate.Enabled = True
    End Sub
    Private Sub TXNLF_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXNLF.KeyPress
        On Error Resume Next
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TryRename()
        End If
        ' Escape is swallowed without closing the form.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub
    Private Sub bRename_Click(sender As Object, e As EventArgs) Handles bRename.Click
        On Error Resume Next
        TryRename()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Close()
    End Sub

End Class
