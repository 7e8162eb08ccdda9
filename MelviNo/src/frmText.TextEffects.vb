' Handles the text panel's menu and button events: inserting symbols, copying and pasting the fill
' colour, setting case, alignment and size, and building "design text" from a template file. The
' alignment and size handlers write shared state on frmMain, then redraw through
' GraphicsInvalidate, frmMain.GraphicsUpdate and frmMain.UpdateOf(1). Design text reads a Shape
' and a Text template record from a .texef file and splits the text box content into words. For
' each character it appends one shape record and one text record to ObjectBase, then links each
' word's records by writing their joined identities into field 38. DesignTextWorking blocks
' re-entry and is cleared at the shared exit label, and every routine uses On Error Resume Next,
' so a failing statement is skipped silently.
Imports MetroFramework
Imports MetroFramework.Forms
Imports System.Drawing.Drawing2D

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

#Region "Insert Symbol"
    ''' <summary>
    ''' Each Insert handler passes the clicked menu item's own caption to InsertToText, so the
    ''' symbol inserted is whatever text that item shows.
    ''' </summary>
    Private Sub Insert28ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Insert28ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert29ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Insert29ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub

    Private Sub Insert30ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Insert30ToolStripMenuItem.Click
        On Error Resume Next
        InsertToText(sender.Text)
    End Sub
#End Region

#Region "Text Color"
    Private Sub CopyColorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyColorToolStripMenuItem.Click
        On Error Resume Next
        ' Produces "A, R, G, B", for example "255, 0, 128, 64"; the paste handler reads this form
        ' back once it has removed the spaces.
        Dim ss As String = TCOA.BackColor.A & ", " & TCOA.BackColor.R & ", " & TCOA.BackColor.G & ", " & TCOA.BackColor.B
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(ss)
    End Sub

    Private Sub PasteColorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteColorToolStripMenuItem.Click
        On Error Resume Next
        If My.Computer.Clipboard.ContainsText = True Then
            Dim ss As String = My.Computer.Clipboard.GetText
            ' Text containing "#" has its semicolons stripped and is converted by HtmlToColor; the
            ' result then goes through the same separator handling as any other text.
            If ss.Contains("#") = True Then
                ss = Replace(ss, ";", "")
                ss = HtmlToColor(ss)
            End If
            ' Spaces are removed and colons, semicolons and hyphens all become commas, so "255;
            ' 10; 20; 30" and "255:10:20:30" split the same way.
            ss = Replace(ss, " ", "")
            ss = Replace(ss, ":", ",")
            ss = Replace(ss, ";", ",")
            ss = Replace(ss, "-", ",")
            Dim ArrData() As String = Split(ss, ",")
            ' With only three values, reading ArrData(3) fails and is skipped, leaving ArrB empty;
            ' "10,20,30" therefore takes the opaque branch below and becomes (255, 10, 20, 30).
            Dim ArrA As String = ArrData(0)
            Dim ArrR As String = ArrData(1)
            Dim ArrG As String = ArrData(2)
            Dim ArrB As String = ArrData(3)
            ' Starts from the current swatch colour, so if FromArgb rejects a value outside 0 to
            ' 255, the skipped assignment leaves the colour unchanged.
            Dim ArrRGB As Color = Color.FromArgb(TCOA.BackColor.A, TCOA.BackColor.R, TCOA.BackColor.G, TCOA.BackColor.B)
            If ArrB = "" Then
                ArrRGB = Color.FromArgb(255, ArrData(0), ArrData(1), ArrData(2))
            Else
                ArrRGB = Color.FromArgb(ArrData(0), ArrData(1), ArrData(2), ArrData(3))
            End If
            TCOA.BackColor = ArrRGB
            ' UndoPoint runs after the swatch is updated but before ObjectChange modifies the
            ' selected object.
            UndoPoint()
            ' Packed as "PenSizeIndex,A,R,G,B", for example "2,255,10,20,30".
            Dim NewData As String = frmMain.PenSizeIndex & "," & ArrRGB.A & "," & ArrRGB.R & "," & ArrRGB.G & "," & ArrRGB.B
            ' ColorIndex 4 writes field 49 and 5 writes field 50; 3 and any other value write
            ' field 48.
            Select Case frmMain.ColorIndex
                Case 3 : ObjectChange(SelectedOf, 48, NewData, True)
                Case 4 : ObjectChange(SelectedOf, 49, NewData, True)
                Case 5 : ObjectChange(SelectedOf, 50, NewData, True)
                Case Else : ObjectChange(SelectedOf, 48, NewData, True)
            End Select
            ChangesOf = True
        End If
    End Sub
