' Edits the selected object's text and font from this form: search and replace in TXOB, case
' cycling, font name and size stepping, copying and pasting through the clipboard, the
' inverted-text flag, the color swatch and date insertion. Each handler splits the selected
' object's record from Guardian.ObjectBase on "|" and reads fields by index: 6 and 7 for size, 17
' for text flags, 25 for font name, 27 for font size and 48 to 50 for colors. Most edits write
' back through Guardian.ObjectChange and set Guardian.ChangesOf, and several record
' Guardian.UndoPoint first. TextStartIndex carries the search position from one SearchOfText call
' to the next. The timers TmInvalidate and TmUpdateForm delay the redraw and the title refresh.
' Every routine runs under On Error Resume Next, so a failing step is skipped and the routine
' carries on.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Finds the next case-insensitive match of SearchOf after the previous hit, selects it and,
    ''' when AsReplace is set, overwrites it with ReplaceOf. TextStartIndex holds the 1-based
    ''' position of the last match, which is also the 0-based index one character past its start, so
    ''' the next search begins there. Example without replacing, text "aaa" and search "aa": the
    ''' first call finds Q=1 and selects indexes 0 to 1. The next call searches from index 1, finds
    ''' Q=2, and so overlapping matches are reached.
    ''' </summary>
    Public Sub SearchOfText(ByVal SearchOf As String, ByVal ReplaceOf As String, ByVal AsReplace As Boolean, ByVal AsReplaceAll As Boolean)
        On Error Resume Next
        ' TextAnswer becomes True only when a single find or replace runs out of matches.
        ' Replace-all leaves it False.
        TextAnswer = False
        Dim Q As Long
        ' The find box on frmFind must be non-empty. Otherwise it takes focus and nothing is
        ' searched.
        Select Case frmFind.TXSA.Text
            Case ""
                frmFind.TXSA.Focus() : Exit Sub
        End Select
        ' In replace mode the replacement box must also be non-empty.
        If AsReplace = True Then
            Select Case frmFind.TXSB.Text
                Case ""
                    frmFind.TXSB.Focus() : Exit Sub
            End Select
        End If
        ' A value of 0 restarts at the top of the text. A value equal to the caret keeps that
        ' position. Any other value moves the start one character past the caret.
        Select Case TextStartIndex
            Case 0
                TXOB.SelectionStart = 0
            Case TXOB.SelectionStart
            Case Else
                TextStartIndex = TXOB.SelectionStart + 1
        End Select
        TXOB.Focus()
        TXOB.SelectionLength = 0
        TXOB.SelectionStart = TextStartIndex
        ' InStr is 1-based, so SelectionStart + 1 begins the scan at the character at the 0-based
        ' index TextStartIndex.
        Q = InStr(TXOB.SelectionStart + 1, TXOB.Text, SearchOf, CompareMethod.Text)
        Select Case Q
            ' Q is converted for this comparison, so the case matches when InStr found nothing.
            ' Resetting TextStartIndex to 0 makes the next call wrap to the start of the text.
            Case "0"
                If AsReplaceAll = False Then
                    TextAnswer = True
                End If
                TextStartIndex = 0
            Case Else
                ' Q - 1 converts InStr's 1-based position to the 0-based SelectionStart.
                TXOB.SelectionStart = CInt(Q - 1)
                TXOB.SelectionLength = Len(SearchOf)
                TextStartIndex = CInt(Q - 0)
                If AsReplace = True Then
                    TXOB.SelectedText = ReplaceOf
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Converts the selection to lower (0), upper (1) or proper (2) case and sets TextCaseIndex to
    ''' the following mode. Callers that pass TextCaseIndex therefore cycle lower, upper, proper and
    ''' back to lower.
    ''' </summary>
    Private Sub TextCaseOf(ByVal IndexOf As Integer)
        On Error Resume Next
        Dim CharIndexOf As Integer = TXOB.SelectionStart
        Dim CharLenOf As Integer = TXOB.SelectionLength
        ' With nothing selected, the whole text is converted. For example, a 12-character text
        ' with an empty selection becomes the range 0 to 12.
        Select Case CharLenOf
            Case 0
                CharLenOf = Len(TXOB.Text) : CharIndexOf = 0
        End Select
        TXOB.Focus()
        TXOB.SelectionStart = CharIndexOf
        TXOB.SelectionLength = CharLenOf
        Select Case IndexOf
            Case 0
                TXOB.SelectedText = StrConv(TXOB.SelectedText, VbStrConv.Lowercase) : TextCaseIndex = 1
            Case 1
                TXOB.SelectedText = StrConv(TXOB.SelectedText, VbStrConv.Uppercase) : TextCaseIndex = 2
            Case 2
                TXOB.SelectedText = StrConv(TXOB.SelectedText, VbStrConv.ProperCase) : TextCaseIndex = 0
        End Select
        TXOB.Focus() : UpdateOf()
    End Sub

    Private Sub bFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFont.Click
        On Error Resume Next
        frmMain.FontShowDialog()
        ' After the font dialog, both one-shot timers fire 100 ms later to redraw and to refresh
        ' the title.
        TmInvalidate.Interval = 100 : TmInvalidate.Enabled = True
        TmUpdateForm.Interval = 100 : TmUpdateForm.Enabled = True
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the left button opens the dialog. The pen is taken from the field that matches
    ''' frmMain.ColorIndex: 3 uses 48, 4 uses 49, 5 uses 50, and any other value falls back to 48.
    ''' Guardian.ToColor supplies the color and width.
    ''' </summary>
    Private Sub TCOA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TCOA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Else : Exit Sub
        End Select
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim ColorOf As New Pen(Color.FromArgb(255, 255, 255))
        Select Case frmMain.ColorIndex
            Case 3
                ColorOf = New Pen(Guardian.ToColor([Property](48)).Color, Guardian.ToColor([Property](48)).Width)
            Case 4
                ColorOf = New Pen(Guardian.ToColor([Property](49)).Color, Guardian.ToColor([Property](49)).Width)
            Case 5
                ColorOf = New Pen(Guardian.ToColor([Property](50)).Color, Guardian.ToColor([Property](50)).Width)
            Case Else
                ColorOf = New Pen(Guardian.ToColor([Property](48)).Color, Guardian.ToColor([Property](48)).Width)
        End Select
        frmMain.ShowColorDialog(6, ColorOf, sender)
    End Sub

    Private Sub TCOA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TCOA.Paint
        On Error Resume Next
        uStyle.DrawColorBox(sender, e)
    End Sub

    ''' <summary>
    ''' Uses the same ColorIndex-to-field mapping as TCOA_MouseDown, but only paints the swatch's
    ''' background with the chosen color.
    ''' </summary>
    Private Sub GetFontColor()
        On Error Resume Next
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim ColorOf As New Pen(Color.FromArgb(255, 255, 255))
        Select Case frmMain.ColorIndex
            Case 3
                ColorOf = New Pen(Guardian.ToColor([Property](48)).Color, Guardian.ToColor([Property](48)).Width)
            Case 4
                ColorOf = New Pen(Guardian.ToColor([Property](49)).Color, Guardian.ToColor([Property](49)).Width)
            Case 5
                ColorOf = New Pen(Guardian.ToColor([Property](50)).Color, Guardian.ToColor([Property](50)).Width)
            Case Else
                ColorOf = New Pen(Guardian.ToColor([Property](48)).Color, Guardian.ToColor([Property](48)).Width)
        End Select
        TCOA.BackColor = ColorOf.Color
    End Sub

    Private Sub TmInvalidate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmInvalidate.Tick
        On Error Resume Next
        ' The timer disables itself first, so each Enabled = True causes exactly one redraw.
        TmInvalidate.Enabled = False : GraphicsInvalidate()
    End Sub

    Private Sub RenameShapeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameShapeToolStripMenuItem.Click
        On Error Resume Next
        frmName.Dispose() : frmName.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles the inverted-text flag, the third comma-separated value of field 17. The stored flag
    ''' is loaded into frmMain.TextInvert, then set opposite to the menu check. The record is
    ''' rebuilt from frmMain.TextCommand(). An empty text exits without changing anything.
    ''' </summary>
    Private Sub InvertTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertTextToolStripMenuItem.Click
        On Error Resume Next
        Select Case TXOB.Text
            Case ""
                Exit Sub
        End Select
        Dim Args() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim A1() As String = Split(Args(17), ",")
        frmMain.TextInvert = CInt(A1(2))
        Select Case InvertTextToolStripMenuItem.Checked
            Case True
                frmMain.TextInvert = 0 : InvertTextToolStripMenuItem.Checked = False
            Case False
                frmMain.TextInvert = 1 : InvertTextToolStripMenuItem.Checked = True
        End Select
        Guardian.ObjectChange(Guardian.SelectedOf, 17, CStr(frmMain.TextCommand()), True)
        Guardian.ChangesOf = True
    End Sub

    ''' <summary>
    ''' Mirrors the stored flag in the menu check. Values other than "0" or "1" leave the check as
    ''' it is.
    ''' </summary>
    Private Sub GetInvertText()
        On Error Resume Next
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim Args As String() = Split([Property](17), ",")
        Select Case Args(2)
            Case "0"
                InvertTextToolStripMenuItem.Checked = False : Exit Sub
            Case "1"
                InvertTextToolStripMenuItem.Checked = True : Exit Sub
        End Select
    End Sub

    Private Sub CopyFontnameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFontnameToolStripMenuItem.Click
        On Error Resume Next
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' The "FontName=" prefix is what the paste handler looks for, so this format must stay in
        ' step with it.
        Dim TextOf As String = "FontName=" & [Property](25)
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(TextOf)
    End Sub

    Private Sub CopyFontsizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim TextOf As String = "FontSize=" & [Property](27)
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(TextOf)
    End Sub

    Private Sub CopyFontnameAndFontsizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFontnameAndFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' Produces "FontNameSize=name=size". The paste handler splits it on "=" into name and
        ' size.
        Dim TextOf As String = "FontNameSize=" & [Property](25) & "=" & [Property](27)
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(TextOf)
    End Sub

    ''' <summary>
    ''' Accepts the three clipboard formats written by the copy handlers. The prefixes are distinct,
    ''' since "FontNameSize=" contains neither "FontName=" nor "FontSize=". For example,
    ''' "FontNameSize=Arial=12" splits into ArgB(1) "Arial" and ArgB(2) "12".
    ''' </summary>
    Private Sub PasteFontnameOrFontsizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteFontnameOrFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Select Case My.Computer.Clipboard.ContainsText
            Case False : Exit Sub
        End Select
        Dim TextOf As String = My.Computer.Clipboard.GetText()
        ' Contains matches the prefix anywhere in the text, and the value is taken as the second
        ' "=" field.
        Select Case TextOf.Contains("FontName=")
            Case True
                Guardian.UndoPoint()
                Dim ArgA() As String = Split(TextOf, "=")
                Guardian.ObjectChange(Guardian.SelectedOf, 25, ArgA(1), True)
                Label2.Text = ArgA(1) & "  " & CStr(frmMain.TextSize) & " pt"
                Guardian.ChangesOf = True
        End Select
        Select Case TextOf.Contains("FontSize=")
            Case True
                Guardian.UndoPoint()
                Dim ArgA() As String = Split(TextOf, "=")
                Guardian.ObjectChange(Guardian.SelectedOf, 27, ArgA(1), True)
                Label2.Text = frmMain.TextName & "  " & ArgA(1) & " pt"
                Guardian.ChangesOf = True
        End Select
        Select Case TextOf.Contains("FontNameSize=")
            Case False : Exit Sub
        End Select
        Guardian.UndoPoint()
        Dim ArgB() As String = Split(TextOf, "=")
        ' The name is written with False and only the following size write passes True, as the
        ' single writes do.
        Guardian.ObjectChange(Guardian.SelectedOf, 25, ArgB(1), False)
        Guardian.ObjectChange(Guardian.SelectedOf, 27, ArgB(2), True)
        Label2.Text = ArgB(1) & "  " & ArgB(2) & " pt"
        Guardian.ChangesOf = True
    End Sub

    Private Sub PSLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Else : Exit Sub
        End Select
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        ' A left click steps the selected object's font to the previous installed family. PSLC
        ' steps to the next one.
        Dim FontNameOf As String = CType(FontNameFind([Property](25), False), String)
    End Sub

    Private Sub PSLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Else : Exit Sub
        End Select
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim FontNameOf As String = CType(FontNameFind([Property](25), True), String)
    End Sub

    ''' <summary>
    ''' Finds SubjectOf case-insensitively among the installed families, moves one position forward
    ''' or back, and writes that family's name to field 25. Example with families A, B, C: if the
    ''' current font is "b", moving next gives index 2, "C". If the font is not found, next gives
    ''' index 0, the first family. Previous from the first family gives -1, which is skipped, so
    ''' nothing is written. A step past either end keeps the original name, and that name is written
    ''' back unchanged.
    ''' </summary>
    Private Function FontNameFind(ByVal SubjectOf As String, ByVal AsNext As Boolean) As Object
        On Error Resume Next
        Dim TextOf As String = SubjectOf
        Dim InstalledFonts As New InstalledFontCollection()
        Dim FontFamilies() As FontFamily = InstalledFonts.Families
        Dim IndexA As Integer = -1, IndexB As Integer = 0
        Dim FontFamilyIndex As FontFamily
        For Each FontFamilyIndex In FontFamilies
            Select Case LCase(FontFamilyIndex.Name)
                Case Is = LCase(SubjectOf)
                    IndexA = IndexB : Exit For
            End Select
            IndexB = IndexB + 1
        Next
        Select Case AsNext
            Case True
                IndexA = IndexA + 1
            Case False
                IndexA = IndexA - 1
        End Select
        IndexB = 0
        ' This second pass maps the shifted index back to a family name. If no family has that
        ' index, TextOf keeps SubjectOf.
        For Each FontFamilyIndex In FontFamilies
            Select Case IndexB
                Case IndexA
                    TextOf = FontFamilyIndex.Name : Exit For
            End Select
            IndexB = IndexB + 1
        Next
        Select Case IndexA
            Case -1
            Case Else
                Guardian.UndoPoint()
                Guardian.ObjectChange(Guardian.SelectedOf, 25, TextOf, True)
                Label2.Text = TextOf & "  " & CStr(frmMain.TextSize) & " pt"
                Guardian.ChangesOf = True
        End Select
        ' The title refresh is delayed by one second whether or not the font changed.
        TmUpdateForm.Interval = 1000 : TmUpdateForm.Enabled = True
        FontNameFind = TextOf
    End Function

    Private Sub TmUpdateForm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmUpdateForm.Tick
        On Error Resume Next
        ' This is a one-shot timer. The title is refreshed only when an object is selected
        ' (SelectedOf -1 means none), and it shows the width from field 6 and the height from
        ' field 7 in pixels.
        TmUpdateForm.Enabled = False
        Dim SelectedOf As Integer = Guardian.SelectedOf
        Select Case SelectedOf
            Case -1
                Exit Sub
        End Select
        Dim [Property]() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim PosWidth As Integer = CInt([Property](6))
        Dim PosHeight As Integer = CInt([Property](7))
        Me.Text = CStr(PosWidth) & "x" & CStr(PosHeight) & "px - " & mLang.TD1000A
    End Sub

    Private Sub InsertDate01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDate01ToolStripMenuItem.Click
        On Error Resume Next
        ' Inserts "day Month year" at the caret, replacing any selection. The other two items give
        ' "Month day. year" and "year Month day".
        Dim MonthName As String = Guardian.GetMonthName(Date.Now.Month)
        Dim DayOf As String = CStr(Date.Now.Day) & " " & MonthName & " " & CStr(Date.Now.Year) & ""
        TXOB.SelectedText = DayOf
    End Sub

    Private Sub InsertDate02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDate02ToolStripMenuItem.Click
        On Error Resume Next
        Dim MonthName As String = Guardian.GetMonthName(Date.Now.Month)
        Dim DayOf As String = MonthName & " " & CStr(Date.Now.Day) & ". " & CStr(Date.Now.Year) & ""
        TXOB.SelectedText = DayOf
    End Sub

    Private Sub InsertDate03ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDate03ToolStripMenuItem.Click
        On Error Resume Next
        Dim MonthName As String = Guardian.GetMonthName(Date.Now.Month)
        Dim DayOf As String = CStr(Date.Now.Year) & " " & MonthName & " " & CStr(Date.Now.Day) & ""
        TXOB.SelectedText = DayOf
    End Sub

End Class
