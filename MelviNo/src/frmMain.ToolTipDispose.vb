' Builds and paints a tooltip panel, PTIP, on the main form and handles a few menu options.
' ToolTipGetText reads the entry at Guardian.ToolTipIndex from mLang.ToolTipBase and splits it
' into ToolTipTag and ToolTipText. It then tidies the text and invalidates PTIP, so PTIP_Paint
' redraws the icons, the title, the tag and the body. ToolTipShowHide decides visibility from
' ShowHelpInterface, StateOf and Guardian.SelectedOf. The menu handlers flip their checked state
' and restart the TmTech timer.
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'Required by the Windows Form Designer

    Private Sub PTIP_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PTIP.Paint
        ' On Error Resume Next lets a failing step, such as loading an icon resource, fall through
        ' to the next draw.
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim p As Integer
        Dim xIco As Icon = My.Resources.XB001H
        Dim xBmp As Bitmap = xIco.ToBitmap
        e.Graphics.DrawImage(xBmp, sender.Width - 25, 8)
        xBmp.Dispose()
        xIco.Dispose()
        ' Width / 2 is a Double rounded on assignment, using banker's rounding: a width of 301
        ' gives 150.5, stored as 150. The two bottom icons sit 12 pixels either side of this
        ' midpoint.
        p = sender.Width / 2
        xIco = My.Resources.XI04D
        xBmp = xIco.ToBitmap
        e.Graphics.DrawImage(xBmp, p - 12, sender.Height - 15)
        xBmp.Dispose()
        xIco.Dispose()
        xIco = My.Resources.XI03D
        xBmp = xIco.ToBitmap
        e.Graphics.DrawImage(xBmp, p + 12, sender.Height - 15)
        xBmp.Dispose()
        xIco.Dispose()
        Dim xP As New Pen(Color.FromArgb(84, 156, 0))
        Dim xF As Font
        Dim xFlag As TextFormatFlags
        xF = New Font("Segoe UI", 12, FontStyle.Regular, GraphicsUnit.Point)
        xFlag = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
        Dim xB As Brush = xP.Brush
        ' The title is drawn in green at (5,2) with DrawString, while the tag and body below use
        ' TextRenderer.
        e.Graphics.DrawString(mLang.I10380A, xF, xB, 5, 2)
        xB.Dispose()
        xP.Dispose()
        xF.Dispose()
        xP = New Pen(Color.FromArgb(79, 129, 189))
        xF = New Font("Segoe UI", 9, FontStyle.Underline, GraphicsUnit.Point)
        ' The tag is one underlined line in a 20-pixel band from y=28, as wide as the panel less
        ' 20; EndEllipsis cuts off overflow with an ellipsis.
        TextRenderer.DrawText(e.Graphics, ToolTipTag, xF, New Rectangle(15, 28, CInt(sender.Width - 20), 20), xP.Color, xFlag)
        ' WordBreak is added only for the body, so it wraps inside the box from y=48 down to 22
        ' pixels above the bottom edge.
        xFlag = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.WordBreak
        xP.Dispose()
        xF.Dispose()
        xP = New Pen(Color.FromArgb(80, 80, 80))
        xF = New Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)
        TextRenderer.DrawText(e.Graphics, ToolTipText, xF, New Rectangle(15, 48, sender.Width - 20, sender.Height - 70), xP.Color, xFlag)
        xP.Dispose()
        xF.Dispose()
    End Sub

    Public Sub ToolTipShowHide()
        On Error Resume Next
        ' With help turned off, the panel is hidden whatever the other state.
        If ShowHelpInterface = False Then
            Me.PTIP.Visible = False
            Exit Sub
        End If
        Select Case Me.StateOf
            ' States 5 and 8 always hide the panel.
            Case 5, 8
                Me.PTIP.Visible = False
            Case Else

                Select Case Guardian.SelectedOf
                    ' A selection of -1 shows the panel. The visibility test skips BringToFront
                    ' when the panel is already shown.
                    Case -1
                        If Me.PTIP.Visible = True Then
                            Exit Sub
                        Else
                            Me.PTIP.BringToFront()
                            Me.PTIP.Visible = True
                        End If
                    Case Else
                        If Me.PTIP.Visible = False Then
                            Exit Sub
                        Else
                            Me.PTIP.Visible = False
                        End If
                End Select
        End Select
    End Sub

    Public Sub ToolTipGetText()
        On Error Resume Next
        ' With no tooltip entries, the previous tag and text stay as they are.
        If mLang.ToolTipBase.Count = 0 Then
            Exit Sub
        End If
        Dim tmpvar As String = mLang.ToolTipBase(Guardian.ToolTipIndex)
        ' The tag is the part before "<Value>" and the body is the part after it.
        Dim tmpres() As String = Split(tmpvar, "<Value>")
        Me.ToolTipTag = tmpres(0)
        Me.ToolTipText = tmpres(1)
        Dim pos As Integer = Me.ToolTipText.IndexOf(vbNewLine)
        ' Right(text, Len - pos) keeps everything from the first line break on. For "ab" &
        ' vbNewLine & "cd" (length 6, pos 2), this keeps 4 characters: vbNewLine & "cd". With no
        ' line break, pos is -1 and the whole string is kept.
        Me.ToolTipText = Microsoft.VisualBasic.Right(Me.ToolTipText, CInt(Microsoft.VisualBasic.Len(Me.ToolTipText) - pos))
        ' "<BR>" markers become real line breaks only after the cut above.
        Me.ToolTipText = Replace(Me.ToolTipText, "<BR>", vbNewLine)
        Me.ToolTipText = Replace(Me.ToolTipText, vbTab, " ")
        ' Tabs are already spaces, and each rule makes a single pass. Five spaces become two after
        ' the four-space rule, then one after the two-space rule.
        Me.ToolTipText = Replace(Me.ToolTipText, "    ", " ")
        Me.ToolTipText = Replace(Me.ToolTipText, "   ", " ")
        Me.ToolTipText = Replace(Me.ToolTipText, "  ", " ")
        ' Only one leading space and one trailing space are removed.
        Dim pFirstLetter As String = Microsoft.VisualBasic.Left(Me.ToolTipText, 1)
        Select Case pFirstLetter
            Case " "
                Me.ToolTipText = Microsoft.VisualBasic.Right(Me.ToolTipText, CInt(Microsoft.VisualBasic.Len(Me.ToolTipText) - 1))
            Case Else

        End Select
        Dim pLastLetter As String = Microsoft.VisualBasic.Right(Me.ToolTipText, 1)
        Select Case pLastLetter
            Case " "
                Me.ToolTipText = Microsoft.VisualBasic.Left(Me.ToolTipText, CInt(Microsoft.VisualBasic.Len(Me.ToolTipText) - 1))
            Case Else

        End Select
        ' Invalidate makes PTIP_Paint redraw with the new tag and text.
        Me.PTIP.Invalidate()
    End Sub

    Private Sub DisableImageQualityToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DisableImageQualityToolStripMenuItem.Click
        On Error Resume Next
        ' The toggle is ignored while frmLoad is showing.
        If frmLoad.Visible = True Then
            Exit Sub
        Else
            Select Case DisableImageQualityToolStripMenuItem.Checked
                Case True
                    DisableImageQualityToolStripMenuItem.Checked = False
                Case False
                    DisableImageQualityToolStripMenuItem.Checked = True
            End Select
            Me.TmTech.Interval = 10
            Me.TmTech.Enabled = True
        End If
    End Sub

    Private Sub TransparentBackgroundToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TransparentBackgroundToolStripMenuItem.Click
        On Error Resume Next
        Select Case TransparentBackgroundToolStripMenuItem.Checked
            Case True
                TransparentBackgroundToolStripMenuItem.Checked = False
            Case False
                TransparentBackgroundToolStripMenuItem.Checked = True
        End Select
        ' The new state is copied to the Save As item, both UStyle menus and
        ' Guardian.SaveAsTransparent, so they stay in step.
        Me.SaveAsTransparentToolStripMenuItem.Checked = Me.TransparentBackgroundToolStripMenuItem.Checked
        Me.UStyle1.TransparentBackgroundToolStripMenuItem.Checked = Me.TransparentBackgroundToolStripMenuItem.Checked
        Me.UStyle2.TransparentBackgroundToolStripMenuItem.Checked = Me.TransparentBackgroundToolStripMenuItem.Checked
        Guardian.SaveAsTransparent = Me.TransparentBackgroundToolStripMenuItem.Checked
        ' If the timer is already running, the world is not rebuilt, but the copied state above
        ' still applies.
        If Me.TmTech.Enabled = True Then Exit Sub
        Guardian.CreateWorld(Me.pDRAW, False)
        Me.TmTech.Interval = 30
        Me.TmTech.Enabled = True
    End Sub

    Private Sub GenerateThumbnailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GenerateThumbnailToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the default instance makes ShowDialog open a freshly created form each time.
        frmThumbnail.Dispose()
        frmThumbnail.ShowDialog()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