#End Region

#Region "Text Case"
    Private Sub PTDC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTDC.MouseDown
        On Error Resume Next
        Select Case e.Button
            ' Only the left button applies the current TextCaseIndex.
            Case Windows.Forms.MouseButtons.Left : TextCaseOf(TextCaseIndex)
        End Select
    End Sub
#End Region

#Region "Text Align"
    ''' <summary>
    ''' The six alignment buttons PTAA to PTAF set TextAlignOf to 0 through 5 in that order, and
    ''' each then runs the same redraw sequence.
    ''' </summary>
    Private Sub PTAA_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 0
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAB_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 1
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 2
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAD_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 3
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAE_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 4
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub

    Private Sub PTAF_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTAF.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.TextAlignOf = 5
                GraphicsInvalidate()
                Call frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
    End Sub
#End Region

#Region "Text Size"
    Private Sub PTDA_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTDA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The limit is checked before the increase, so 800 still grows to 802, and only
                ' after that do further presses leave the size unchanged.
                Select Case frmMain.TextSize
                    Case Is > 800
                    Case Else
                        frmMain.TextSize += 2
                        GraphicsInvalidate()
                        Call frmMain.GraphicsUpdate()
                        frmMain.UpdateOf(1)
                        Label2.Text = frmMain.TextName & "  " & frmMain.TextSize & " pt"
                        ' Each step re-arms TmUpdateForm with a one-second interval.
                        TmUpdateForm.Interval = 1000
                        TmUpdateForm.Enabled = True
                End Select
        End Select
    End Sub

    Private Sub PTDB_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PTDB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The limit is checked before the decrease, so 7 still shrinks to 5 and 6 shrinks
                ' to 4; below 7 the size stays.
                Select Case frmMain.TextSize
                    Case Is < 7
                    Case Else
                        frmMain.TextSize -= 2
                        GraphicsInvalidate()
                        Call frmMain.GraphicsUpdate()
                        frmMain.UpdateOf(1)
                        Label2.Text = frmMain.TextName & "  " & frmMain.TextSize & " pt"
                        TmUpdateForm.Interval = 1000
                        TmUpdateForm.Enabled = True
                End Select
        End Select
    End Sub
