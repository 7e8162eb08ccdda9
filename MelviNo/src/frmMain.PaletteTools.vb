' Runs the main form's pen-size picker grid and its color palette. Clicks on pPenSize and pPalette
' are turned into a cell index by the same grid arithmetic, which then updates PenSizeIndex and
' PencilSize, or PaletteIndex and the color labels. Palette entries are held in PaletteBase as
' strings of the form "A, R, G, B". PaletteOpen and PaletteSave move them to and from text files
' as Color<Value>...</Value> lines, PaletteCopy and PalettePaste move them through the clipboard,
' and PaletteSelect hands one to ShowColorDialog. A screen eyedropper runs on TmPixel: each tick
' samples the pixel under the cursor into ColorOfPoint, and the tick after a mouse button press
' commits it to the target that ScreenCode chooses. Every routine uses On Error Resume Next, so a
' failing statement is skipped and the next one runs with whatever state is left.
Imports System.IO

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region " GlobalVariables "


#End Region

    Private Sub pPenSize_MouseDown(sender As Object, e As MouseEventArgs) Handles pPenSize.MouseDown
        On Error Resume Next
        ' Hit-test: subtracting half a cell and rounding maps a pixel to its cell column. With
        ' PenSizeBody = 20, e.X = 35 gives cx = 25, and 25 / 20 = 1.25 rounds to column 1. e.X =
        ' 19 gives 9 / 20 = 0.45, which rounds to column 0. Rows are found the same way from e.Y.
        Dim cx As Integer = e.X - (PenSizeBody / 2)
        Dim xeMouse As Integer = Math.Round(cx / PenSizeBody)
        Dim cy As Integer = e.Y - (PenSizeBody / 2)
        Dim yeMouse As Integer = Math.Round(cy / PenSizeBody)
        ' l is the number of cells per row, the same count pPenSize_Paint wraps on. A click past
        ' the last column is dropped so that it does not spill into the next row's index.
        Dim l As Integer = Math.Round(sender.Width / PenSizeBody)
        If xeMouse >= l Then Exit Sub
        ' Row-major index: with l = 5, row 2 and column 3 give 2 * 5 + 3 = 13, which becomes pen
        ' size 14 below.
        Dim SelectedIndex As Integer = (yeMouse * l) + xeMouse

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case SelectedIndex
                    Case -1
                    Case Is > 24
                    Case Else
                        ' Sizes are 1-based, so cell 0 stores PenSizeIndex 1. Indices above 24 are
                        ' ignored.
                        PenSizeIndex = SelectedIndex + 1
                        ' The picked size is always remembered in PenSizeIndex. It is copied into
                        ' PencilSize and redrawn only when Guardian.SelectedOf is not -1.
                        Select Case Guardian.SelectedOf
                            Case -1
                            Case Else
                                PencilSize = PenSizeIndex
                                GraphicsUpdate()
                                UpdateOf(Tools.Pencil)
                        End Select
                End Select
        End Select
    End Sub

    Private Sub pPenSize_Paint(sender As Object, e As PaintEventArgs) Handles pPenSize.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim l As Integer = Math.Round(sender.Width / PenSizeBody)
        Dim c As Integer = 0
        Dim z As New Pen(Color.FromArgb(51, 51, 51))
        Dim StringFormat As TextFormatFlags
        ' Numbers are right-aligned and vertically centered in each cell, and NoPrefix keeps an
        ' ampersand from being read as a mnemonic.
        StringFormat = TextFormatFlags.VerticalCenter + TextFormatFlags.Right + TextFormatFlags.NoPrefix + TextFormatFlags.EndEllipsis

        ' Lays out the labels 1 to 24 left to right, moving down one PenSizeBody row each time c
        ' reaches l columns. This mirrors the index arithmetic in pPenSize_MouseDown.
        For P = 1 To 24
            Select Case c
                Case l
                    x = 0
                    y += PenSizeBody
                    c = 0
            End Select
            Select Case P
                ' Case 1 is tested before Case PenSizeIndex, so when PenSizeIndex is 1 that label
                ' still draws at the normal 8 pt size rather than the larger selected size.
                Case 1
                    z = New Pen(Color.FromArgb(71, 71, 71))
                    Dim myFont As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                    TextRenderer.DrawText(e.Graphics, P, myFont, New Rectangle(x, y, 20, 20), z.Color, StringFormat)
                ' The selected size is drawn at 12 pt in a box that is 6 px wider and shifted 2 px
                ' left, so the larger right-aligned text still fits the cell.
                Case PenSizeIndex
                    z = New Pen(Color.FromArgb(51, 51, 51))
                    Dim myFont As Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point)
                    TextRenderer.DrawText(e.Graphics, P, myFont, New Rectangle(x - 2, y + 0, 26, 20), z.Color, StringFormat)
                Case Else
                    z = New Pen(Color.FromArgb(71, 71, 71))
                    Dim myFont As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                    TextRenderer.DrawText(e.Graphics, P, myFont, New Rectangle(x, y, 20, 20), z.Color, StringFormat)
            End Select
            c += 1
            x += PenSizeBody
        Next
    End Sub


    Private Sub PaletteOpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaletteOpenToolStripMenuItem.Click
        On Error Resume Next
        ' PreventMouse is raised while the dialog is up. It is not cleared here; the TmRelease
        ' timer started at the end of this handler is the only follow-up shown.
        PreventMouse = True
        Dim FileName As String = Path.GetFileName(PaletteFile)
        ' Drops the last four characters, the ".txt" extension, so the dialog proposes "Warm" for
        ' "...\Warm.txt".
        FileName = Strings.Left(FileName, Len(FileName) - 4)
        Dim ofd As OpenFileDialog = New OpenFileDialog
        With ofd
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Palette File|*.txt"
            ' The dialog starts in the current palette's folder when that file still exists,
            ' otherwise in the Palette folder under the startup path with an empty name.
            Select Case System.IO.File.Exists(PaletteFile)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(PaletteFile)
                    .FileName = FileName
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Palette"
                    .FileName = ""
            End Select
            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()
                PaletteFile = .FileName
                ' PaletteFile is updated before loading, so a later open or save dialog starts
                ' from this file even if the load itself fails.
                PaletteOpen(PaletteFile)
                Application.DoEvents()
            End If
        End With
        ' If TmRelease is already running it is left alone rather than restarted; otherwise it
        ' fires after 500 ms.
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub

    Private Sub PaletteSaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaletteSaveToolStripMenuItem.Click
        On Error Resume Next
        PreventMouse = True
        Dim FileName As String = Path.GetFileName(PaletteFile)
        FileName = Strings.Left(FileName, Len(FileName) - 4)
        Dim ofd As SaveFileDialog = New SaveFileDialog
        With ofd
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Palette File|*.txt"
            Select Case System.IO.File.Exists(PaletteFile)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(PaletteFile)
                    .FileName = FileName
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Palette"
                    .FileName = ""
            End Select
            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()
                ' An existing file at the chosen path is deleted before PaletteSave rewrites it
                ' from PaletteBase.
                Select Case System.IO.File.Exists(.FileName)
                    Case True : System.IO.File.Delete(.FileName)
                End Select
                PaletteFile = .FileName
                PaletteSave(PaletteFile)
                Application.DoEvents()
            End If
        End With
        If TmRelease.Enabled = True Then Exit Sub
        TmRelease.Interval = 500
        TmRelease.Enabled = True
    End Sub

    Private Sub PaletteSelectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaletteSelectToolStripMenuItem.Click
        On Error Resume Next
        PaletteSelect()
    End Sub

    Private Sub PalettePasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PalettePasteToolStripMenuItem.Click
        On Error Resume Next
        PalettePaste()
    End Sub

    Private Sub PaletteCopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaletteCopyToolStripMenuItem.Click
        On Error Resume Next
        PaletteCopy()
    End Sub

    Private Sub ColorFromPointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorFromPointToolStripMenuItem.Click
        On Error Resume Next
        ' Only one eyedropper session can run at a time, and it needs a palette entry to write
        ' into, so PaletteIndex -1 does nothing.
        If TmPixel.Enabled = True Then Exit Sub
        Select Case PaletteIndex
            Case -1
            Case Else
                ' ScreenCode 0 makes TmPixel_Tick write into PaletteBase(PaletteIndex) rather than
                ' into the swatch controls. The timer polls every 20 ms.
                ScreenCode = 0
                TmPixel.Interval = 20
                TmPixel.Enabled = True
        End Select
    End Sub

