' Helpers for localised text and themed controls: they sentence-case captions, load and save the
' tooltip list, and paint menus and text boxes in the ColorCity colours. The tooltip path is
' chosen from LanguagesFile, so TooltipLoad fills ToolTipBase from one file and TooltipSave writes
' the same list back with the "</Value>" markers that the load removed. Both menu routines copy
' the shared ColorCity* values into ToolStripProfessionalOf before building a renderer, then walk
' the items recursively through SetAllMenuItems. SetAllTextGraphics draws rounded backgrounds
' behind text boxes by handing one shared GraphicsPath to DrawRoundedRectangle, which only appends
' to it. Every routine uses On Error Resume Next, so a failing statement is skipped and the rest
' still runs.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Partial Module mLang

    ''' <summary>
    ''' Returns the string with only its first character upper-cased and the rest untouched, so
    ''' "hello World" becomes "Hello World"; unlike the menu and label code it does not lower-case
    ''' the remainder.
    ''' </summary>
    Public Function UppercaseFirstLetter(ByVal val As String) As String
        On Error Resume Next
        ' Null or empty input comes back unchanged, which also keeps array(0) below from indexing
        ' an empty array.
        If String.IsNullOrEmpty(val) Then
            Return val
        End If

        Dim array() As Char = val.ToCharArray
        ' uppercase the first character 
        array(0) = Char.ToUpper(array(0))

        Return New String(array)

    End Function

    Private Sub SaveLanguages(ByVal FileName As String)
        On Error Resume Next
        Exit Sub
        FileName = FileName & ".txt"
        FileName = Replace(FileName, "\\", "\")

        If File.Exists(FileName) = True Then
            File.Delete(FileName)
        End If

        Dim FileNo As String, Count As Integer
        FileNo = FreeFile()
        FileOpen(FileNo, FileName, OpenMode.Output, OpenAccess.Write)
        Print(FileNo, vbNewLine)

        ' Get the last count from the collection.
        ' How many items are there?

        Count = 0
        For Each itmX As String In SaveBase
            Count += 1
            Dim arrOf() As String
            arrOf = Split(itmX, "-(SPLIT)-")
            Dim TextOf As String
            Dim TranslateOf As String
            TextOf = arrOf(0)
            TranslateOf = arrOf(1)
            TextOf = Replace(TextOf, "  ", " ")
            Select Case Left(TextOf, 1)
                Case " " ' For variable letters
                    TextOf = Right(TextOf, Len(TextOf) - 1)
            End Select
            Select Case Right(TextOf, 1)
                Case " " ' For variable letters
                    TextOf = Left(TextOf, Len(TextOf) - 1)
            End Select
            Select Case Left(TranslateOf, 1)
                Case " " ' For variable letters
                    TranslateOf = Right(TranslateOf, Len(TranslateOf) - 1)
            End Select
            Select Case Right(TranslateOf, 1)
                Case " " ' For variable letters
                    TranslateOf = Left(TranslateOf, Len(TranslateOf) - 1)
            End Select
            Dim XBit As Boolean
            XBit = False
            If TextOf.Contains("(") = True Then XBit = True
            If TextOf.Contains(")") = True Then XBit = True
            If TextOf.Contains("[") = True Then XBit = True
            If TextOf.Contains("]") = True Then XBit = True
            If TextOf.Contains("---------------") = True Then XBit = True
            ' Select Case
            Select Case Len(TextOf)
                Case Is < 3
                    Dim Bod As String
                    Bod = "Line (" & Count & ") error in Languages file!" & vbNewLine & vbNewLine & TextOf & vbNewLine & TranslateOf
                    MsgBox(Bod)
            End Select
            If XBit = False Then
                Print(FileNo, TextOf & "=" & TranslateOf & vbNewLine)
            ElseIf XBit = True Then
                Print(FileNo, vbNewLine)
                Print(FileNo, TextOf)
                Print(FileNo, vbNewLine)
                Print(FileNo, vbNewLine)
            End If
        Next
        FileClose(FileNo)

    End Sub

    ''' <summary>
    ''' Reads the tooltip file for the current language into ToolTipBase, one entry per non-empty
    ''' line. The English folder is the default; only a LanguagesFile of "Danish.txt" switches to
    ''' the dk folder.
    ''' </summary>
    Private Sub TooltipLoad()
        On Error Resume Next
        Dim FileName As String
        FileName = Application.StartupPath & "\Help\html\eng\Tooltip.txt"
        Select Case LanguagesFile
            Case "Danish.txt"
                FileName = Application.StartupPath & "\Help\html\dk\Tooltip.txt"
        End Select

        ' Collapses doubled separators, such as those produced if StartupPath ends with a
        ' backslash.
        FileName = Replace(FileName, "\\", "\")

        ' A missing file leaves ToolTipBase as it was; so does an empty file, because Clear runs
        ' only after content has been read.
        If File.Exists(FileName) = False Then Exit Sub

        Dim strContents As String

        Using sr As FileStream = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read, 4096, FileOptions.None)
            ' The file is decoded with Encoding.Default, so text saved in another encoding may
            ' read back with altered non-ASCII characters.
            Using mylog As StreamReader = New StreamReader(sr, System.Text.Encoding.Default)
                sr.Seek(0, SeekOrigin.Begin)
                strContents = mylog.ReadToEnd
                mylog.Close()
            End Using
            sr.Close()
        End Using

        ' Work with the File contents...

        If strContents = "" Then Exit Sub
        ToolTipBase.Clear()

        Dim arrOf() As String

        ' Splitting on vbNewLine expects CRLF endings; a file with bare LF endings would become
        ' one long entry.
        arrOf = Split(strContents, vbNewLine)
        For X As Long = 0 To UBound(arrOf)
            Dim txt As String
            txt = arrOf(X)
            ' Blank lines, including the one left after a trailing newline, are skipped so they
            ' never become empty entries.
            If txt = "" Then GoTo NextX
            ' TooltipSave appends this marker to each entry; stripping it here lets load and save
            ' round-trip the same list.
            txt = Replace(txt, "</Value>", "")
            ToolTipBase.Add(txt)
