''' <summary>
''' Edits a shared list of tooltip entries and lets the user browse, add and edit them. Each entry
''' is stored as a tag, the marker "&lt;Value&gt;", then text whose line breaks become "&lt;BR&gt;".
''' The current position lives in Guardian.ToolTipIndex, which is 1-based to match the collection
''' that mLang.ToolTipBase is indexed like. ToolTipGetText splits the entry at that position into
''' the two text boxes and pushes the same tag and text to frmMain. Every change to the list is
''' saved through mLang.TooltipSave and then re-read by both forms.
''' </summary>
Public Class frmTooltip

    Private ToolTipText As String = ""
    Private ToolTipTag As String = ""

    Private Sub frmTooltip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()

        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bBreak)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bEdit)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bAdd)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        ' The index is reset before the first read, so the form always opens on the first entry.
        Guardian.ToolTipIndex = 1
        ToolTipGetText()
        PTML.Image = My.Resources.XI04D.ToBitmap
        PTMR.Image = My.Resources.XI03D.ToBitmap

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        Me.Opacity = 1

    End Sub

    Private Sub frmTooltip_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

    End Sub
    Private Sub frmTooltip_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next

    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Opaque colour taken from the RGB of frmMain.OU10's background, so the strip matches that
        ' control.
        Dim cp As New Drawing.Pen(Drawing.Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim cb As Drawing.Brush = cp.Brush
        ' The rectangle starts at -1 and is 2 pixels wider than the form so no edge is left
        ' unpainted; only a 6-pixel band at the top is filled.
        e.Graphics.FillRectangle(cb, -1, -1, Me.Width + 2, 6)
        cb.Dispose()
        cp.Dispose()

    End Sub

    Private Sub bBreak_Click(sender As System.Object, e As System.EventArgs) Handles bBreak.Click
        On Error Resume Next

        ' Writes the break marker at the caret, replacing any selected text; saved entries use
        ' this same marker for line breaks.
        TextBox1.SelectedText = "<BR>"

    End Sub
    Private Sub bEdit_Click(sender As System.Object, e As System.EventArgs) Handles bEdit.Click
        On Error Resume Next

        If mLang.ToolTipBase.Count <> 0 Then

            Dim collection_new_tooltip As New Collection
            Dim TooltipNumber As Integer = 0
            ' Copies every entry in order, substituting the rebuilt text only at the current
            ' index. The list is then cleared and refilled, so its count and order are unchanged.
            For Each var_tooltip As String In mLang.ToolTipBase
                TooltipNumber += 1
                Select Case TooltipNumber
                    Case Guardian.ToolTipIndex
                        Dim langX As String = TextBox2.Text + "<Value>" + TextBox1.Text
                        langX = Replace(langX, vbCrLf, "<BR>")
                        collection_new_tooltip.Add(langX)
                    Case Else
                        collection_new_tooltip.Add(var_tooltip)
                End Select
            Next

            mLang.ToolTipBase.Clear()
            For Each TooltipEntry As String In collection_new_tooltip
                mLang.ToolTipBase.Add(TooltipEntry)
            Next

            mLang.TooltipSave()
            ToolTipGetText()
            frmMain.ToolTipGetText()

        End If

    End Sub

    Private Sub bAdd_Click(sender As System.Object, e As System.EventArgs) Handles bAdd.Click
        On Error Resume Next

        ' Appends to the end, but the index is not moved, so the view stays on the current entry.
        Dim langX As String = TextBox2.Text + "<Value>" + TextBox1.Text
        langX = Replace(langX, vbCrLf, "<BR>")
        mLang.ToolTipBase.Add(langX)
        mLang.TooltipSave()
        ToolTipGetText()
        frmMain.ToolTipGetText()

    End Sub

    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next

        Me.Close()

    End Sub

    Private Sub PTML_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTML.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case Guardian.ToolTipIndex
                    ' Stepping back from 1 wraps to the last entry; with 3 entries, index 1
                    ' becomes 3.
                    Case Is < 2
                        Guardian.ToolTipIndex = mLang.ToolTipBase.Count
                    Case Else
                        Guardian.ToolTipIndex -= 1
                End Select
                ToolTipGetText()
        End Select

    End Sub
    Private Sub PTMR_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTMR.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case Guardian.ToolTipIndex
                    ' With 3 entries, an index of 3 wraps to 1; otherwise it advances by one.
                    Case Is > mLang.ToolTipBase.Count - 1
                        Guardian.ToolTipIndex = 1
                    Case Else
                        Guardian.ToolTipIndex += 1
                End Select
                ToolTipGetText()
        End Select

    End Sub

    Sub ToolTipGetText()
        On Error Resume Next

        If mLang.ToolTipBase.Count <> 0 Then
            Dim strSplit() As String
            ' Requires the stored entry to contain "<Value>"; part 0 becomes the tag and part 1
            ' the text.
            Dim tooltip As String = mLang.ToolTipBase(Guardian.ToolTipIndex)
            strSplit = Strings.Split(tooltip, "<Value>")
            ToolTipTag = strSplit(0)
            ToolTipText = strSplit(1)
            ' Drops everything before the first line break. For "ab" + CRLF + "cd" (length 6), fT
            ' is 2 and Right keeps 4 characters, CRLF + "cd", and the next line leaves "cd". With
            ' no break, fT is -1 and Right asks for length + 1, keeping the whole string.
            Dim fT As Integer = ToolTipText.IndexOf(ControlChars.NewLine)
            ToolTipText = Strings.Right(ToolTipText, Len(ToolTipText) - fT)
            ToolTipText = Replace(ToolTipText, vbCrLf, "")
            ToolTipText = Replace(ToolTipText, vbTab, " ")
            ' Each replacement is a single pass; run from 4 spaces down to 2, a run of 5 spaces
            ' ends as 1.
            ToolTipText = Replace(ToolTipText, "    ", " ")
            ToolTipText = Replace(ToolTipText, "   ", " ")
            ToolTipText = Replace(ToolTipText, "  ", " ")
            Dim cL As String = Strings.Left(ToolTipText, 1)
            Select Case cL
                ' Only one leading space and one trailing space are trimmed.
                Case " "
                    ToolTipText = Strings.Right(ToolTipText, Len(ToolTipText) - 1)
            End Select
            Dim rR As String = Strings.Right(ToolTipText, 1)
            Select Case rR
                Case " "
                    ToolTipText = Strings.Left(ToolTipText, Len(ToolTipText) - 1)
            End Select
            TextBox2.Text = ToolTipTag
            TextBox1.Text = ToolTipText
            ' Shares the parsed entry with the main form and repaints its tooltip area so it shows
            ' the same entry.
            frmMain.ToolTipTag = Me.ToolTipTag
            frmMain.ToolTipText = Me.ToolTipText
            frmMain.PTIP.Invalidate()
            Me.Text = "Tooltip: " & CStr(Guardian.ToolTipIndex) & "/" & CStr(mLang.ToolTipBase.Count)
        End If

    End Sub

End Class
