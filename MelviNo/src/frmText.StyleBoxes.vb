' Paints and handles clicks on the text window's formatting picker boxes, and routes the find and
' replace menu commands. Shared state lives on frmMain: TextAlignOf and TextMethods pick which
' alignment box and which numbered style box get a ring in StyleColor, and four booleans record
' whether Bold, Italic, Underline and Strikeout are on. Click handlers change that state, then
' invalidate boxes so their Paint handlers redraw through DrawTextAlign, DrawTextStyle or
' DrawTextBody. Style toggles also go through ChangeFont, which rebuilds frmMain.TextStyle from
' the booleans and arms TmUpdate. The find commands open frmFind when no search or replace text is
' held, and otherwise call SearchOfText.
Imports System.Windows

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Paints one alignment box: a StyleColor ring when IndexOf equals frmMain.TextAlignOf, then
    ''' the icon for that index. The shared Paint handlers below call it with fixed indices 0 to 5.
    ''' </summary>
    Public Shared Sub DrawTextAlign(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal IndexOf As Integer)
        ' sender is late-bound, so Width and Height are resolved at run time; a failing statement
        ' is skipped and painting goes on.
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim W As Integer = sender.Width
        Dim H As Integer = sender.Height
        Dim B As New Pen(Color.FromArgb(frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B), 2)
        ' The Case value is read from frmMain on each paint, so only the box whose index matches
        ' the current TextAlignOf gets the ring.
        Select Case IndexOf
            Case frmMain.TextAlignOf
                B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                ' Inset by 1 and shrunk by 3 so the 2-pixel pen stays inside the control: on a
                ' 24x24 box the ellipse runs from (1,1) at 21x21, and its outer edge ends at pixel
                ' 23.
                e.Graphics.DrawEllipse(B, 1, 1, sender.Width - 3, sender.Height - 3)
        End Select
        ' Each index maps to a fixed icon resource, drawn at (3,3) so it sits inside the ring.
        Select Case IndexOf
            Case 0
                e.Graphics.DrawImage(My.Resources.XT01T.ToBitmap, 3, 3)
            Case 1
                e.Graphics.DrawImage(My.Resources.XT05T.ToBitmap, 3, 3)
            Case 2
                e.Graphics.DrawImage(My.Resources.XT03T.ToBitmap, 3, 3)
            Case 3
                e.Graphics.DrawImage(My.Resources.XT02T.ToBitmap, 3, 3)
            Case 4
                e.Graphics.DrawImage(My.Resources.XT01T.ToBitmap, 3, 3)
            Case 5
                e.Graphics.DrawImage(My.Resources.XT04T.ToBitmap, 3, 3)
        End Select
    End Sub
    ''' <summary>
    ''' The index passed here must equal the value stored in frmMain.TextAlignOf for this box to
    ''' show as selected.
    ''' </summary>
    Private Sub PTAA_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAA.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 0)
    End Sub
    Private Sub PTAB_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAB.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 1)
    End Sub
    Private Sub PTAC_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAC.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 2)
    End Sub
    Private Sub PTAD_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAD.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 3)
    End Sub
    Private Sub PTAE_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAE.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 4)
    End Sub
    Private Sub PTAF_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTAF.Paint
        On Error Resume Next
        DrawTextAlign(sender, e, 5)
    End Sub
    ''' <summary>
    ''' Invalidates all fifteen picker boxes so that each Paint handler redraws against the current
    ''' frmMain state after any selection change.
    ''' </summary>
    Private Sub GraphicsInvalidate()
        On Error Resume Next
        PTAA.Invalidate()
        PTAB.Invalidate()
        PTAC.Invalidate()
        PTAD.Invalidate()
        PTAE.Invalidate()
        PTAF.Invalidate()
        PTSA.Invalidate()
        PTSB.Invalidate()
        PTSC.Invalidate()
        PTSD.Invalidate()
        PTSE.Invalidate()
        PTTA.Invalidate()
        PTTB.Invalidate()
        PTTC.Invalidate()
        PTTD.Invalidate()
    End Sub
    ''' <summary>
    ''' A left click selects style 0: it stores the choice, repaints this window's boxes, then has
    ''' frmMain redraw and run UpdateOf(1). Other buttons do nothing.
    ''' </summary>
    Private Sub PTSA_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTSA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextMethods = 0
                GraphicsInvalidate()
                frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
    Private Sub PTSB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTSB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextMethods = 1
                GraphicsInvalidate()
                frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
    Private Sub PTSC_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTSC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextMethods = 2
                GraphicsInvalidate()
                frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
    Private Sub PTSD_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTSD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextMethods = 3
                GraphicsInvalidate()
                frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
    Private Sub PTSE_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTSE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextMethods = 4
                frmMain.GraphicsUpdate()
                GraphicsInvalidate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
    ''' <summary>
    ''' Paints one numbered style box: a StyleColor ring when IndexOf equals frmMain.TextMethods,
    ''' then the box's number as centred bold text in dark grey.
    ''' </summary>
    Public Shared Sub DrawTextStyle(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal IndexOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim W As Integer = sender.Width
        Dim H As Integer = sender.Height
        Dim B As New Pen(Color.FromArgb(frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B), 2)
        Select Case IndexOf
            Case frmMain.TextMethods
                B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                e.Graphics.DrawEllipse(B, 1, 1, sender.Width - 3, sender.Height - 3)
        End Select
        Dim F As New Pen(Color.FromArgb(51, 51, 51))
        ' Centred both ways, with & shown literally rather than as a mnemonic, and cut with an
        ' ellipsis if the box is too narrow.
        Dim FF As Windows.Forms.TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim FN As New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point)
        ' The label is one-based: IndexOf 0 shows "1" and IndexOf 4 shows "5".
        TextRenderer.DrawText(e.Graphics, CStr(IndexOf + 1), FN, New Rectangle(1, 1, sender.Width - 1, sender.Height - 1), F.Color, FF)
    End Sub

    Private Sub PTSA_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTSA.Paint
        On Error Resume Next
        DrawTextStyle(sender, e, 0)
    End Sub
    Private Sub PTSB_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTSB.Paint
        On Error Resume Next
        DrawTextStyle(sender, e, 1)
    End Sub
    Private Sub PTSC_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTSC.Paint
        On Error Resume Next
        DrawTextStyle(sender, e, 2)
    End Sub
    Private Sub PTSD_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTSD.Paint
        On Error Resume Next
        DrawTextStyle(sender, e, 3)
    End Sub
    Private Sub PTSE_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTSE.Paint
        On Error Resume Next
        DrawTextStyle(sender, e, 4)
    End Sub

    ''' <summary>
    ''' A left click flips frmMain.TextBold. Case XT matches True, and Case Else catches False, so
    ''' the flag always ends up inverted. ChangeFont then rebuilds the combined style.
    ''' </summary>
    Private Sub PTTA_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTTA.MouseDown
        Dim XT As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case frmMain.TextBold
                    Case XT
                        frmMain.TextBold = False
                    Case Else
                        frmMain.TextBold = True
                End Select
                ChangeFont()
        End Select
    End Sub
    Private Sub PTTB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTTB.MouseDown
        Dim XT As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case frmMain.TextItalic
                    Case XT
                        frmMain.TextItalic = False
                    Case Else
                        frmMain.TextItalic = True
                End Select
                ChangeFont()
        End Select
    End Sub
    Private Sub PTTC_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTTC.MouseDown
        Dim XT As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case frmMain.TextUnderline
                    Case XT
                        frmMain.TextUnderline = False
                    Case Else
                        frmMain.TextUnderline = True
                End Select
                ChangeFont()
        End Select
    End Sub
    Private Sub PTTD_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PTTD.MouseDown
        Dim XT As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case frmMain.TextStrikeout
                    Case XT
                        frmMain.TextStrikeout = False
                    Case Else
                        frmMain.TextStrikeout = True
                End Select
                ChangeFont()
        End Select
    End Sub
    ''' <summary>
    ''' Paints one of the four toggle boxes (0 Bold, 1 Italic, 2 Underline, 3 Strikeout). The ring
    ''' is always drawn, in white while the matching flag is off and in StyleColor while it is on.
    ''' </summary>
    Private Sub DrawTextBody(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal IndexOf As Integer)
        Dim XT As Boolean = True
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim W As Integer = sender.Width
        Dim H As Integer = sender.Height
        ' White is the default. The matching flag below only swaps in StyleColor, so the off state
        ' needs no branch of its own.
        Dim B As New Pen(Color.FromArgb(255, 255, 255), 2)
        Select Case IndexOf
            Case 0
                Select Case frmMain.TextBold
                    Case XT
                        B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                End Select
            Case 1
                Select Case frmMain.TextItalic
                    Case XT
                        B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                End Select
            Case 2
                Select Case frmMain.TextUnderline
                    Case XT
                        B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                End Select
            Case 3
                Select Case frmMain.TextStrikeout
                    Case XT
                        B = New Pen(Color.FromArgb(frmMain.StyleColor.Color.R, frmMain.StyleColor.Color.G, frmMain.StyleColor.Color.B), 2)
                End Select
        End Select
        e.Graphics.DrawEllipse(B, 1, 1, sender.Width - 3, sender.Height - 3)

        Dim F As New Pen(Color.FromArgb(51, 51, 51))
        Dim FF As Windows.Forms.TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim FN As New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point)
        ' Each box shows its letter in a bold Arial face that also carries its own effect, so "U"
        ' is drawn underlined. Index 0, or any index outside 0 to 3, keeps the plain bold "B".
        Dim FT As String = "B"
        Select Case IndexOf
            Case 0
                FT = "B"
            Case 1
                FT = "I"
                FN = New Font("Arial", 8.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            Case 2
                FT = "U"
                FN = New Font("Arial", 8.25, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)
            Case 3
                FT = "S"
                FN = New Font("Arial", 8.25, FontStyle.Bold Or FontStyle.Strikeout, GraphicsUnit.Point)
        End Select
        TextRenderer.DrawText(e.Graphics, FT, FN, New Rectangle(1, 1, sender.Width - 1, sender.Height - 1), F.Color, FF)
    End Sub
    Private Sub PTTA_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTTA.Paint
        On Error Resume Next
        DrawTextBody(sender, e, 0)
    End Sub
    Private Sub PTTB_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTTB.Paint
        On Error Resume Next
        DrawTextBody(sender, e, 1)
    End Sub
    Private Sub PTTC_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTTC.Paint
        On Error Resume Next
        DrawTextBody(sender, e, 2)
    End Sub
    Private Sub PTTD_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PTTD.Paint
        On Error Resume Next
        DrawTextBody(sender, e, 3)
    End Sub


    ''' <summary>
    ''' Rebuilds frmMain.TextStyle from the four booleans, repaints the toggle boxes and schedules
    ''' TmUpdate. Every toggle handler calls it after flipping its flag.
    ''' </summary>
    Private Sub ChangeFont()
        Dim XT As Boolean = True
        On Error Resume Next
        ' Resetting to Regular (0) and adding the FontStyle bit values gives the combined style.
        ' For example, Bold and Underline on with the others off gives 0 + 1 + 4 = 5, which is
        ' Bold Or Underline.
        frmMain.TextStyle = FontStyle.Regular
        Select Case frmMain.TextBold
            Case XT
                frmMain.TextStyle += 1
        End Select
        Select Case frmMain.TextItalic
            Case XT
                frmMain.TextStyle += 2
        End Select
        Select Case frmMain.TextUnderline
            Case XT
                frmMain.TextStyle += 4
        End Select
        Select Case frmMain.TextStrikeout
            Case XT
                frmMain.TextStyle += 8
        End Select
        ' Only the toggle boxes are invalidated, because only their rings depend on these flags.
        PTTA.Invalidate()
        PTTB.Invalidate()
        PTTC.Invalidate()
        PTTD.Invalidate()
        ' If the timer is already running, it is left alone, so quick repeated toggles do not
        ' restart or lengthen the 100 ms wait.
        If TmUpdate.Enabled Then Exit Sub
        TmUpdate.Interval = 100
        TmUpdate.Enabled = True
    End Sub
    Private Sub FindTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindTextToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing and then touching the default frmFind instance makes Visual Basic create a
        ' fresh form, so the dialog opens new and centred rather than reusing a closed one.
        frmFind.Dispose()
        ' The current search and replace strings are copied in so the new dialog starts with them.
        frmFind.TextFind = TextFind
        frmFind.TextReplace = TextReplace
        frmFind.StartPosition = FormStartPosition.CenterScreen
        frmFind.Show()
    End Sub

    Private Sub FindNextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindNextToolStripMenuItem.Click
        On Error Resume Next
        ' With no stored search text, Find Next opens the dialog instead. Otherwise it searches
        ' for TextFind directly, with both flags False.
        Select Case TextFind
            Case ""
                frmFind.Dispose()
                frmFind.StartPosition = FormStartPosition.CenterScreen
                frmFind.Show()
            Case Else
                SearchOfText(TextFind, TextReplace, False, False)
        End Select
    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReplaceToolStripMenuItem.Click
        On Error Resume Next
        ' An empty TextReplace opens a fresh find dialog so the user can enter the strings.
        Select Case TextReplace
            Case ""
                frmFind.Dispose()
                frmFind.StartPosition = FormStartPosition.CenterScreen
                frmFind.Show()
            Case Else
        End Select
    End Sub

    Private Sub ReplaceAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReplaceAllToolStripMenuItem.Click
        On Error Resume Next
        ' Replace All needs a non-empty TextReplace; when it is empty, the dialog opens instead.
        Select Case TextReplace
            Case ""
                frmFind.Dispose()
                frmFind.StartPosition = FormStartPosition.CenterScreen
                frmFind.Show()
            Case Else
                ' The selection is cleared and the caret moved to the start, so the repeated
                ' searches begin at the top of TXOB.
                TXOB.SelectionLength = 0
                TXOB.SelectionStart = 0

                Dim XT As Integer = 0
                ' The upper bound Len(TXOB.Text) is taken once, when the loop starts.
                ' TextStartIndex is compared on each pass, and SearchOfText is called with the
                ' dialog's current TXSA and TXSB text for every XT at or above it. For example,
                ' with a 10-character text and TextStartIndex 3, XT runs 3 through 10, giving 8
                ' calls.
                For XT = 0 To Len(TXOB.Text)
                    Select Case XT
                        Case Is >= TextStartIndex
                            SearchOfText(frmFind.TXSA.Text, frmFind.TXSB.Text, True, True)
                    End Select
                Next XT
        End Select
    End Sub

End Class