#Region "Functions"
#End Region

    Private Sub GetScreenPixel()
        On Error Resume Next
        Dim xPoint As System.Drawing.Point = System.Windows.Forms.Cursor.Position
        ' The screen pixel under the cursor is copied into a 1 x 1 bitmap and read from there.
        Using ScreenPixel As New Bitmap(1, 1)
            Using ScreenGraphics As Graphics = Graphics.FromImage(ScreenPixel)
                ScreenGraphics.CopyFromScreen(xPoint, Point.Empty, New Size(1, 1))
            End Using
            ' A new Pen is made on each sample, and TmPixel_Tick reads only its Color.
            ColorOfPoint = New Pen(ScreenPixel.GetPixel(0, 0))
        End Using
    End Sub

    Private Sub TmPixel_Tick(sender As Object, e As EventArgs) Handles TmPixel.Tick
        On Error Resume Next
        ' Control.MouseButtons is a flag set compared here by equality. Exactly one pressed button
        ' stops the timer; two buttons held together match no case and sampling goes on.
        Select Case Control.MouseButtons
            Case Windows.Forms.MouseButtons.Right : TmPixel.Enabled = False
            Case Windows.Forms.MouseButtons.Left : TmPixel.Enabled = False
            Case Windows.Forms.MouseButtons.Middle : TmPixel.Enabled = False
            Case Windows.Forms.MouseButtons.XButton1 : TmPixel.Enabled = False
            Case Windows.Forms.MouseButtons.XButton2 : TmPixel.Enabled = False
        End Select
        ' While still enabled, the tick samples the screen and shows a live preview: the palette
        ' cell is rewritten in "A, R, G, B" order and repainted, or for ScreenCode 1 the swatch
        ' picked by ColorIndex (-1 to 13) is recolored.
        Select Case TmPixel.Enabled
            Case True
                GetScreenPixel()
                Select Case Me.Cursor
                    Case Cursors.Cross
                    Case Else
                        Me.Cursor = Cursors.Cross
                End Select
                Select Case ScreenCode
                    Case 0
                        Select Case pPalette.Enabled
                            ' True, False matches either value, so the entry is written whether or
                            ' not pPalette is enabled.
                            Case True, False
                                PaletteBase(PaletteIndex) = ColorOfPoint.Color.A & ", " & ColorOfPoint.Color.R & ", " & ColorOfPoint.Color.G & ", " & ColorOfPoint.Color.B
                                pPalette.Invalidate()
                        End Select
                    Case 1
                        Select Case ColorIndex
                            Case -1 : PCOX.BackColor = ColorOfPoint.Color
                            Case 0 : PCOA.BackColor = ColorOfPoint.Color
                            Case 1 : PCOB.BackColor = ColorOfPoint.Color
                            Case 2 : PCOC.BackColor = ColorOfPoint.Color
                            Case 3 : PCOD.BackColor = ColorOfPoint.Color
                            Case 4 : PCOE.BackColor = ColorOfPoint.Color
                            Case 5 : PCOF.BackColor = ColorOfPoint.Color
                            Case 6 : PCOG.BackColor = ColorOfPoint.Color
                            Case 7 : PCOH.BackColor = ColorOfPoint.Color
                            Case 8 : PCOI.BackColor = ColorOfPoint.Color
                            Case 9 : PCOJ.BackColor = ColorOfPoint.Color
                            Case 10 : PCOK.BackColor = ColorOfPoint.Color
                            Case 11 : PCOL.BackColor = ColorOfPoint.Color
                            Case 12 : PCOM.BackColor = ColorOfPoint.Color
                            Case 13 : PCON.BackColor = ColorOfPoint.Color
                        End Select
                End Select
        End Select
        ' The tick that finds a button pressed takes no new sample. The committed color is the one
        ' read 20 ms earlier, before the click.
        Select Case TmPixel.Enabled
            Case True
            Case False
                Me.Cursor = Cursors.Default
                Select Case ScreenCode
                    Case 0
                        ' Commit for a palette entry: re-enables pPalette, stores the final color
                        ' in the same "A, R, G, B" format, and repaints.
                        pPalette.Enabled = True
                        PaletteBase(PaletteIndex) = ColorOfPoint.Color.A & ", " & ColorOfPoint.Color.R & ", " & ColorOfPoint.Color.G & ", " & ColorOfPoint.Color.B
                        pPalette.Invalidate()
                    Case 1
                        ' Commit for ScreenCode 1: the A, R, G and B labels take the sampled
                        ' channels, and the background is updated only when Guardian.SelectedOf is
                        ' -1.
                        LCOA.Text = ColorOfPoint.Color.A
                        LCOR.Text = ColorOfPoint.Color.R
                        LCOG.Text = ColorOfPoint.Color.G
                        LCOB.Text = ColorOfPoint.Color.B
                        Select Case Guardian.SelectedOf
                            Case -1
                                BackcolorUpdate(ColorOfPoint)
                        End Select
                End Select
        End Select
    End Sub

    Private Sub PalettePaste()
        On Error Resume Next
        ' Count compared with Nothing is a comparison with 0, so pasting needs a non-empty palette
        ' and a selected entry.
        If Not PaletteBase.Count = Nothing Then
            Select Case PaletteIndex
                Case -1
                Case Else
                    If My.Computer.Clipboard.ContainsText = True Then
                        Dim s As String
                        s = My.Computer.Clipboard.GetText
                        ' Spaces are removed and colon, semicolon and hyphen all become commas, so
                        ' "10; 20; 30" and "10-20-30" both split into three fields.
                        s = Replace(s, " ", "")
                        s = Replace(s, ":", ",")
                        s = Replace(s, ";", ",")
                        s = Replace(s, "-", ",")
                        Dim l As String() = Split(s, ",")
                        Dim r As String = l(0)
                        Dim g As String = l(1)
                        Dim b As String = l(2)
                        ' With only three fields, l(3) raises an error that is skipped, leaving a
                        ' as Nothing. Nothing compares equal to "", so "10,20,30" is stored as
                        ' "255, 10, 20, 30" with full alpha prepended.
                        Dim a As String = l(3)
                        Select Case a
                            Case ""
                                PaletteBase(PaletteIndex) = "255, " & l(0) & ", " & l(1) & ", " & l(2)
                            Case Else
                                ' Four fields are stored in the order given, and the first is read
                                ' back as alpha by PaletteSelect. "128-10-20-30" becomes "128, 10,
                                ' 20, 30".
                                PaletteBase(PaletteIndex) = l(0) & ", " & l(1) & ", " & l(2) & ", " & l(3)
                        End Select
                        pPalette.Invalidate()
                    End If
            End Select
        End If
    End Sub

    Private Sub PaletteCopy()
        On Error Resume Next
        If Not PaletteBase.Count = Nothing Then
            Select Case PaletteIndex
                Case -1
                Case Else
                    ' The stored "A, R, G, B" text is copied unchanged, so PalettePaste takes it
                    ' back as the same four values.
                    Dim l As String = PaletteBase(PaletteIndex)
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(l)
            End Select
        End If
    End Sub

    Private Sub PaletteSelect()
        On Error Resume Next
        Select Case PaletteIndex
            Case -1
            Case Else
                Dim lk3 As String()
                Dim PIE As New Pen(Color.FromArgb(255, 100, 100, 100))
                Select Case PaletteIndex
                    Case -1
                    Case Else
                        ' The entry is split on ", " into alpha, red, green and blue. This depends
                        ' on the comma-space format written by the tick, paste and save code. The
                        ' gray default pen is replaced before it is passed on.
                        lk3 = Split(PaletteBase(PaletteIndex), ", ")
                        PIE = New Pen(Color.FromArgb(CInt(lk3(0)), CInt(lk3(1)), CInt(lk3(2)), CInt(lk3(3))))
                        ' ShowColorDialog is called with mode 3 and the entry's color; the
                        ' selected index stays in PaletteIndex for it.
                        ShowColorDialog(3, PIE, Nothing)
                End Select
        End Select
    End Sub