#End Region
#Region "Text Effects"
    Private Sub OpenDesignTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenDesignTextToolStripMenuItem.Click
        On Error Resume Next
        DesignTextOpen(DesignTextFileName)
    End Sub

    ''' <summary>
    ''' Only chooses a file: DesignTextFileName changes when the user confirms a file that exists,
    ''' and nothing is read here.
    ''' </summary>
    Private Sub DesignTextOpen(FileName As String)
        On Error Resume Next
        Dim FileNameOnly As String = IO.Path.GetFileName(FileName)
        FileNameOnly = Strings.Left(FileNameOnly, Len(FileNameOnly) - 0)
        Dim ReadingText As New OpenFileDialog
        With ReadingText
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Text Effect File|*.texef"
            ' A remembered file that still exists opens the dialog in its folder with its name
            ' preselected; otherwise the dialog starts in Plug-ins\Text under the startup path.
            Select Case IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = IO.Path.GetDirectoryName(FileName)
                    .FileName = FileNameOnly
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Plug-ins\Text\"
                    .FileName = ""
            End Select
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                Select Case IO.File.Exists(.FileName)
                    Case True
                        DesignTextFileName = .FileName
                End Select
                Application.DoEvents()
            End If
        End With
    End Sub

    Private Sub AddAsDesignTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddAsDesignTextToolStripMenuItem.Click
        On Error Resume Next
        ' With no valid design file remembered, the text map dialog is shown instead of adding
        ' anything.
        Select Case IO.File.Exists(DesignTextFileName)
            Case True : DesignTextAdd(DesignTextFileName)
            Case Else : frmTextMap.Dispose() : frmTextMap.ShowDialog()
        End Select
    End Sub

    Private Sub SelectDesignTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectDesignTextToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the default form instance makes the next access create a new frmTextMap, so
        ' TextNameOf and PlugInsSearch act on a fresh form.
        frmTextMap.Dispose()
        frmTextMap.TextNameOf = frmMain.TextName
        Call frmTextMap.PlugInsSearch()
        frmTextMap.ShowDialog()
    End Sub

    Private Sub DesignTextAdd(FileName As String)
        On Error Resume Next
        Dim RText As String = TXOB.Text
        ' An empty text box returns before the busy flag is set, so the flag is never left on by
        ' this path.
        If RText = "" Then MsgBox(TE1020A, MsgBoxStyle.Information, ApplicationTitle) : TXOB.Focus() : Exit Sub
        ' A second call while one is running returns at once; the flag is cleared only at Line01.
        Select Case DesignTextWorking
            Case True : Exit Sub
            Case Else : DesignTextWorking = True
        End Select
        Cursor.Current = Cursors.WaitCursor
        Select Case IO.File.Exists(FileName)
            Case True
                Dim S_Shape As String = ""
                Dim S_Text As String = ""
                Dim F_In As String = FreeFile()
                ' Err is cleared first so that a failing FileOpen can be detected and sent to the
                ' shared exit.
                Err.Clear()
                FileOpen(F_In, FileName, OpenMode.Input)
                If Err.Number <> 0 Then GoTo Line01
                ' Lines take the form Key<Value>data</Value>: the closing tag is removed and the
                ' rest split on "<Value>", so "Text<Value>ABC</Value>" gives key "Text" and value
                ' "ABC". Keys match without regard to case, and a later Shape or Text line
                ' replaces an earlier one.
                Do While Not EOF(F_In)
                    Dim Line As String = LineInput(F_In)
                    Line = Replace(Line, "</Value>", "")
                    Dim Line_Ext() As String = Split(Line, "<Value>")
                    If Line = "" Then Continue Do
                    Select Case LCase(Line_Ext(0))
                        Case LCase("Version")
                            Dim DefinedVersion As String = Line_Ext(1)
                            Select Case DefinedVersion
                                Case frmMain.UStyle1.VariantVersion
                                Case Is < frmMain.UStyle1.VariantVersion
                                Case Else
                            End Select
                        Case LCase("Shape")
                            Dim DefinedVersion As String = Line_Ext(1)
                            S_Shape = DefinedVersion
                        Case LCase("Text")
                            Dim DefinedVersion As String = Line_Ext(1)
                            S_Text = DefinedVersion
                    End Select
                Loop
                FileClose(F_In)
                ' Both templates are required; missing either one skips straight to the exit.
                If S_Shape = "" Then GoTo Line01
                If S_Text = "" Then GoTo Line01
                Dim CWs As Collection = New Collection 'for shapes
                Dim CWd As Boolean = False
                ' Text containing a space or a line feed is split into words; otherwise the whole
                ' text is one word.
                Select Case TXOB.Text.Contains(" ") : Case True : CWd = True : End Select
                Select Case TXOB.Text.Contains(vbLf) : Case True : CWd = True : End Select
                Select Case CWd
                    Case True
                        Dim WText As String = ""
                        ' A word is stored when a space or LF is reached, with that separator
                        ' dropped. Consecutive separators add empty words, which yield no
                        ' characters later, and with CRLF line breaks the CR stays at the end of
                        ' the word before it.
                        For W As Int32 = 1 To Len(TXOB.Text)
                            Dim CText As String = Mid(TXOB.Text, W, 1)
                            WText += CText
                            Select Case CText
                                Case " "
                                    CWs.Add(Strings.Left(WText, Len(WText) - 1))
                                    WText = ""
                                Case Chr(10)
                                    CWs.Add(Strings.Left(WText, Len(WText) - 1))
                                    WText = ""
                                Case Else
                            End Select
                        Next
                        ' The last word has no trailing separator, so it is taken after the last
                        ' space or LF: "AB CD" gives index 2, LastWord 3, and Right(…, 2) = "CD".
                        Dim LastWord As Int32 = Math.Max(TXOB.Text.LastIndexOf(" "), TXOB.Text.LastIndexOf(vbLf))
                        LastWord += 1
                        WText = Strings.Right(TXOB.Text, Len(TXOB.Text) - LastWord)
                        CWs.Add(WText)
                    Case Else : CWs.Add(TXOB.Text)
                End Select
                Select Case CWs.Count
                    Case 0 : DesignTextWorking = False : Exit Sub
                End Select
                ' Nothing in the drawing changes before this point; the undo point comes before
                ' any object is added.
                UndoPoint()
                ChangesOf = True
                Dim IW As Integer = ObjectBase.Count - 1
                Dim IB As String = ""
                Dim ix As Int32 = 10
                Dim IY As Int32 = 15
                Dim IG As String = ""
                Dim Fx As Int32 = 180
                ' This writes frmMain.TextSize itself, so the raised minimum of 50 stays in effect
                ' after the call.
                Select Case Val(frmMain.TextSize)
                    Case Is < 50
                        frmMain.TextSize = 50 'fixed minimal 50 for design text
                    Case Else
                End Select
                Dim SW As Int32 = 0
                Dim SH As Int32 = 0
                Dim TH As Int32 = 0
                Dim TY As Int32 = 0
                Dim CL As Int32 = 0
                For Each St As String In CWs
                    IG = ""
                    For XS As Int32 = 1 To Len(St)
                        Dim CW As String = Mid(St, XS, 1)
                        ' Pixel size is scaled down and rounded to whole numbers: width 66 and
                        ' height 75 give SW 30 and SH 30. The shape then sits at (ix, IY+30) with
                        ' width 25, height 3 and angle Fx, making a thin bar below the character.
                        Dim CE As String = GraphicsTextMeasure(CW, frmMain.TextName, frmMain.TextSize)
                        Dim CS() As String = Split(CE, "|")
                        SW = Val(CS(0)) / 2.2
                        SH = Val(CS(1)) / 2.5
                        ' S_Shape is replaced by its own output, so each character starts from the
                        ' previous record but receives a new identity.
                        S_Shape = ShapeChangeSet(S_Shape, ix, IY + SH, SW / 1.2, SH / 10, Fx)
                        ObjectBase.Add(S_Shape)
                        IW = ObjectBase.Count - 1
                        ' Reads back the entry just added and keeps its identity (field 0) in IG,
                        ' a comma-joined list for the current word.
                        IB = ObjectBase(IW)
                        Dim DQs() As String = Split(IB, "|")
                        IG &= DQs(0) & ","
                        ' After character XS the angle becomes 190, 180 or 170 for XS mod 3 = 1, 2
                        ' or 0. That value is used by this character's text and the next
                        ' character's shape, and it carries over to the first shape of the
                        ' following word.
                        Select Case XS Mod 3
                            Case 0 : Fx = 170
                            Case 1 : Fx = 190
                            Case Else : Fx = 180
                        End Select
                        S_Text = TextChangeSet(S_Text, ix, IY, SW, SH, CW, frmMain.TextName, frmMain.TextSize, "", Fx)
                        ObjectBase.Add(S_Text)
                        IW = ObjectBase.Count - 1
                        IB = ObjectBase(IW)
                        Dim DQ() As String = Split(IB, "|")
                        IG &= DQ(0) & ","
                        ' Characters advance right by their scaled width; the last character's
                        ' height and width are kept for spacing the next word.
                        ix += SW
                        Select Case XS
                            Case Len(St)
                                TY = SH
                                TH = SW
                        End Select
                    Next
                    ' Always runs: the trailing comma is dropped and every ObjectBase entry whose
                    ' identity appears within IG gets field 38 set to IG. IG is reset for each
                    ' word, so each word forms its own group.
                    Select Case True 'removing children
                        Case True
                            Dim PT As String = Strings.Right(IG, 1)
                            Select Case PT
                                Case "," : IG = Strings.Left(IG, Len(IG) - 1)
                            End Select
                            For CX As Long = 0 To ObjectBase.Count - 1
                                Dim DM() As String = Split(ObjectBase(CX), "|")
                                Dim DG As String = DM(0)
                                Dim FD As Boolean = IG.Contains(DG)
                                Select Case FD
                                    Case True : ObjectChange(CX, 38, IG, False)
                                End Select
                            Next
                    End Select
                    ' After a word, x moves on by one more character width and y drops by one
                    ' character height. After every second word x returns to 10, so words 1 and 2
                    ' step diagonally and word 3 starts again at the left.
                    ix += TH
                    IY += TY
                    Select Case CL Mod 2 : Case 1 : ix = 10 : End Select
                    CL += 1
                Next
                ' TmTech is started with a 10 ms interval once all objects have been added.
                frmMain.TmTech.Interval = 10
                frmMain.TmTech.Enabled = True
        End Select