NextX:
        Next


    End Sub
    ''' <summary>
    ''' Writes ToolTipBase back to the same language-specific file, one entry per line in list
    ''' order.
    ''' </summary>
    Public Sub TooltipSave()
        On Error Resume Next
        Dim FileName As String

        FileName = Application.StartupPath & "\Help\html\eng\Tooltip.txt"
        Select Case LanguagesFile
            Case "Danish.txt"
                FileName = Application.StartupPath & "\Help\html\dk\Tooltip.txt"
        End Select

        FileName = Replace(FileName, "\\", "\")

        ' Only an existing file is rewritten; if it is missing, nothing is created.
        If File.Exists(FileName) = False Then Exit Sub


        ' The file is recreated from the list alone, so any line not present in ToolTipBase is
        ' lost.
        File.Delete(FileName)


        Dim FileNo As String

        FileNo = FreeFile()
        FileOpen(FileNo, FileName, OpenMode.Output, OpenAccess.Write)

        For Each itmX As String In ToolTipBase
            Dim TextOf As String
            TextOf = itmX

            ' Each entry ends with "</Value>" plus a newline, the form that TooltipLoad splits on
            ' and strips.
            Print(FileNo, TextOf & "</Value>" & vbNewLine)
        Next

        FileClose(FileNo)


    End Sub

    ''' <summary>
    ''' Themes a MenuStrip from the shared ColorCity colours, sets every item's Enabled state to
    ''' EnableOf and sentence-cases the captions, descending into all drop-down levels through
    ''' SetAllMenuItems.
    ''' </summary>
    Public Sub SetAllMenuMenuStrip(ByRef MenuStripOf As MenuStrip, ByVal EnableOf As Boolean)

        On Error Resume Next

        MenuStripOf.BackColor = ColorCityBackColorOf
        MenuStripOf.ForeColor = ColorCityFontColorOf

        ' ToolStripProfessionalOf is shared module state; it is refreshed from the current
        ' ColorCity values on each call so the renderer built below uses the latest theme.
        ToolStripProfessionalOf.ColorCityBackColorOf = ColorCityBackColorOf
        ToolStripProfessionalOf.ColorCityBorderColorOf = ColorCityBorderColorOf
        ToolStripProfessionalOf.ColorCitySeparatorColorOf = ColorCitySeparatorColorOf
        ToolStripProfessionalOf.ColorCityItemSelectedColorOf = ColorCityItemSelectedColorOf
        ToolStripProfessionalOf.ColorCityItemBorderColorOf = ColorCityItemBorderColorOf
        ToolStripProfessionalOf.ColorCityFontColorOf = ColorCityFontColorOf
        ToolStripProfessionalOf.ColorCityHeaderTextColorOf = ColorCityHeaderTextColorOf
        ToolStripProfessionalOf.ColorCityHeaderColorOf = ColorCityHeaderColorOf
        ToolStripProfessionalOf.ColorCityFooterColorOf = ColorCityFooterColorOf
        ToolStripProfessionalOf.ColorCityFormColorOf = ColorCityFormColorOf
        ToolStripProfessionalOf.ColorCityFormFontColorOf = ColorCityFormFontColorOf
        ToolStripProfessionalOf.ColorCityFormFrameColorOf = ColorCityFormFrameColorOf
        ToolStripProfessionalOf.ColorCityTextBoxBackColorOf = ColorCityTextBoxBackColorOf
        ToolStripProfessionalOf.ColorCityTextBoxFontColorOf = ColorCityTextBoxFontColorOf
        ToolStripProfessionalOf.ColorCityLabelTextColorOf = ColorCityLabelTextColorOf
        ToolStripProfessionalOf.ColorCityButtonBackColorOf = ColorCityButtonBackColorOf
        ToolStripProfessionalOf.ColorCityButtonFontColorOf = ColorCityButtonFontColorOf
        ToolStripProfessionalOf.ColorCityButtonHighColorOf = ColorCityButtonHighColorOf
        ToolStripProfessionalOf.ColorCityHighOfAnyColorOf = ColorCityHighOfAnyColorOf
        ' The renderer is created only after all colours have been copied into
        ' ToolStripProfessionalOf.
        MenuStripOf.Renderer = New ToolStripProfessionalRenderer(ToolStripProfessionalOf)

        For Each ItemOf As System.Windows.Forms.ToolStripItem In MenuStripOf.Items
            ItemOf.Enabled = EnableOf
            ' The caption is lower-cased and then its first letter upper-cased, so "SAVE As"
            ' becomes "Save as". Empty text makes Right fail with a length of -1; Resume Next
            ' skips that assignment and the caption stays empty.
            Dim textof As String = LCase(ItemOf.Text)
            Dim firstletter As String = Left(ItemOf.Text, 1)
            firstletter = UCase(firstletter)
            ItemOf.Text = firstletter & Right(textof, Len(textof) - 1)

            ItemOf.BackColor = ColorCityBackColorOf
            ItemOf.ForeColor = ColorCityFontColorOf

            ' is SubMenu:
            If ItemOf.GetType Is GetType(ToolStripMenuItem) Then
                ' Only items whose exact type is ToolStripMenuItem are descended into; separators,
                ' other item kinds and subclasses are themed at this level but not recursed.
                SetAllMenuItems(CType(ItemOf, ToolStripMenuItem).DropDownItems, EnableOf)
            End If
        Next

        Select Case xCode
            Case 1
                My.Computer.Clipboard.Clear()
        End Select
    End Sub
    ''' <summary>
    ''' Same theming, enabling and caption casing as SetAllMenuMenuStrip, applied to a
    ''' ContextMenuStrip.
    ''' </summary>
    Public Sub SetAllMenuContext(ByRef MenuStripOf As ContextMenuStrip, ByVal EnableOf As Boolean)

        On Error Resume Next

        MenuStripOf.BackColor = ColorCityBackColorOf
        MenuStripOf.ForeColor = ColorCityFontColorOf

        ToolStripProfessionalOf.ColorCityBackColorOf = ColorCityBackColorOf
        ToolStripProfessionalOf.ColorCityBorderColorOf = ColorCityBorderColorOf
        ToolStripProfessionalOf.ColorCitySeparatorColorOf = ColorCitySeparatorColorOf
        ToolStripProfessionalOf.ColorCityItemSelectedColorOf = ColorCityItemSelectedColorOf
        ToolStripProfessionalOf.ColorCityItemBorderColorOf = ColorCityItemBorderColorOf
        ToolStripProfessionalOf.ColorCityFontColorOf = ColorCityFontColorOf
        ToolStripProfessionalOf.ColorCityHeaderTextColorOf = ColorCityHeaderTextColorOf
        ToolStripProfessionalOf.ColorCityHeaderColorOf = ColorCityHeaderColorOf
        ToolStripProfessionalOf.ColorCityFooterColorOf = ColorCityFooterColorOf
        ToolStripProfessionalOf.ColorCityFormColorOf = ColorCityFormColorOf
        ToolStripProfessionalOf.ColorCityFormFontColorOf = ColorCityFormFontColorOf
        ToolStripProfessionalOf.ColorCityFormFrameColorOf = ColorCityFormFrameColorOf
        ToolStripProfessionalOf.ColorCityTextBoxBackColorOf = ColorCityTextBoxBackColorOf
        ToolStripProfessionalOf.ColorCityTextBoxFontColorOf = ColorCityTextBoxFontColorOf
        ToolStripProfessionalOf.ColorCityLabelTextColorOf = ColorCityLabelTextColorOf
        ToolStripProfessionalOf.ColorCityButtonBackColorOf = ColorCityButtonBackColorOf
        ToolStripProfessionalOf.ColorCityButtonFontColorOf = ColorCityButtonFontColorOf
        ToolStripProfessionalOf.ColorCityButtonHighColorOf = ColorCityButtonHighColorOf
        ToolStripProfessionalOf.ColorCityHighOfAnyColorOf = ColorCityHighOfAnyColorOf
        MenuStripOf.Renderer = New ToolStripProfessionalRenderer(ToolStripProfessionalOf)


        For Each ItemOf As System.Windows.Forms.ToolStripItem In MenuStripOf.Items
            ItemOf.Enabled = EnableOf


            Dim textof As String = LCase(ItemOf.Text)
            Dim firstletter As String = Left(ItemOf.Text, 1)
            firstletter = UCase(firstletter)
            ItemOf.Text = firstletter & Right(textof, Len(textof) - 1)

            ' Select Case
            Select Case Len(ItemOf.Text)
                Case Else
            End Select


            ItemOf.BackColor = ColorCityBackColorOf
            ItemOf.ForeColor = ColorCityFontColorOf

            If ItemOf.GetType Is GetType(ToolStripMenuItem) Then
                SetAllMenuItems(CType(ItemOf, ToolStripMenuItem).DropDownItems, EnableOf)
            End If


        Next

    End Sub
    ''' <summary>
    ''' Recursive worker for both menu routines: applies the Enabled flag, AutoSize, caption case
    ''' and colours to each item, then recurses into its DropDownItems, so any nesting depth is
    ''' covered.
    ''' </summary>
    Private Sub SetAllMenuItems(ByRef MenusOf As ToolStripItemCollection, ByVal EnableOf As Boolean)

        On Error Resume Next

        For Each ItemOf As System.Windows.Forms.ToolStripItem In MenusOf

            ItemOf.Enabled = EnableOf
            ' AutoSize lets the item resize after its caption is rewritten below.
            ItemOf.AutoSize = True


            Dim textof As String = LCase(ItemOf.Text)
            Dim firstletter As String = Left(ItemOf.Text, 1)
            firstletter = UCase(firstletter)
            ItemOf.Text = firstletter & Right(textof, Len(textof) - 1)

            ' Select Case
            Select Case Len(ItemOf.Text)
                Case Else
            End Select


            ItemOf.BackColor = ColorCityBackColorOf
            ItemOf.ForeColor = ColorCityFontColorOf

            ' is SubMenu:
            If ItemOf.GetType Is GetType(ToolStripMenuItem) Then
                SetAllMenuItems(CType(ItemOf, ToolStripMenuItem).DropDownItems, EnableOf)
            End If

        Next

    End Sub
    ''' <summary>
    ''' Themes a form's direct child controls in separate passes: labels and check boxes get
    ''' sentence-cased text, text boxes and rich text boxes get the multiline, height, alignment and
    ''' scrollbar settings, and combo boxes get the combo theme. Controls inside panels or group
    ''' boxes are not visited, since only FormOf.Controls is enumerated.
    ''' </summary>
    Public Sub SetAllLabelText(ByVal FormOf As Object, Optional ByVal MultilineOf As Boolean = False, Optional ByVal HeightOf As String = "auto", Optional ByVal TextAlignOf As String = "left", Optional ByVal ScrollbarOf As String = "none", Optional ByVal TextBoxDrawMinHeightOf As Integer = 30)

        On Error Resume Next

        ' FormOf is typed Object, so the Controls member is found by late binding at run time.
        For Each ControlOf As Control In FormOf.Controls
            If TypeOf ControlOf Is Label Then
                Dim LabelOf As Label
                LabelOf = ControlOf

                Dim textof As String = LCase(LabelOf.Text)
                Dim firstletter As String = Left(LabelOf.Text, 1)
                firstletter = UCase(firstletter)
                LabelOf.Text = firstletter & Right(textof, Len(textof) - 1)

                ToolStripProfessionalOf.ApplyThemeLabel(LabelOf)
            End If
        Next

        For Each ControlOf As Control In FormOf.Controls
            If TypeOf ControlOf Is CheckBox Then
                Dim CheckOf As CheckBox
                CheckOf = ControlOf

                Dim textof As String = LCase(CheckOf.Text)
                Dim firstletter As String = Left(CheckOf.Text, 1)
                firstletter = UCase(firstletter)
                CheckOf.Text = firstletter & Right(textof, Len(textof) - 1)

                ToolStripProfessionalOf.ApplyThemeCheckBox(CheckOf)
            End If
        Next

        Dim drawhandleRCT As New System.Drawing.Drawing2D.GraphicsPath

        For Each ControlOf As Control In FormOf.Controls

            If TypeOf ControlOf Is TextBox Then

                Dim TextBoxOf As TextBox
                TextBoxOf = ControlOf

                ' Select Case
                Select Case LCase(HeightOf)
                    ' HeightOf is compared case-insensitively: "auto" or "AUTO" keeps the box's
                    ' current Height, while "24" passes 24.
                    Case LCase("auto")
                        ToolStripProfessionalOf.ApplyThemeTextBox(TextBoxOf, MultilineOf, TextBoxOf.Height, TextAlignOf, ScrollbarOf)
                    Case Else
                        ' A HeightOf that CInt cannot convert raises an error; Resume Next skips
                        ' this call and the box stays unthemed.
                        ToolStripProfessionalOf.ApplyThemeTextBox(TextBoxOf, MultilineOf, CInt(HeightOf), TextAlignOf, ScrollbarOf)
                End Select

            End If


            If TypeOf ControlOf Is RichTextBox Then

                Dim TextBoxOf As RichTextBox
                TextBoxOf = ControlOf

                ' Select Case
                Select Case LCase(HeightOf)
                    Case LCase("auto")
                        ToolStripProfessionalOf.ApplyThemeRichTextBox(TextBoxOf, MultilineOf, TextBoxOf.Height, TextAlignOf, ScrollbarOf)
                    Case Else
                        ToolStripProfessionalOf.ApplyThemeRichTextBox(TextBoxOf, MultilineOf, CInt(HeightOf), TextAlignOf, ScrollbarOf)
                End Select

            End If
        Next

        For Each ControlOf As Control In FormOf.Controls
            If TypeOf ControlOf Is ComboBox Then
                Dim ComboBoxOf As System.Windows.Forms.ComboBox
                ComboBoxOf = ControlOf

                ToolStripProfessionalOf.ApplyThemeComboBox(ComboBoxOf)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Paints a rounded background on GraphicsOf behind each direct TextBox and RichTextBox of
    ''' FormOf. Control positions are used as drawing coordinates, so GraphicsOf must be in FormOf's
    ''' client coordinates.
    ''' </summary>
    Public Sub SetAllTextGraphics(ByVal FormOf As Object, ByVal GraphicsOf As Graphics)

        On Error Resume Next

        ' One path serves every box. It is reset before each DrawRoundedRectangle call, so
        ' each FillPath covers only the current box.
        Dim drawhandleRCT As New System.Drawing.Drawing2D.GraphicsPath

        For Each ControlOf As Control In FormOf.Controls


            If TypeOf ControlOf Is TextBox Then

                Dim TextBoxOf As TextBox
                TextBoxOf = ControlOf

                ' The fill colour is the box's BackColor forced fully opaque, so the rounded area
                ' matches the control's own background.
                Dim DrawColorOf As New Pen(Color.FromArgb(255, TextBoxOf.BackColor.R, TextBoxOf.BackColor.G, TextBoxOf.BackColor.B))
                GraphicsOf.SmoothingMode = SmoothingMode.HighQuality
                GraphicsOf.CompositingQuality = CompositingQuality.HighQuality
                drawhandleRCT.Reset()
                ' The outline reaches 5 px left, right and above the box and 2 px below: a box at
                ' (100, 50) sized 200x20 gives a path at (95, 45) sized 210x27.
                DrawRoundedRectangle(drawhandleRCT, GraphicsOf, TextBoxOf.Left - 5, TextBoxOf.Top - 5, TextBoxOf.Width + 10, TextBoxOf.Height + 7, RadiusOf)
                GraphicsOf.FillPath(DrawColorOf.Brush, drawhandleRCT)


                Dim drawLine As Pen
                ' The border is the ForeColor at alpha 100 of 255, a faint outline; only TextBox
                ' gets it, while RichTextBox below is filled without a border.
                drawLine = New Pen(Color.FromArgb(100, TextBoxOf.ForeColor.R, TextBoxOf.ForeColor.G, TextBoxOf.ForeColor.B))
                GraphicsOf.DrawPath(drawLine, drawhandleRCT)
                drawLine.Dispose()
                DrawColorOf.Dispose()

            End If

            If TypeOf ControlOf Is RichTextBox Then

                Dim TextBoxOf As RichTextBox
                TextBoxOf = ControlOf

                Dim DrawColorOf As New Pen(Color.FromArgb(255, TextBoxOf.BackColor.R, TextBoxOf.BackColor.G, TextBoxOf.BackColor.B))
                GraphicsOf.SmoothingMode = SmoothingMode.HighQuality
                GraphicsOf.CompositingQuality = CompositingQuality.HighQuality
                drawhandleRCT.Reset()
                DrawRoundedRectangle(drawhandleRCT, GraphicsOf, TextBoxOf.Left - 5, TextBoxOf.Top - 5, TextBoxOf.Width + 10, TextBoxOf.Height + 7, RadiusOf)
                GraphicsOf.FillPath(DrawColorOf.Brush, drawhandleRCT)
                DrawColorOf.Dispose()

            End If

        Next


        drawhandleRCT.Dispose()
    End Sub
    ''' <summary>
    ''' Appends a closed rounded-rectangle figure to PathOf without resetting it, so callers that
    ''' reuse a path must Reset it first. m_diameter is the width and height of each corner arc's
    ''' bounding square.
    ''' </summary>
    Public Sub DrawRoundedRectangle(ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal GraphicsOf As Graphics, ByVal m_intxAxis As Integer, ByVal m_intyAxis As Integer, ByVal m_intWidth As Integer, ByVal m_intHeight As Integer, ByVal m_diameter As Integer)

        On Error Resume Next

        Dim rectDraw As RectangleF
        rectDraw = New RectangleF(m_intxAxis, m_intyAxis, m_intWidth, m_intHeight)
        Dim arcRectangle As RectangleF
        ' The arc square starts at the top-left corner and is moved to each corner in turn before
        ' its arc is added.
        arcRectangle = New RectangleF(rectDraw.Location, New SizeF(m_diameter, m_diameter))

        ' Corners are added top-left (180), top-right (270), bottom-right (0) and bottom-left
        ' (90), each sweeping 90 degrees, joined by straight edges inset by half the diameter.
        PathOf.AddArc(arcRectangle, 180, 90)
        ' With x=95, y=45, width 210 and diameter 10, this top edge runs from x=100 to x=300 at
        ' y=45. CInt rounds halves to even, so an odd diameter such as 5 gives an inset of 2.
        PathOf.AddLine(m_intxAxis + CInt(m_diameter / 2), m_intyAxis, m_intxAxis + m_intWidth - CInt(m_diameter / 2), m_intyAxis)
        arcRectangle.X = rectDraw.Right - m_diameter
        PathOf.AddArc(arcRectangle, 270, 90)
        ' The right edge lies at x+width; with the example above it spans y=50 to y=67.
        PathOf.AddLine(m_intxAxis + m_intWidth, m_intyAxis + CInt(m_diameter / 2), m_intxAxis + m_intWidth, m_intyAxis + m_intHeight - CInt(m_diameter / 2))

        arcRectangle.Y = rectDraw.Bottom - m_diameter
        PathOf.AddArc(arcRectangle, 0, 90)
        PathOf.AddLine(m_intxAxis + CInt(m_diameter / 2), m_intyAxis + m_intHeight, m_intxAxis + m_intWidth - CInt(m_diameter / 2), m_intyAxis + m_intHeight)

        arcRectangle.X = rectDraw.Left
        PathOf.AddArc(arcRectangle, 90, 90)
        PathOf.AddLine(m_intxAxis, m_intyAxis + CInt(m_diameter / 2), m_intxAxis, m_intyAxis + m_intHeight - CInt(m_diameter / 2))
        ' CloseFigure joins the last point back to the first arc's start, so FillPath and DrawPath
        ' treat the shape as closed.
        PathOf.CloseFigure()

    End Sub

End Module
