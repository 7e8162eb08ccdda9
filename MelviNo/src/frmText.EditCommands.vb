' Drives the text-editing window: its help tooltips, the text box TXOB, and the menu commands for
' opening and saving files, the clipboard, case changes and inserting menu-item text. Typing
' reaches the main form through two timer stages. TextChanged arms TmRelease, which keeps
' re-arming while edits continue, and then calls UpdateOf. UpdateOf arms TmUpdate, whose tick
' copies the text into frmMain.TextString, calls frmMain.UpdateOf(1) and starts TmUpdateForm. Menu
' edits call UpdateOf directly, skipping the first stage. Each routine uses On Error Resume Next,
' so a failing statement is skipped and the next one runs.
Option Explicit On
Imports System.IO

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Records the help setting in HelpInterface and turns BlockTip on or off. Texts are assigned
    ''' only when ActiveOf is True, because ShowMode is True and the Select Case matches only that
    ''' value. Passing False deactivates the tips but leaves the texts already assigned in place.
    ''' </summary>
    Sub ToolTipHelp(ByVal ActiveOf As Boolean)
        Dim ShowMode = True
        On Error Resume Next

        HelpInterface = ActiveOf
        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        ' With AutomaticDelay at 0 a tip appears without delay, and AutoPopDelay keeps it visible
        ' for 5000 ms.
        BlockTip.AutomaticDelay = 0
        BlockTip.AutoPopDelay = 1000 * 5
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True

        ' OwnerDraw hands painting to the Draw event, so BlockTip_Draw below must stay wired or
        ' the tips will not be rendered by this code.
        BlockTip.OwnerDraw = True

        Select Case ActiveOf
            Case ShowMode
                ' These texts pass through frmMain.ToolTextCorrect before TipTextSpace is
                ' appended; the last four tips, from PTTA on, use their mLang text unchanged.
                BlockTip.SetToolTip(PTAA, frmMain.ToolTextCorrect(mLang.T10310K) & TipTextSpace)
                BlockTip.SetToolTip(PTAB, frmMain.ToolTextCorrect(mLang.T10320K) & TipTextSpace)
                BlockTip.SetToolTip(PTAC, frmMain.ToolTextCorrect(mLang.T10330K) & TipTextSpace)
                BlockTip.SetToolTip(PTAD, frmMain.ToolTextCorrect(mLang.T10340K) & TipTextSpace)
                BlockTip.SetToolTip(PTAE, frmMain.ToolTextCorrect(mLang.T10350K) & TipTextSpace)
                BlockTip.SetToolTip(PTAF, frmMain.ToolTextCorrect(mLang.T10360K) & TipTextSpace)

                BlockTip.SetToolTip(PTSA, frmMain.ToolTextCorrect(mLang.T10400K) & TipTextSpace)
                BlockTip.SetToolTip(PTSB, frmMain.ToolTextCorrect(mLang.T10410K) & TipTextSpace)
                BlockTip.SetToolTip(PTSC, frmMain.ToolTextCorrect(mLang.T10420K) & TipTextSpace)
                BlockTip.SetToolTip(PTSD, frmMain.ToolTextCorrect(mLang.T10430K) & TipTextSpace)
                BlockTip.SetToolTip(PTSE, frmMain.ToolTextCorrect(mLang.T10440K) & TipTextSpace)

                BlockTip.SetToolTip(PTTA, mLang.TD1060A & TipTextSpace)
                BlockTip.SetToolTip(PTTB, mLang.TD1070A & TipTextSpace)
                BlockTip.SetToolTip(PTTC, mLang.TD1080A & TipTextSpace)
                BlockTip.SetToolTip(PTTD, mLang.TD1090A & TipTextSpace)
        End Select

    End Sub

    ''' <summary>
    ''' Delegates painting of each tip to TopTipDraw, passing the text that SetToolTip stored for
    ''' the hovered control.
    ''' </summary>
    Private Sub BlockTip_Draw(ByVal sender As Object,
                              ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        TopTipDraw(sender, e, e.ToolTipText)
    End Sub

    ''' <summary>
    ''' Delegates the Popup event to TopTipPopup before the tip is shown.
    ''' </summary>
    Private Sub BlockTip_Popup(ByVal sender As Object,
                               ByVal e As System.Windows.Forms.PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        TopTipPopup(sender, e)
    End Sub


    Private Sub TXOB_TextChanged(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles TXOB.TextChanged
        On Error Resume Next

        ' Flags that the text changed since the last TmRelease tick; the tick reads and clears
        ' this flag.
        CodeOf = 1

        ' While the timer is pending, a keystroke only sets the flag, so one timer serves a whole
        ' burst of typing.
        If TmRelease.Enabled Then Exit Sub

        TmRelease.Interval = 100
        TmRelease.Enabled = True
    End Sub

    Private Sub TmRelease_Tick(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles TmRelease.Tick
        On Error Resume Next
        TmRelease.Enabled = False

        ' A flag of 1 means the text changed during the last 100 ms, so the flag is cleared and
        ' the timer re-armed. Only a full interval without change, with the flag at 0, reaches
        ' UpdateOf. Example: keys typed 50 ms apart keep the flag at 1 on every tick. After the
        ' last key, one tick clears it and the next calls UpdateOf, about 100 to 200 ms later.
        Select Case CodeOf
            Case 0
                UpdateOf()

            Case 1
                CodeOf = 0

                TmRelease.Interval = 100
                TmRelease.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Schedules a push of the text to frmMain. Nothing happens while the form is hidden or while
    ''' frmMain.SettingsWorking is set.
    ''' </summary>
    Private Sub UpdateOf()
        Dim ShowMode = True
        On Error Resume Next
        Select Case Me.Visible
            Case ShowMode

            Case Else
                Exit Sub

        End Select

        If frmMain.SettingsWorking Then Exit Sub
        ' An update already pending is not restarted, so the 300 ms delay counts from the first
        ' request rather than being pushed back by later ones.
        If TmUpdate.Enabled Then Exit Sub

        TmUpdate.Interval = 300
        TmUpdate.Enabled = True
    End Sub


    ''' <summary>
    ''' One-shot tick that disables itself first, so each UpdateOf request yields at most one
    ''' transfer.
    ''' </summary>
    Private Sub TmUpdate_Tick(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles TmUpdate.Tick
        On Error Resume Next
        TmUpdate.Enabled = False


        If Len(TXOB.Text) = 0 Then

            frmMain.TextString = ""
        Else

            Dim UserString As String
            ' The text box separates lines with a lone LF, and the main form receives CR LF pairs:
            ' "a" LF "b" becomes "a" CR LF "b".
            UserString = Replace(TXOB.Text, vbLf, vbNewLine)

            frmMain.TextString = UserString
        End If

        ' Called only after TextString has been assigned on both branches, so it runs with the
        ' current text.
        frmMain.UpdateOf(1)


        ' When the text is empty, FixWidth and FixHeight fall back to 150 and 20 if still zero.
        ' They are then sent as strings through ObjectChange for SelectedOf, with codes 6 and 7.
        If Len(TXOB.Text) = 0 Then

            If FixWidth = 0 Then FixWidth = 150
            If FixHeight = 0 Then FixHeight = 20

            ObjectChange(SelectedOf, 6, CStr(FixWidth), False)
            ObjectChange(SelectedOf, 7, CStr(FixHeight), False)

        End If


        ' Each completed update re-arms TmUpdateForm with a one-second interval.
        TmUpdateForm.Interval = 1000
        TmUpdateForm.Enabled = True
    End Sub


    ''' <summary>
    ''' FileName is the last used path, TextFileName. If it still exists, the dialog opens in its
    ''' folder with its name preselected; otherwise it starts on the desktop with no name.
    ''' </summary>
    Private Sub OpenOfFile(ByVal FileName As String)
        Dim ExistsMode = True
        On Error Resume Next
        Dim CurFile As String = Path.GetFileName(FileName)
        CurFile = Strings.Left(CurFile, Len(CurFile) - 0)

        Dim ofDialog As New OpenFileDialog
        With ofDialog
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Text File|*.txt"

            Select Case File.Exists(FileName)
                Case ExistsMode
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = CurFile
                Case Else
                    .InitialDirectory =
                        Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ' TextFileName is updated as soon as the dialog is confirmed, before the read, so
                ' the next Open or Save dialog starts from this file.
                TextFileName = .FileName

                Select Case File.Exists(.FileName)
                    Case ExistsMode

                        Dim Txto = ""
                        ' Opens the file read-only while allowing other readers, and decodes it as
                        ' UTF-8.
                        Using fs = New FileStream(.FileName, FileMode.Open,
                                                            FileAccess.Read,
                                                            FileShare.Read, 4096,
                                                            FileOptions.None)
                            Using sr = New StreamReader(fs, System.Text.Encoding.UTF8)

                                fs.Seek(0, SeekOrigin.Begin)
                                Txto = sr.ReadToEnd

                                sr.Close()
                            End Using
                            fs.Close()
                        End Using

                        ' Every CR LF pair becomes a lone LF, the separator the RichTextBox uses. "one"
                        ' CR LF "two" becomes "one" LF "two", while a lone LF or CR is kept. SaveToFile
                        ' writes each line break as CR LF LF, which is read back as one LF too.
                        Txto = Replace(Txto, vbNewLine & vbLf, vbLf)
                        Txto = Replace(Txto, vbNewLine, vbLf)
                        ' Assigning Text raises TXOB_TextChanged, so the loaded text reaches
                        ' frmMain through the same timer chain as typing.
                        TXOB.Text = Txto

                End Select

                Application.DoEvents()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same dialog setup as OpenOfFile, except that for a path that no longer exists the full
    ''' FileName is offered as the name instead of an empty one.
    ''' </summary>
    Private Sub SaveToFile(ByVal FileName As String)
        Dim ExistsMode = True
        On Error Resume Next
        Dim CurFile As String = Path.GetFileName(FileName)
        CurFile = Strings.Left(CurFile, Len(CurFile) - 0)

        Dim ofDialog As New SaveFileDialog
        With ofDialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Text File|*.txt"

            Select Case File.Exists(FileName)
                Case ExistsMode
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = CurFile
                Case Else
                    .InitialDirectory =
                        Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = FileName
            End Select

            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                TextFileName = .FileName

                Dim Txto As String
                Txto = TXOB.Text
                ' Every LF first becomes CR LF, and then every CR, including those just added,
                ' becomes CR LF. "a" LF "b" therefore ends up as "a" CR LF LF "b", and a lone CR
                ' becomes CR LF.
                Txto = Replace(Txto, vbLf, vbNewLine)
                Txto = Replace(Txto, vbCr, vbNewLine)

                ' The old file is deleted first because FileMode.OpenOrCreate does not truncate.
                ' Without the delete, saving shorter text would leave the tail of the previous
                ' contents at the end of the file.
                Select Case File.Exists(.FileName)
                    Case ExistsMode
                        File.Delete(.FileName)
                    Case Else

                End Select

                Using fs = New FileStream(.FileName, FileMode.OpenOrCreate,
                                                    FileAccess.Write,
                                                    FileShare.Write, 4096,
                                                    FileOptions.None)
                    ' Encoding.UTF8 makes the StreamWriter write a UTF-8 byte order mark before
                    ' the text.
                    Using sr = New StreamWriter(fs, System.Text.Encoding.UTF8)

                        fs.Seek(0, SeekOrigin.Begin)

                        sr.Write(Txto)

                        sr.Close()
                    End Using
                    fs.Close()
                End Using

                Application.DoEvents()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both file commands pass TextFileName, so their dialogs start from the most recently opened
    ''' or saved file.
    ''' </summary>
    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object,
                                                ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        On Error Resume Next
        OpenOfFile(TextFileName)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        On Error Resume Next
        SaveToFile(TextFileName)
    End Sub

    ''' <summary>
    ''' Disposing the default instance first makes the next access to frmTextArt create a fresh
    ''' form. BodyIndex is set on that new instance from frmMain.TextArena before it is shown
    ''' modally.
    ''' </summary>
    Private Sub SelectTextArtToolStripMenuItem1_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles SelectTextArtToolStripMenuItem1.Click
        On Error Resume Next
        frmTextArt.Dispose()

        frmTextArt.BodyIndex = frmMain.TextArena

        frmTextArt.ShowDialog()

    End Sub

    ''' <summary>
    ''' The check mark is toggled by this code, then copied to the matching item on frmMain so both
    ''' menus agree. UpdateOf then pushes the text again under the new setting.
    ''' </summary>
    Private Sub DynamicTextResizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DynamicTextResizeToolStripMenuItem.Click
        Dim LoadMode = True
        On Error Resume Next
        Select Case DynamicTextResizeToolStripMenuItem.Checked
            Case LoadMode
                DynamicTextResizeToolStripMenuItem.Checked = False
            Case Else
                DynamicTextResizeToolStripMenuItem.Checked = True
        End Select

        frmMain.DynamicTextResizeToolStripMenuItem.Checked = DynamicTextResizeToolStripMenuItem.Checked

        UpdateOf()
    End Sub

    Private Sub DownloadMoreFontsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadMoreFontsToolStripMenuItem.Click
        On Error Resume Next
        WebVisitSite("http://www.urbanfonts.com/")
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub CharacterMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CharacterMapToolStripMenuItem.Click
        On Error Resume Next
        ' As with frmTextArt, disposing first makes the character map open as a new instance each
        ' time.
        frmChars.Dispose()

        frmChars.ShowDialog()

    End Sub

    ''' <summary>
    ''' Acts only while TXOB has focus. The clipboard is cleared before SetText, and SetText rejects
    ''' an empty string. With no selection, the error is skipped and the clipboard is left empty.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim SelText = TXOB.SelectedText
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(SelText)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the selection, or inserts at the caret, with the clipboard text, then schedules an
    ''' update directly as well as through TextChanged. Nothing happens when the clipboard holds no
    ''' text.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            If My.Computer.Clipboard.ContainsText Then
                Dim CText As String
                CText = My.Computer.Clipboard.GetText()
                TXOB.SelectedText = CText
                UpdateOf()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selection, then removes it. With an empty selection, SetText fails and is
    ''' skipped, leaving the clipboard cleared and the text unchanged.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim SelText = TXOB.SelectedText
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(SelText)

            TXOB.SelectedText = ""

            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected text and leaves the caret where the selection began, with nothing
    ''' selected, so repeated deletes do not jump.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim OldStart = TXOB.SelectionStart
            Dim OldEnd = TXOB.SelectionLength
            TXOB.SelectedText = ""
            TXOB.SelectionStart = OldStart
            TXOB.SelectionLength = 0
            TXOB.Focus()
            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Selects from position 0 over Len(TXOB.Text) characters, that is, the whole text.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            TXOB.SelectionStart = 0
            TXOB.SelectionLength = Len(TXOB.Text)
        End If
    End Sub

    ''' <summary>
    ''' The three case commands differ only in the code, 0, 1 or 2, they pass to TextCaseOf.
    ''' </summary>
    Private Sub TextAsLowerCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextAsLowerCaseToolStripMenuItem.Click
        On Error Resume Next
        TextCaseOf(0)
    End Sub

    Private Sub TextAsUpperCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextAsUpperCaseToolStripMenuItem.Click
        On Error Resume Next
        TextCaseOf(1)
    End Sub

    Private Sub TextAsProperToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextAsProperToolStripMenuItem.Click
        On Error Resume Next
        TextCaseOf(2)
    End Sub

    ''' <summary>
    ''' Same steps as CopyToolStripMenuItem_Click, for the second menu's Copy item.
    ''' </summary>
    Private Sub CopyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem1.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim SelText = TXOB.SelectedText
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(SelText)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PasteToolStripMenuItem_Click, for the second menu's Paste item.
    ''' </summary>
    Private Sub PasteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem1.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            If My.Computer.Clipboard.ContainsText Then
                Dim CText As String
                CText = My.Computer.Clipboard.GetText()
                TXOB.SelectedText = CText
                UpdateOf()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as CutToolStripMenuItem_Click, including the cleared clipboard on an empty
    ''' selection.
    ''' </summary>
    Private Sub CutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem1.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim SelText = TXOB.SelectedText
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(SelText)

            TXOB.SelectedText = ""

            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as DeleteToolStripMenuItem_Click, for the second menu's Delete item.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem1.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim OldStart = TXOB.SelectionStart
            Dim OldEnd = TXOB.SelectionLength
            TXOB.SelectedText = ""
            TXOB.SelectionStart = OldStart
            TXOB.SelectionLength = 0
            TXOB.Focus()
            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Lower-cases only the selection, then selects the same start and length again so the changed
    ''' text stays highlighted. Example: "Hello" selected from 0 for 5 becomes "hello", still
    ''' selected. An empty selection changes nothing.
    ''' </summary>
    Private Sub SmallLettersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SmallLettersToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim Start = TXOB.SelectionStart
            Dim Finishing = TXOB.SelectionLength
            TXOB.SelectedText = LCase(TXOB.SelectedText)
            TXOB.SelectionStart = Start
            TXOB.SelectionLength = Finishing
            TXOB.Focus()
            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Upper-case counterpart of SmallLettersToolStripMenuItem_Click, with the same reselection.
    ''' </summary>
    Private Sub HighCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HighCaseToolStripMenuItem.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            Dim Start = TXOB.SelectionStart
            Dim Finishing = TXOB.SelectionLength
            TXOB.SelectedText = UCase(TXOB.SelectedText)
            TXOB.SelectionStart = Start
            TXOB.SelectionLength = Finishing
            TXOB.Focus()
            UpdateOf()
        End If
    End Sub

    ''' <summary>
    ''' Same as SelectAllToolStripMenuItem_Click, for the second menu.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem1.Click
        On Error Resume Next
        If TXOB.Focused = True Then
            TXOB.SelectionStart = 0
            TXOB.SelectionLength = Len(TXOB.Text)
        End If
    End Sub

    ''' <summary>
    ''' Flattens text to a single line: each "&lt;BR&gt;" and each CR LF pair becomes a space. Then
    ''' one left-to-right pass turns each pair of spaces into one. "a&lt;BR&gt; b" becomes "a  b"
    ''' and then "a b", but four spaces only shrink to two, because Replace does not rescan its
    ''' output.
    ''' </summary>
    Private Function CorrectInsertText(ByVal StringOf As String)
        On Error Resume Next
        StringOf = Replace(StringOf, "<BR>", " ")
        StringOf = Replace(StringOf, vbNewLine, " ")
        StringOf = Replace(StringOf, "  ", " ")
        Select Case Len(StringOf)
            Case Else

        End Select
        Return StringOf
    End Function

    Private Sub InsertToText(ByVal StringOf As String)
        On Error Resume Next
        ' Unlike the clipboard commands, this does not check that TXOB has focus. The change
        ' reaches frmMain through TextChanged and the timer chain, not through a direct UpdateOf
        ' call.
        TXOB.SelectedText = CorrectInsertText(StringOf)
    End Sub

    ''' <summary>
    ''' Each Insert item inserts its own caption. sender.Text is resolved late-bound at run time, so
    ''' every handler below shares this same body.
    ''' </summary>
    Private Sub Insert01ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert01ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert02ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert02ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert03ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert03ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert04ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert04ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert05ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert05ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert06ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert06ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert07ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert07ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert08ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert08ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert09ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert09ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert10ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert10ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert11ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert11ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub


    ''' <summary>
    ''' Same as the other Insert handlers: the caption of the clicked item is cleaned by
    ''' CorrectInsertText and replaces the current selection.
    ''' </summary>
    Private Sub Insert12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert12ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub


    Private Sub Insert13ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert13ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert14ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert14ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert15ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert15ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert16ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert16ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert17ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert17ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert18ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert18ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert19ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert19ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert20ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert20ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert21ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert21ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert22ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert22ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert23ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert23ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert24ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert24ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert25ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert25ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert26ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert26ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    ''' <summary>
    ''' Same body as every Insert handler. A new insert item needs only its own handler, with a
    ''' Handles clause naming that item, calling InsertToText(sender.Text).
    ''' </summary>
    Private Sub Insert27ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Insert27ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

End Class