#Region "ToolStrip"


    Public Sub PaletteOpen(ByVal FileName As String)
        On Error Resume Next
        ' The wait cursor and the repaint at the end run whether or not the file exists.
        Cursor.Current = Cursors.WaitCursor
        Select Case System.IO.File.Exists(FileName)
            Case True
                Application.DoEvents()
                Dim LineCount As String = FreeFile()
                Err.Clear()
                FileOpen(LineCount, FileName, OpenMode.Input)
                ' A file that cannot be opened (one locked by another process) is not read, since
                ' the EOF test would fail and be skipped for good; it leaves the palette unchanged.
                If Err.Number <> 0 Then Exit Select
                ' The palette is cleared only after the file has opened, so a missing or
                ' unopenable file keeps the current entries.
                PaletteBase.Clear()
                Dim s As String
                Dim sP() As String
                While Not EOF(LineCount)
                    s = LineInput(LineCount)
                    ' Each "Color<Value>A, R, G, B</Value>" line loses its closing tag and is
                    ' split on the opening tag. sP(0) is the key and sP(1) the value.
                    s = Replace(s, "</Value>", "")
                    sP = Split(s, "<Value>")
                    If s = "" Then Continue While
                    ' Only lines whose key is "color", in any letter case, become entries. The
                    ' "[Palette]" header and blank lines written by PaletteSave are passed over,
                    ' and entries keep file order.
                    Select Case LCase(sP(0))
                        Case LCase("Color")
                            PaletteBase.Add(sP(1))
                    End Select
                End While
                FileClose(LineCount)
        End Select
        Cursor.Current = Cursors.Default
        pPalette.Invalidate()
    End Sub

    Public Sub PaletteSave(ByVal FileName As String)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim Fn As String = FreeFile()
        ' Output mode creates the file or truncates it, so the file holds exactly the current
        ' PaletteBase.
        FileOpen(Fn, FileName, OpenMode.Output)
        Print(Fn, vbCrLf)
        Print(Fn, vbCrLf)
        ' Layout: two blank lines, a "[Palette]" header, one Color<Value>...</Value> line per
        ' entry in list order, then two blank lines. PaletteOpen reads this layout back.
        Print(Fn, "[Palette]" & vbCrLf)
        Select Case PaletteBase.Count
            Case 0
            Case Else
                For Each Pp As String In PaletteBase
                    Dim Name As String = Pp.ToString
                    Print(Fn, "Color<Value>" & Name & "</Value>" & vbNewLine)
                Next
        End Select
        Print(Fn, vbCrLf)
        Print(Fn, vbCrLf)
        FileClose(Fn)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub pPalette_MouseDown(sender As Object, e As MouseEventArgs) Handles pPalette.MouseDown
        On Error Resume Next
        ' Same half-cell rounding hit-test as pPenSize_MouseDown, using PaletteBody cells.
        Dim cx As Integer = e.X - (PaletteBody / 2)
        Dim xeMouse As Integer = Math.Round(cx / PaletteBody)
        Dim cy As Integer = e.Y - (PaletteBody / 2)
        Dim yeMouse As Integer = Math.Round(cy / PaletteBody)
        Dim l As Integer = Math.Round(sender.Width / PaletteBody)
        If xeMouse >= l Then Exit Sub
        Dim SelectedIndex As Integer = (yeMouse * l) + xeMouse
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case SelectedIndex
                    Case -1
                    ' Indices above PaletteBase.Count are ignored. An accepted index becomes
                    ' PaletteIndex and its entry is split into A, R, G and B.
                    Case Is > PaletteBase.Count
                    Case Else
                        PaletteIndex = SelectedIndex
                        Dim lk3 As String() = Split(PaletteBase(PaletteIndex), ", ")
                        sender.Invalidate()
                        ' Only red, green and blue go to the labels. Alpha is left out here and
                        ' forced to 255 for the background below.
                        LCOR.Text = lk3(1)
                        LCOG.Text = lk3(2)
                        LCOB.Text = lk3(3)
                        ' With Guardian.SelectedOf at -1 the color goes to the PCOX swatch and the
                        ' background. Otherwise the pencil tool is refreshed through UpdateOf.
                        Select Case Guardian.SelectedOf
                            Case -1
                                Dim p_ As New Pen(Color.FromArgb(255, CInt(LCOR.Text), CInt(LCOG.Text), CInt(LCOB.Text)))
                                PCOX.BackColor = p_.Color
                                PCOX.Invalidate()
                                BackcolorUpdate(p_)
                            Case Else
                                UpdateOf(Tools.Pencil)
                        End Select
                End Select
        End Select
    End Sub

    Private Sub pPalette_MouseMove(sender As Object, e As MouseEventArgs) Handles pPalette.MouseMove
        On Error Resume Next
        ' Hovering gives pPalette focus, so Enter reaches pPalette_PreviewKeyDown without a click
        ' first.
        Select Case sender.Focused
            Case False : sender.Focus()
        End Select
        Dim cx As Integer = e.X - (PaletteBody / 2)
        Dim xeMouse As Integer = Math.Round(cx / PaletteBody)
        Dim cy As Integer = e.Y - (PaletteBody / 2)
        Dim yeMouse As Integer = Math.Round(cy / PaletteBody)
        Dim l As Integer = Math.Round(sender.Width / PaletteBody)
        Dim SelectedP As Integer = (yeMouse * l) + xeMouse
        Select Case SelectedP
            Case -1
            Case Else
                With PaletteBase
                    Dim Installed As Integer = PaletteBase.Count

                    Select Case Installed
                        Case Is < 1
                            Exit Sub
                        Case Else
                    End Select
                End With
        End Select
    End Sub

    Private Sub pPalette_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pPalette.MouseDoubleClick
        On Error Resume Next
        ' A double-click opens the color dialog for whichever entry PaletteIndex holds, which the
        ' MouseDown before it has just set.
        PaletteSelect()
    End Sub

    Private Sub pPalette_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles pPalette.PreviewKeyDown
        On Error Resume Next
        Select Case e.KeyCode
            ' Enter opens the same dialog as a double-click on the current entry.
            Case Keys.Enter : PaletteSelect()
        End Select
    End Sub


#End Region

End Class