' Reached both on normal completion and on errors, so the busy flag and the cursor are always
' reset.
Line01:
        DesignTextWorking = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies a pipe-delimited record field by field. It gives field 0 a fresh identity, writes x
    ''' and y to fields 3 and 4, width and height to 6 and 7, and angle to 11, and keeps every other
    ''' field as it was.
    ''' </summary>
    Private Function ShapeChangeSet(ByVal DataOf As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal AngleOf As Integer)
        On Error Resume Next
        Dim MOf As String = ""
        Dim DataX() As String = Split(DataOf, "|")
        For CX As Long = 0 To UBound(DataX)
            Dim MOb As String = DataX(CX)
            Select Case CX
                ' Pauses 10 ms after each new identity.
                Case 0 : MOb = GenerateIdentity() : Threading.Thread.Sleep(10)
                Case 3 : MOb = xOf
                Case 4 : MOb = yOf
                Case 6 : MOb = wOf
                Case 7 : MOb = hOf
                Case 11 : MOb = AngleOf
            End Select
            ' Each field is followed by "|", so the string has a trailing separator before
            ' CorrectString processes it.
            MOf &= MOb & "|"
        Next
        MOf = CorrectString(MOf)
        Return MOf
    End Function

    ''' <summary>
    ''' Works like ShapeChangeSet, but writes angle to field 24, font name to 25, size to 27 and the
    ''' character itself to 28.
    ''' </summary>
    Private Function TextChangeSet(ByVal DataOf As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, TextStringOf As String, TextNameOf As String, TextSizeOf As String, TextStyleOf As String, AngleOf As Integer)
        On Error Resume Next
        Dim MOf As String = ""
        Dim DataX() As String = Split(DataOf, "|")
        For CX As Long = 0 To UBound(DataX)
            Dim MOb As String = DataX(CX)
            Select Case CX
                Case 0 : MOb = GenerateIdentity() : Threading.Thread.Sleep(10)
                Case 3 : MOb = xOf
                Case 4 : MOb = yOf
                Case 6 : MOb = wOf
                Case 7 : MOb = hOf
                Case 24 : MOb = AngleOf
                Case 25 : MOb = TextNameOf
                Case 27 : MOb = TextSizeOf
                Case 28 : MOb = TextStringOf
            End Select
            MOf &= MOb & "|"
        Next
        MOf = CorrectString(MOf)
        Return MOf
    End Function

    ''' <summary>
    ''' Measures on a 10 by 10 bitmap's Graphics with the font sized in points, and returns
    ''' "width|height" for the caller to split on "|".
    ''' </summary>
    Private Function GraphicsTextMeasure(ByVal TextString As String, ByVal TextName As String, ByVal TextSize As Single, Optional ByVal TextStyle As FontStyle = FontStyle.Regular)
        On Error Resume Next
        Dim Mb As Bitmap = New Bitmap(10, 10)
        Dim Mg As Graphics = Graphics.FromImage(Mb)
        Dim Mf As Font = New Font(TextName, TextSize, TextStyle, GraphicsUnit.Point)
        Dim SM As SizeF = Mg.MeasureString(TextString, Mf)
        Mf.Dispose() : Mg.Dispose() : Mb.Dispose()
        Return SM.Width & "|" & SM.Height
    End Function
#End Region
End Class
