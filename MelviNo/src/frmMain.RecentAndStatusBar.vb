' Handles the main form's recent-files menu, its bottom status strip and a repeating timer that
' either shows frmNag or starts an update check. PREF opens the CMRF menu with its top-right
' corner at the cursor. A clicked entry either opens the folder of Guardian.CommandFileName in
' Explorer or passes the text after its first space to Guardian.RecentLoad. PBUI repaints its
' status text and recoloured icons through InfoDraw on each Paint, and the PM*B panels draw their
' child lines through DrawMenuLines. Most handlers use On Error Resume Next, so a failing
' statement is skipped and the rest still runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Adds an ellipsis unless one appears anywhere in the text, so "Open" becomes "Open..." while
    ''' "Save...as" comes back unchanged.
    ''' </summary>
    Public Function ToolTextCorrect(ByVal StringOf As String)
        On Error Resume Next
        If StringOf.Contains("...") Then
        Else
            StringOf = StringOf & "..."
        End If
        Return StringOf
    End Function

    ''' <summary>
    ''' Custom tooltip drawing and sizing are both delegated to Guardian, which receives the
    ''' tooltip's own text.
    ''' </summary>
    Private Sub BlockTip_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        Call Guardian.TopTipDraw(sender, e, e.ToolTipText)
    End Sub

    Private Sub BlockTip_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        Call Guardian.TopTipPopup(sender, e)
    End Sub

    ''' <summary>
    ''' Menu entries carry a leading token and a space before the path, so only the part after the
    ''' first space is loaded. For "2 D:\work\plan", IndexOf gives 1, iCounter is 2, and Right takes
    ''' 14 - 2 = 12 characters, "D:\work\plan". Text with no space gives iCounter 0 and is used
    ''' whole.
    ''' </summary>
    Private Sub CMRF_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMRF.ItemClicked
        On Error Resume Next
        Dim strValue As String = e.ClickedItem.Text
        Dim iCounter As Integer = strValue.IndexOf(" ") + 1
        Dim sString As String = Strings.Right(strValue, Len(strValue) - iCounter)
        Select Case e.ClickedItem.Bounds.Y
            Case Is >= 0
        End Select
        ' Cases are tried in order: empty text does nothing, text equal to mLang.I10000A opens the
        ' base folder, and any other entry is loaded as a recent file.
        Select Case strValue
            Case Is = "" : Exit Sub
            Case Is = mLang.I10000A : Call OpenBaseLocation()
            Case Else : Call Guardian.RecentLoad(sString)
        End Select
    End Sub

    ''' <summary>
    ''' Takes the directory part of Guardian.CommandFileName, ensures it ends with a backslash, and
    ''' opens Explorer on it when it exists. An empty directory part, as for a bare file name,
    ''' leaves the method with nothing done.
    ''' </summary>
    Public Sub OpenBaseLocation()
        Dim YN As Boolean = True
        On Error Resume Next
        Dim FolderPath As String = IO.Path.GetDirectoryName(Guardian.CommandFileName)
        If FolderPath = "" Then
        Else
            Dim LastChar As String = Strings.Right(FolderPath, 1)
            If LastChar = "\" Then
            Else
                FolderPath = FolderPath & "\"
            End If
            If IO.Directory.Exists(FolderPath) = YN Then
                System.Diagnostics.Process.Start("explorer.exe", FolderPath)
            Else
                ' When no directory exists at that path, Explorer is still opened if a file exists
                ' there.
                If IO.File.Exists(FolderPath) = YN Then
                    System.Diagnostics.Process.Start("explorer.exe", FolderPath)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A second click while the menu is already showing is ignored, so the menu is not moved under
    ''' the cursor again.
    ''' </summary>
    Private Sub PREF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PREF.Click
        On Error Resume Next
        If CMRF.Visible = True Then Exit Sub
        CMRF.Show()
        ' Subtracting the menu width places its right edge at the cursor, so it opens to the left
        ' of the pointer.
        CMRF.Left = Cursor.Position.X - CMRF.Width
        CMRF.Top = Cursor.Position.Y
    End Sub

    ''' <summary>
    ''' Opening and VisibleChanged repeat PREF's placement, so the menu lands at the cursor however
    ''' it is shown; sender is late bound to the menu.
    ''' </summary>
    Private Sub CMRF_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMRF.Opening
        On Error Resume Next
        sender.Left = Cursor.Position.X - sender.Width
        sender.Top = Cursor.Position.Y
    End Sub

    Private Sub CMRF_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMRF.VisibleChanged
        On Error Resume Next
        sender.Left = Cursor.Position.X - sender.Width
        sender.Top = Cursor.Position.Y
    End Sub

    ''' <summary>
    ''' The nag path runs only when ApplicationProvide is 0, AccountShow is set and AccountCount
    ''' exceeds 2; every other case falls through to the update check.
    ''' </summary>
    Private Sub TmLive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmLive.Tick
        Dim YN As Boolean = True
        On Error Resume Next
        If Guardian.ApplicationProvide = 0 Then
            If Guardian.AccountShow = YN Then
                Select Case Guardian.AccountCount
                    Case Is > 2
                        Select Case OpenDialogCheck()
                            Case Is = True
                                ' Disabling and re-enabling the timer restarts its countdown, here
                                ' retrying after 8 seconds while another dialog is open.
                                TmLive.Enabled = False
                                TmLive.Interval = 8000
                                TmLive.Enabled = True
                            Case Is = False
                                ' An frmNag that is already visible ends the tick without changing
                                ' the timer.
                                If frmNag.Visible = True Then Exit Sub
                                Select Case pDRAW.Focused
                                    Case Is = YN
                                        ' frmNag is shown modally only while the drawing surface
                                        ' pDRAW has focus; the count is reset and PreventMouse is
                                        ' set first. Without focus, the check is retried after 3
                                        ' seconds.
                                        TmLive.Enabled = False
                                        Guardian.AccountCount = 0
                                        PreventMouse = True
                                        frmNag.Dispose()
                                        frmNag.ShowDialog()
                                    Case Else
                                        TmLive.Enabled = False
                                        TmLive.Interval = 3000
                                        TmLive.Enabled = True
                                End Select
                        End Select
                        Exit Sub
                End Select
            End If
        End If
        ' The timer is stopped before the update check, and no check starts if the listener
        ' reports one already in progress. AutoCheckForUpdates selects LiveUpdateCheck(False);
        ' otherwise LiveUpdateOpen is called.
        TmLive.Enabled = False
        Dim Listener As New cLive : If Listener.LiveUpdateWorking = True Then Exit Sub
        Select Case Guardian.AutoCheckForUpdates
            Case Is = YN : Call Listener.LiveUpdateCheck(False)
            Case Is = False : Call Listener.LiveUpdateOpen()
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the drawing surface is disabled, PreventMouse is set, PNTM is visible or
    ''' any listed form is visible. Each condition is tested with no early exit, and any one is
    ''' enough; TmLive uses this to put off frmNag.
    ''' </summary>
    Private Function OpenDialogCheck()
        Dim YN As Boolean = True
        On Error Resume Next
        Dim Returned As Boolean = False
        If pDRAW.Enabled = False Then Returned = True
        If PreventMouse = YN Then Returned = True
        If PNTM.Visible = YN Then Returned = True
        If frmOptions.Visible = YN Then Returned = True
        If frmRegistered.Visible = YN Then Returned = True
        If frmAbout.Visible = YN Then Returned = True
        If frmCalendar.Visible = YN Then Returned = True
        If frmClone.Visible = YN Then Returned = True
        If frmPaper.Visible = YN Then Returned = True
        If frmFilter.Visible = YN Then Returned = True
        If frmText.Visible = YN Then Returned = True
        If frmGround.Visible = YN Then Returned = True
        If frmImage.Visible = YN Then Returned = True
        If frmLoad.Visible = YN Then Returned = True
        If frmModify.Visible = YN Then Returned = True
        If frmPaper.Visible = YN Then Returned = True
        If frmRename.Visible = YN Then Returned = True
        If frmTextArt.Visible = YN Then Returned = True
        If frmView.Visible = YN Then Returned = True
        If frmWatermark.Visible = YN Then Returned = True
        If frmSurround.Visible = YN Then Returned = True
        If frmTextMap.Visible = YN Then Returned = True
        If frmName.Visible = YN Then Returned = True
        If frmClipart.Visible = YN Then Returned = True
        If frmWizard.Visible = YN Then Returned = True
        Return Returned
    End Function

    ''' <summary>
    ''' Fills the whole control with OU10's back colour at full opacity, then draws white Segoe UI
    ''' text in one row 6 pixels down. Four items sit at fixed left offsets (50, 150, 250, 350), and
    ''' the rest are anchored to the right edge. At a width of 1000, for example, InfoC_Block starts
    ''' at 615 and InfoF_Block at 949.
    ''' </summary>
    Private Sub InfoDraw(ByVal Obj As Object, ByVal g As Graphics)
        On Error Resume Next
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim BrushColor As New Pen(Color.FromArgb(OU10.BackColor.R, OU10.BackColor.G, OU10.BackColor.B))
        ' Starting at -1 and adding 1 to each size covers the edge pixels.
        g.FillRectangle(BrushColor.Brush, -1, -1, Obj.Width + 1, Obj.Height + 1)
        Dim fontBrush As New Pen(Color.FromArgb(255, 255, 255))
        Dim fontObj As New Font("Segoe UI", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        Dim HT As Integer = 6
        g.DrawString(InfoA_Block, fontObj, fontBrush.Brush, 50, HT)
        Dim ImgBrush As New Pen(Color.FromArgb(255, 255, 255, 255))
        ' Each icon is converted to a bitmap and tinted with the white pen by
        ' Guardian.ImageAdjustColor before drawing. The previous bitmap is disposed before ImgDraw
        ' is reassigned.
        Dim ImgDraw As Bitmap = IconBitmap(My.Resources.LO03X) : Call Guardian.ImageAdjustColor(ImgDraw, ImgBrush, True)
        g.DrawImage(ImgDraw, 134, HT)
        g.DrawString(InfoB_Block, fontObj, fontBrush.Brush, 150, HT)
        g.DrawString(PISC.Text, fontObj, fontBrush.Brush, 250, HT)
        g.DrawString(Guardian.StructureSize, fontObj, fontBrush.Brush, 350, HT)
        ' Only in state 8 are the edit index and code ("index/codec") and InfoH_Block added; an
        ' index of -1 leaves out just the index text.
        Select Case StateOf
            Case Is = 8
                If DrawingEditIndex = -1 Then
                Else
                    g.DrawString(DrawingEditIndex & "/" & DrawingEditCode & "c", fontObj, fontBrush.Brush, Obj.Width - 551, HT)
                End If
                g.DrawString(InfoH_Block, fontObj, fontBrush.Brush, Obj.Width - 501, HT)
        End Select
        ImgDraw.Dispose()
        ImgDraw = IconBitmap(My.Resources.LO02X) : Call Guardian.ImageAdjustColor(ImgDraw, ImgBrush, True)
        g.DrawImage(ImgDraw, Obj.Width - 401, HT)
        g.DrawString(InfoC_Block, fontObj, fontBrush.Brush, Obj.Width - 385, HT)
        ImgDraw.Dispose()
        ImgDraw = IconBitmap(My.Resources.LO01X) : Call Guardian.ImageAdjustColor(ImgDraw, ImgBrush, True)
        g.DrawImage(ImgDraw, Obj.Width - 301, HT)
        g.DrawString(InfoD_Block, fontObj, fontBrush.Brush, Obj.Width - 285, HT)
        g.DrawString(InfoE_Block, fontObj, fontBrush.Brush, Obj.Width - 151, HT)
        g.DrawString(InfoF_Block, fontObj, fontBrush.Brush, Obj.Width - 51, HT)
        ImgDraw.Dispose()
        ImgBrush.Dispose()
        fontObj.Dispose()
        fontBrush.Dispose()
        BrushColor.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the icon's bitmap into a new Bitmap that the caller owns and must dispose. The Using
    ''' block disposes the passed icon, so callers should hand over an icon they no longer need.
    ''' </summary>
    Private Function IconBitmap(ByVal Ico As Icon) As Bitmap
        Using Ico
            Using Src As Bitmap = Ico.ToBitmap
                Return New Bitmap(Src)
            End Using
        End Using
    End Function

    Private Sub PBUI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBUI.Click
        On Error Resume Next
    End Sub

    Private Sub PBUI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBUI.MouseDown
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Mouse movement over the status strip is routed to the shared cursor handling.
    ''' </summary>
    Private Sub PBUI_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBUI.MouseMove
        On Error Resume Next
        Call CursorsHandle(sender, e)
    End Sub

    Private Sub PBUI_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBUI.Paint
        On Error Resume Next
        Call InfoDraw(sender, e.Graphics)
    End Sub

    ''' <summary>
    ''' Assigns the given cursor to the drawing surface pDRAW.
    ''' </summary>
    Public Sub CursorsSetup(ByVal CursorOf As Cursor)
        On Error Resume Next
        Select Case CursorOf
            Case Is = pDRAW.Cursor
        End Select
        pDRAW.Cursor = CursorOf
    End Sub

    ''' <summary>
    ''' Each menu panel hands its child controls to DrawMenuLines, which draws onto the panel's own
    ''' Graphics during Paint.
    ''' </summary>
    Private Sub PM1B_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PM1B.Paint
        On Error Resume Next
        Dim paintBrush As New Pen(Color.FromArgb(sender.BackColor.R - 10, sender.BackColor.G - 10, sender.BackColor.B - 10))
        Call DrawMenuLines(sender, e.Graphics, PM1C)
        Call DrawMenuLines(sender, e.Graphics, PM1D)
        Call DrawMenuLines(sender, e.Graphics, PM1E)
        Call DrawMenuLines(sender, e.Graphics, PM1F)
        Call DrawMenuLines(sender, e.Graphics, PM1G)
        paintBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as PM1B, for the PM2 child controls.
    ''' </summary>
    Private Sub PM2B_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PM2B.Paint
        On Error Resume Next
        Dim paintBrush As New Pen(Color.FromArgb(sender.BackColor.R - 10, sender.BackColor.G - 10, sender.BackColor.B - 10))
        Call DrawMenuLines(sender, e.Graphics, PM2D)
        Call DrawMenuLines(sender, e.Graphics, PM2E)
        Call DrawMenuLines(sender, e.Graphics, PM2C)
        Call DrawMenuLines(sender, e.Graphics, PM2F)
        Call DrawMenuLines(sender, e.Graphics, PM2G)
        paintBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern for the six PM3 child controls.
    ''' </summary>
    Private Sub PM3B_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PM3B.Paint
        On Error Resume Next
        Dim paintBrush As New Pen(Color.FromArgb(sender.BackColor.R - 10, sender.BackColor.G - 10, sender.BackColor.B - 10))
        Call DrawMenuLines(sender, e.Graphics, PM3F)
        Call DrawMenuLines(sender, e.Graphics, PM3E)
        Call DrawMenuLines(sender, e.Graphics, PM3C)
        Call DrawMenuLines(sender, e.Graphics, PM3D)
        Call DrawMenuLines(sender, e.Graphics, PM3G)
        Call DrawMenuLines(sender, e.Graphics, PM3H)
        paintBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern for the six PM4 child controls.
    ''' </summary>
    Private Sub PM4B_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PM4B.Paint
        On Error Resume Next
        Dim paintBrush As New Pen(Color.FromArgb(sender.BackColor.R - 10, sender.BackColor.G - 10, sender.BackColor.B - 10))
        Call DrawMenuLines(sender, e.Graphics, PM4C)
        Call DrawMenuLines(sender, e.Graphics, PM4E)
        Call DrawMenuLines(sender, e.Graphics, PM4D)
        Call DrawMenuLines(sender, e.Graphics, PM4F)
        Call DrawMenuLines(sender, e.Graphics, PM4G)
        Call DrawMenuLines(sender, e.Graphics, PM4H)
        paintBrush.Dispose()
    End Sub
End Class
