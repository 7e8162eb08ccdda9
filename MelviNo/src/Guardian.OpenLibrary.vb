' Loads a saved project file into the shared module state and the main form, replacing whatever
' project was open. The file holds one length-prefixed string, which is cut into key/value
' records. Each key sets a global, a form field or control, or appends a serialized item to
' ObjectBase or to one of the five page lists. Before parsing, every setting the records can touch
' is reset to a default, so keys absent from the file keep those defaults. After parsing, the
' lists are checked and deduplicated, and for older structure versions upgraded. The form is then
' refreshed, the file is added to the recent list and CompareFile is set for the next call.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO

Partial Module Guardian

    ''' <summary>
    ''' FileName is the project to load. AnswerOf controls only the two "invalid file" message
    ''' boxes; the too-new version box is shown regardless. When AsImage is True the file contents
    ''' are not read, so the project is reset to defaults and the finishing steps run with no
    ''' records applied.
    ''' </summary>
    Public Sub OpenLibrary(ByVal FileName As String, Optional ByVal AnswerOf As Boolean = True,
                           Optional ByVal AsImage As Boolean = False)

        ' With On Error Resume Next, a statement that raises an error is skipped and execution
        ' continues with the next one. A record whose value fails to convert, or has too few
        ' fields, therefore leaves the affected setting at its earlier value while parsing moves
        ' on.
        On Error Resume Next

        ' The wait cursor is put back to the default at the end of the method and on the Document
        ' and Version exits.
        Cursor.Current = Cursors.WaitCursor

        Dim text As String = ""

        ' List holds the raw records and ObjInfo holds the key and value of one record. ImgInfo
        ' holds the comma-, pipe- or "(IMG)"-separated fields of a value.
        Dim List() As String
        Dim ObjInfo() As String
        Dim ImgInfo() As String

        ' Becomes True only when a Version record is lower than StructureCurrent; it then triggers
        ' DataUpgrade on all six lists at the end.
        Dim IsOld As Boolean = False

        ' These form resets run before the file is checked, so they happen even when the file does
        ' not exist.
        frmMain.xZoom = 0
        frmMain.PZOOM.Image = Nothing
        frmMain.PNZO.Visible = False
        frmMain.ThemesBaseSetup()
        frmMain.PALC3.Enabled = False
        frmMain.StateOf = 0

        frmMain.CursorsSetup(Cursors.Arrow)

        ' A missing file skips all loading; only the form resets above and the final cursor
        ' restore take effect.
        If File.Exists(FileName) Then

            If AsImage Then


            Else

                ' FileShare.Read lets other readers open the same file while it is being loaded.
                Using fs As FileStream = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read,
                                       4096, FileOptions.None)

                    Using r As BinaryReader = New BinaryReader(fs, System.Text.Encoding.UTF8)

                        fs.Seek(0, SeekOrigin.Begin)
                        ' ReadString reads one string with a 7-bit encoded length prefix from the
                        ' start of the file, decoded as UTF-8, so the whole project is that single
                        ' string and any bytes after it are ignored. On an empty or truncated file
                        ' the read raises an error, which is passed over, leaving text empty so
                        ' the check below rejects the file.
                        text = r.ReadString

                        r.Close()

                    End Using

                    fs.Close()

                End Using

                ' This exit happens before any shared state is cleared, so the project that was
                ' already open stays intact.
                If text = "" Then

                    If AnswerOf = True Then

                        MsgBox("Can't open file: File damage or file format is invalid!" & vbNewLine &
                               "Filename: " & FileName, MsgBoxStyle.Critical, ApplicationTitle)

                    End If

                    Exit Sub

                End If

                ' CompareFile holds the file loaded by the previous call. Opening a different file
                ' hides the drawing surface during loading and shows it again near the end. On the
                ' first load (empty CompareFile) or a reload of the same file, the surface stays
                ' visible.
                Select Case CompareFile

                    Case "", FileName

                    Case Else

                        frmMain.pDRAW.Image = Nothing
                        frmMain.pDRAW.Visible = False
                        frmMain.pHOLD.Invalidate()

                End Select

            End If

            ' Clearing and defaulting every setting here means a key missing from the file ends up
            ' with the default below, not the value from the previously open project.
            ObjectBase.Clear()
            ImageBase.Clear()
            TextureBase.Clear()

            ' Each page background starts as opaque white (alpha, red, green and blue all 255)
            ' until a BackColorPage record replaces it.
            BackColorPage1 = New Pen(Color.FromArgb(255, 255, 255, 255))
            BackColorPage2 = New Pen(Color.FromArgb(255, 255, 255, 255))
            BackColorPage3 = New Pen(Color.FromArgb(255, 255, 255, 255))
            BackColorPage4 = New Pen(Color.FromArgb(255, 255, 255, 255))
            BackColorPage5 = New Pen(Color.FromArgb(255, 255, 255, 255))
            BackColorPage6 = New Pen(Color.FromArgb(255, 255, 255, 255))

            BackgroundAuto = True

            BackgroundBitmap = Nothing

            BackgroundX = 0
            BackgroundY = 0
            BackgroundW = 0
            BackgroundH = 0

            DontPrintZeroValues = False

            WatermarkProject = False

            TemplateCode = ""
            ThumbnailImageOf = "" : PreviewImageOf = "" : PreviewInsideOf = ""

            ' Logo settings go back to their defaults here; the Logo records below overwrite
            ' individual fields.
            LogoDefaultSettings()

            TemplateForDanish = False
            ' The menu check marks are kept in step with their flags here, and again whenever the
            ' matching record is read.
            frmMain.AD10ToolStripMenuItem.Checked = TemplateForDanish

            DPIRulerCalibrationX = 0
            DPIRulerCalibrationY = 0

            ' Five page lists are cleared, while six page background pens are reset above.
            Page01Base.Clear()
            Page02Base.Clear()
            Page03Base.Clear()
            Page04Base.Clear()
            Page05Base.Clear()

            ' PageIndex is set to 0 before the view refresh, so the view does not point at a page
            ' of the previous project.
            frmMain.PageIndex = 0
            frmMain.UView1.UpdateView()

            ImplanteCode = 0

            AsFreeTemplates = False
            frmMain.AD11ToolStripMenuItem.Checked = AsFreeTemplates

            ' Removes the child controls of the previous project; FormControlsHandle recreates
            ' controls for each ItemOf record.
            frmMain.pDRAW.Controls.Clear()

            If AsImage = True Then

            Else

                '------------------------------------------------------------------------------ text Importer
                List = Split(text, "</Value>")

                ' The text is split on the closing marker and each piece on the opening marker.
                ' "Version<Value>3</Value>FontName<Value>Arial</Value>" gives "Version<Value>3",
                ' "FontName<Value>Arial" and a trailing empty string whose key "" matches no case.
                ' Keys are compared in lower case, so "VERSION" and "Version" are alike, and
                ' records are applied in file order.
                For i As Long = 0 To UBound(List)

                    ' ObjInfo(0) is the key and ObjInfo(1) is the value; a value that itself
                    ' contains the opening marker is cut short at it.
                    ObjInfo = Split(List(i), "<Value>")

                    Select Case LCase(ObjInfo(0))

                        Case LCase("Document")

                            ' The Document value must equal DocumentType exactly; any other value
                            ' stops the load.
                            Select Case ObjInfo(1)

                                Case DocumentType

                                Case Else

                                    If AnswerOf = True Then

                                        MsgBox("Can't open file: File damage or file format is invalid!" & vbNewLine &
                                               "Filename: " & FileName, MsgBoxStyle.Critical, ApplicationTitle)

                                    End If

                                    ' Exit Sub stops reading records, and the recent-file entry,
                                    ' title update and the rest of the load below do not run. The
                                    ' three lines before it show the drawing surface again and
                                    ' restore the cursor. Any keys that came before Document have
                                    ' already been applied.
                                    frmMain.pDRAW.Visible = True
                                    frmMain.pHOLD.Invalidate()
                                    Cursor.Current = Cursors.Default
                                    Exit Sub

                            End Select

                        Case LCase("Version")

                            ' Records placed before Version in the file have already been applied
                            ' by the time the version is compared.
                            StructureVersion = ObjInfo(1)

                            ' A version equal to StructureCurrent leaves IsOld False and a lower
                            ' one sets it True; a higher version is handled by the next Select.
                            Select Case StructureVersion

                                Case StructureCurrent

                                    IsOld = False

                                Case Is < StructureCurrent

                                    IsOld = True

                            End Select

                            Select Case StructureVersion

                                Case Is > StructureCurrent

                                    ' For a file from a newer structure, ChangesOf is cleared and
                                    ' the message is shown whatever AnswerOf says. Records read so
                                    ' far stay applied, while the recent list, title and
                                    ' CompareFile are left as they were.
                                    ChangesOf = False

                                    MsgBox("Can't open this file because the file is newer the your version of" & vbNewLine &
                                           "CalvaVex Creative Studio! Please download the latest version and" & vbNewLine &
                                           "upgrade your CalvaVex Creative Studio..." & vbNewLine & vbNewLine &
                                           "Current Structure (" & StructureCurrent & ")" &
                                           " Your Project Structure (" & StructureVersion & ")" & vbNewLine &
                                           "Filename: " & FileName, MsgBoxStyle.Exclamation, ApplicationTitle)

                                    frmMain.pDRAW.Visible = True
                                    frmMain.pHOLD.Invalidate()
                                    Cursor.Current = Cursors.Default
                                    Exit Sub

                            End Select

                        Case LCase("CreatedBy")

                            Select Case ObjInfo(1)

                                ' An empty CreatedBy value is replaced by the text of
                                ' mLang.I10400A.
                                Case ""

                                    CreatedBy = mLang.I10400A

                                Case Else

                                    CreatedBy = ObjInfo(1)

                            End Select

                        Case LCase("DontPrintZeroValues")

                            ' The value is converted implicitly to Boolean, so "True" or "False"
                            ' text works. A value that cannot convert raises an error that is
                            ' passed over, leaving the default False.
                            DontPrintZeroValues = ObjInfo(1)
                            frmMain.DontPrintZeroValuesToolStripMenuItem.Checked = DontPrintZeroValues

                        Case LCase("FontName")

                            frmMain.TextName = ObjInfo(1)
                            ' The stored font name passes through CheckFontName before it is kept.
                            frmMain.TextName = CheckFontName(frmMain.TextName)

                        Case LCase("ShapesMenu")

                            frmMain.UShape1.ComposingSetup(ObjInfo(1))

                        Case LCase("VariantStyle")

                            ' The value has three comma-separated fields. The first is a path, of
                            ' which only the file name is kept; then come the menu and the view,
                            ' and the view is passed to StyleView on both style controls.
                            ImgInfo = Split(ObjInfo(1), ",")
                            frmMain.UStyle1.VariantFile = Path.GetFileName(ImgInfo(0))
                            frmMain.UStyle1.VariantMenu = ImgInfo(1)
                            frmMain.UStyle1.StyleView(ImgInfo(2))
                            frmMain.UStyle1.LoadStyle(frmMain.UStyle1.VariantFile, frmMain.UStyle1.VariantMenu, False)

                            ' UStyle2 reloads with its own current VariantFile and VariantMenu;
                            ' only the view comes from this record.
                            frmMain.UStyle2.StyleView(ImgInfo(2))
                            frmMain.UStyle2.LoadStyle(frmMain.UStyle2.VariantFile, frmMain.UStyle2.VariantMenu, False)

                        Case LCase("RulerIndex")

                            ' The index is stored first because RulerShow is then called with the
                            ' stored value.
                            frmMain.RulerIndex = ObjInfo(1)
                            frmMain.RulerShow(frmMain.RulerIndex)

                        Case LCase("RulerCalibration")

                            ' Two comma-separated values, X then Y; both stay 0 when the record is
                            ' absent.
                            ImgInfo = Split(ObjInfo(1), ",")
                            DPIRulerCalibrationX = ImgInfo(0)
                            DPIRulerCalibrationY = ImgInfo(1)

                        Case LCase("PagesShowOf")

                            frmMain.PagesShowOf = ObjInfo(1)

                        Case LCase("ImplanteOf")

                            ImplanteCode = ObjInfo(1)

                        Case LCase("TemplatesOf")

                            AsFreeTemplates = ObjInfo(1)
                            frmMain.AD11ToolStripMenuItem.Checked = AsFreeTemplates

                        Case LCase("TemplateCode")

                            TemplateCode = ObjInfo(1)

                        Case LCase("TemplateForDanish")

                            TemplateForDanish = ObjInfo(1)
                            frmMain.AD10ToolStripMenuItem.Checked = TemplateForDanish

                        Case LCase("ImageWidth")

                            ' The drawing surface is sized directly from the stored width and
                            ' height values.
                            frmMain.pDRAW.Width = ObjInfo(1)

                        Case LCase("ImageHeight")

                            frmMain.pDRAW.Height = ObjInfo(1)

                        ' These keys are recognised and produce no change when read.
                        Case LCase("RealtimeMove")

                        Case LCase("GridInside")

                        Case LCase("ShowGrid")

                        Case LCase("Midpoint")

                        Case LCase("Startpoint")

                        Case LCase("ShowIndex")

                        Case LCase("ShowMaker")

                        Case LCase("EdgeIndex")

                            ' The raw value goes to EdgeSet unchanged.
                            EdgeSet(ObjInfo(1))

                        Case LCase("ShowEdge")

                            frmMain.CHDE.Checked = ObjInfo(1)

                        Case LCase("GridWidth")

                            ' The grid width is also written to the TGRD text box so the form
                            ' shows the loaded value.
                            GridWidth = ObjInfo(1)
                            frmMain.TGRD.Text = GridWidth

                        Case LCase("ThemeColor")

                            ' ThemeColor holds alpha, red, green and blue. The lookup string uses
                            ' red, green and blue joined by ", ", so "255,40,90,160" gives "40,
                            ' 90, 160". If ThemesBase lacks that string, the fixed colour 202, 81,
                            ' 0 replaces it on three controls.
                            ImgInfo = Split(ObjInfo(1), ",")
                            frmMain.OU10.BackColor = New Pen(Color.FromArgb(ImgInfo(0), ImgInfo(1), ImgInfo(2), ImgInfo(3))).Color

                            Dim xTheme As String = ImgInfo(1) & ", " & ImgInfo(2) & ", " & ImgInfo(3)

                            Select Case frmMain.ThemesBase.Contains(xTheme)

                                Case False

                                    Dim [xOR] As New Pen(Color.FromArgb(255, 202, 81, 0))

                                    frmMain.OU10.BackColor = [xOR].Color
                                    frmMain.PBUI.BackColor = [xOR].Color
                                    frmMain.PBCP.BackColor = [xOR].Color
                                    frmMain.Invalidate()

                                Case True

                            End Select

                            ' Files with a lower structure version always get the fixed colour,
                            ' even when their theme string is in ThemesBase.
                            Select Case StructureVersion

                                Case StructureCurrent

                                Case Is < StructureCurrent

                                    Dim [xOR] As New Pen(Color.FromArgb(255, 202, 81, 0))
                                    frmMain.OU10.BackColor = [xOR].Color
                                    frmMain.PBUI.BackColor = [xOR].Color
                                    frmMain.PBCP.BackColor = [xOR].Color
                                    frmMain.Invalidate()

                            End Select

                            ' PBCP finally copies whatever OU10 ended with, so the two agree in
                            ' every branch.
                            frmMain.PBCP.BackColor = frmMain.OU10.BackColor

                        Case LCase("ColorPalette")

                            ' Only the file name is kept and looked up in the Palette folder
                            ' beside the application. A stored path ending in warm.txt becomes
                            ' StartupPath\Palette\warm.txt, and if that file is absent,
                            ' Default.txt from the same folder is opened instead.
                            Dim FN As String = Path.GetFileName(ObjInfo(1))
                            frmMain.PaletteFile = Application.StartupPath & "\Palette\" & FN

                            If File.Exists(frmMain.PaletteFile) Then

                            Else

                                frmMain.PaletteFile = Application.StartupPath & "\Palette\Default.txt"

                            End If

                            frmMain.PaletteOpen(frmMain.PaletteFile)

                        Case LCase("GridColor")

                            ' Grid and edge colours use four comma-separated fields: alpha, red,
                            ' green, blue.
                            ImgInfo = Split(ObjInfo(1), ",")
                            frmMain.GridColor = New Pen(Color.FromArgb(ImgInfo(0), ImgInfo(1), ImgInfo(2), ImgInfo(3)))

                        Case LCase("EdgeColor")

                            ImgInfo = Split(ObjInfo(1), ",")
                            frmMain.EdgeColor = New Pen(Color.FromArgb(ImgInfo(0), ImgInfo(1), ImgInfo(2), ImgInfo(3)))

                        Case LCase("ColorIndex0")

                            ' ColorIndex records use five fields: pen width first, then alpha,
                            ' red, green and blue. For example, "2,255,0,0,255" gives an opaque
                            ' blue pen two units wide. These pens are not reset before parsing, so
                            ' an absent record keeps the previous project's pen.
                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorA As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.aColor = ColorA

                        Case LCase("ColorIndex1")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorB As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.bColor = ColorB

                        Case LCase("ColorIndex2")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorC As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.cColor = ColorC

                        Case LCase("ColorIndex3")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorD As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.dColor = ColorD

                        Case LCase("ColorIndex4")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorE As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.eColor = ColorE

                        Case LCase("ColorIndex5")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorF As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.fColor = ColorF

                        Case LCase("ColorIndex6")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorG As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.gColor = ColorG

                        Case LCase("ColorIndex7")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorH As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.hColor = ColorH

                        Case LCase("ColorIndex8")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorI As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.iColor = ColorI

                        Case LCase("ColorIndex9")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorJ As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.jColor = ColorJ

                        Case LCase("ColorIndex10")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorK As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.kColor = ColorK

                        Case LCase("ColorIndex11")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorL As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.lColor = ColorL

                        Case LCase("ColorIndex12")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorM As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.mColor = ColorM

                        Case LCase("ColorIndex13")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorN As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            frmMain.nColor = ColorN

                        Case LCase("ColorIndex14")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage1 = ColorO

                        Case LCase("BackColorPage1")

                            ' Same five-field layout as the ColorIndex records; each replaces the
                            ' white default for its page.
                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage1 = ColorO

                        Case LCase("BackColorPage2")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage2 = ColorO

                        Case LCase("BackColorPage3")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage3 = ColorO

                        Case LCase("BackColorPage4")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage4 = ColorO

                        Case LCase("BackColorPage5")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage5 = ColorO

                        Case LCase("BackColorPage6")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorO As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3),
                                                                 ImgInfo(4)), ImgInfo(0))
                            BackColorPage6 = ColorO

                        Case LCase("ItemOf")

                            ' The value passes through GuidlineTextGet, then "{BR}" placeholders
                            ' become line breaks before the split on "|". Fields 0 and 70 go to
                            ' ImageAdd, so an item needs at least 71 fields; with fewer, the index
                            ' error is passed over and no image is added. ObjectAdd receives the
                            ' full text, and FormControlsHandle follows.
                            Dim TVA As String = ObjInfo(1)
                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)

                            ImgInfo = Split(TVA, "|")
                            ObjectAdd(TVA, False)
                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))
                            FormControlsHandle(TVA, True)

                        Case LCase("Page01")

                            ' Page records are decoded like ItemOf but only appended to their page
                            ' list and have their image registered; no object or control is
                            ' created for them.
                            Dim TVA As String = ObjInfo(1)
                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)
                            Page01Base.Add(TVA)

                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))

                        Case LCase("Page02")

                            Dim TVA As String = ObjInfo(1)
                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)
                            Page02Base.Add(TVA)

                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))

                        Case LCase("Page03")

                            Dim TVA As String = ObjInfo(1)

                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)
                            Page03Base.Add(TVA)

                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))

                        Case LCase("Page04")

                            Dim TVA As String = ObjInfo(1)

                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)
                            Page04Base.Add(TVA)

                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))

                        Case LCase("Page05")

                            Dim TVA As String = ObjInfo(1)

                            TVA = GuidlineTextGet(TVA)
                            TVA = Replace(TVA, "{BR}", vbNewLine)
                            Page05Base.Add(TVA)

                            ImgInfo = Split(TVA, "|")
                            ImageAdd(ImgInfo(0), ImgInfo(70))

                        Case LCase("BackgroundFile")

                            ' The value holds six "(IMG)"-separated fields: file, X, Y, width,
                            ' height and the auto flag. A Bitmap built from the ImageSetStream
                            ' result is kept as the background.
                            ImgInfo = Split(ObjInfo(1), "(IMG)")
                            Dim FN As String = ImgInfo(0)
                            Dim setBackground As Bitmap = New Bitmap(ImageSetStream(FN, 0, 0, False))
                            BackgroundBitmap = setBackground
                            BackgroundX = ImgInfo(1)
                            BackgroundY = ImgInfo(2)
                            BackgroundW = ImgInfo(3)
                            BackgroundH = ImgInfo(4)
                            BackgroundAuto = ImgInfo(5)

                        Case LCase("WatermarkProject")

                            ' When WatermarkGenerelt is True, the project's own watermark is not
                            ' used: WatermarkProject is forced False, and the text and colour
                            ' records are skipped with Continue For. WatermarkCode is applied
                            ' either way.
                            Select Case WatermarkGenerelt
                                Case Is = True

                                    WatermarkProject = False

                                Case Is = False

                                    WatermarkProject = ObjInfo(1)

                            End Select
                        Case LCase("WatermarkText")

                            If WatermarkGenerelt = True Then Continue For

                            WatermarkText = ObjInfo(1)

                        Case LCase("WatermarkColor")

                            ImgInfo = Split(ObjInfo(1), ",")
                            ' The colour is parsed before the global-watermark check but only
                            ' assigned when no global watermark is set.
                            Dim setColor As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3), ImgInfo(4)), ImgInfo(0))

                            If WatermarkGenerelt = True Then Continue For

                            WatermarkColor = setColor

                        Case LCase("WatermarkCode")

                            WatermarkCode = ObjInfo(1)

                        Case LCase("LogoInfoA")

                            ' Logo fields are stored as read, overwriting the defaults set by
                            ' LogoDefaultSettings.
                            LogoInfoA = ObjInfo(1)

                        Case LCase("LogoInfoB")

                            LogoInfoB = ObjInfo(1)

                        Case LCase("LogoInfoC")

                            LogoInfoC = ObjInfo(1)

                        Case LCase("LogoInfoD")

                            LogoInfoD = ObjInfo(1)

                        Case LCase("LogoImage")

                            LogoImage = ObjInfo(1)

                        Case LCase("LogoTextName")

                            LogoTextName = ObjInfo(1)

                        Case LCase("LogoTextName")

                            LogoTextName = ObjInfo(1)

                        Case LCase("LogoTextStyle")

                            LogoTextStyle = ObjInfo(1)

                        Case LCase("LogoTextColor")

                            ImgInfo = Split(ObjInfo(1), ",")
                            Dim ColorLTC As New Pen(Color.FromArgb(ImgInfo(1), ImgInfo(2), ImgInfo(3), ImgInfo(4)), ImgInfo(0))
                            LogoTextColor = ColorLTC

                        Case LCase("ThumbnailImage")

                            Dim ThumbImage As String = ObjInfo(1)

                            ' Values of two characters or fewer are ignored, so the empty default
                            ' from the reset stays.
                            Select Case Len(ThumbImage)
                                Case Is > 2
                                    ThumbnailImageOf = ThumbImage
                            End Select
                        Case LCase("PreviewImage")

                            Dim PreviewImage As String = ObjInfo(1)

                            Select Case Len(PreviewImage)
                                Case Is > 2
                                    PreviewImageOf = PreviewImage
                            End Select
                        Case LCase("PreviewInside")

                            Dim PreviewInside As String = ObjInfo(1)

                            Select Case Len(PreviewInside)
                                Case Is > 2
                                    PreviewInsideOf = PreviewInside
                            End Select
                    End Select

                Next

            End If

            ' All records have been read at this point, so each list is complete.
            ' SurroundProjectCheck runs on every list before RemoveDuplicates, and ObjectFontCheck
            ' comes last.
            ActivateDrawSurround = False
            SurroundProjectCheck(ObjectBase)
            SurroundProjectCheck(Page01Base)
            SurroundProjectCheck(Page02Base)
            SurroundProjectCheck(Page03Base)
            SurroundProjectCheck(Page04Base)
            SurroundProjectCheck(Page05Base)
            RemoveDuplicates(ObjectBase)
            RemoveDuplicates(Page01Base)
            RemoveDuplicates(Page02Base)
            RemoveDuplicates(Page03Base)
            RemoveDuplicates(Page04Base)
            RemoveDuplicates(Page05Base)
            ObjectFontCheck()

            frmMain.TemaSetup()

            ' The colour editor labels and sliders show the components of aColor, which is the
            ' ColorIndex0 pen from the file or, without that record, the earlier pen.
            frmMain.LCOA.Text = frmMain.aColor.Color.A
            frmMain.LCOR.Text = frmMain.aColor.Color.R
            frmMain.LCOG.Text = frmMain.aColor.Color.G
            frmMain.LCOB.Text = frmMain.aColor.Color.B

            frmMain.UCOR.ScrollSet = frmMain.aColor.Color.R
            frmMain.UCOG.ScrollSet = frmMain.aColor.Color.G
            frmMain.UCOB.ScrollSet = frmMain.aColor.Color.B
            frmMain.UCOA.ScrollSet = frmMain.aColor.Color.A

            ' Only the first six colour pens are copied to the swatch controls here.
            frmMain.PCOX.BackColor = frmMain.aColor.Color
            frmMain.PCOA.BackColor = frmMain.aColor.Color
            frmMain.PCOB.BackColor = frmMain.bColor.Color
            frmMain.PCOC.BackColor = frmMain.cColor.Color
            frmMain.PCOD.BackColor = frmMain.dColor.Color
            frmMain.PCOE.BackColor = frmMain.eColor.Color
            frmMain.PCOF.BackColor = frmMain.fColor.Color

            ' SelectedOf -1 leaves nothing selected. InfoF_Block is the object count followed by
            ' "e", so 12 loaded objects give "12e".
            SelectedOf = -1
            frmMain.InfoF_Block = ObjectBase.Count & "e"
            frmMain.PaperUpdate()
            ' PagesShowOf comes from the file, or keeps its earlier value when that record is
            ' absent.
            frmMain.PageWorkShow(frmMain.PagesShowOf)
            frmMain.UView1.UpdateView()
            frmMain.GraphicsUpdate()
            frmMain.ColorInvalidate()
            frmMain.Invalidate()
            ' The file is added to the recent list only on this path; the early exits above skip
            ' it.
            RecentAdd(FileName)

            frmMain.LBPGA.Invalidate()
            frmMain.LBPGB.Invalidate()
            frmMain.LBPGC.Invalidate()
            frmMain.LBPGD.Invalidate()
            frmMain.LBPGE.Invalidate()
            frmMain.LBPGF.Invalidate()

            ' UndoNew is called only after every list has its final, deduplicated content.
            UndoNew()

            Dim xFile As FileInfo = My.Computer.FileSystem.GetFileInfo(FileName)
            ' StructureSize is the file length on disk formatted by ConvertBytes.
            StructureSize = ConvertBytes(xFile.Length, True)
            frmMain.PBUI.Invalidate()

            ' FileTitle is the file name without its folder and is used for CommandFilePare and
            ' the tray text.
            Dim FileTitle As String = Path.GetFileName(FileName)
            FileTitle = Left(FileTitle, Len(FileTitle) - 0)
            CommandFilePare = FileTitle
            frmMain.OU10.Invalidate()

            Dim xTitle As String = "CalvaVex Creative Studio " & vbNewLine &
                                   "dbase: " & FileTitle & "..."

            frmMain.TrayIcon.Text = xTitle
            ' The last four characters are dropped, so "Plan.abc" becomes "Plan".
            frmMain.ImageFileName = Left(FileTitle, Len(FileTitle) - 4)

            ' ChangesOf is cleared once the load and refresh are done.
            ChangesOf = False

            ' The watermark indicator image is shown when either the global or the project
            ' watermark flag is True.
            Dim WatermarkNoData As Boolean = False

            Select Case WatermarkGenerelt
                Case Is = True

                    WatermarkNoData = True

            End Select

            Select Case WatermarkProject
                Case Is = True

                    WatermarkNoData = True

            End Select

            Select Case WatermarkNoData
                Case False
                    frmMain.PCWRT.Image = Nothing
                Case True
                    frmMain.PCWRT.Image = My.Resources.XF02A.ToBitmap
            End Select

            ' Second half of the hide/show decided before parsing: the drawing surface hidden for
            ' a different file is shown again here.
            Select Case CompareFile

                Case "", FileName

                Case Else
                    frmMain.pDRAW.Visible = True
                    frmMain.pHOLD.Invalidate()

            End Select

            ' Recorded so the next call can tell a reload of the same file from a different one.
            CompareFile = FileName

            frmMain.SetMainTitle()

            frmMain.CompareSettings = "None"
            frmMain.PreventMouse = False
            frmMain.pDRAW.Enabled = True
            frmMain.TmFocus.Interval = 1500
            frmMain.TmFocus.Enabled = True

            ' DataUpgrade runs on all six lists only when the Version record was lower than
            ' StructureCurrent. It runs after the lists are deduplicated and the form is
            ' refreshed.
            Select Case IsOld
                Case Is = True

                    DataUpgrade(IsOld, "OpenLibrary", FileName, ObjectBase)
                    DataUpgrade(IsOld, "OpenLibrary", FileName, Page01Base)
                    DataUpgrade(IsOld, "OpenLibrary", FileName, Page02Base)
                    DataUpgrade(IsOld, "OpenLibrary", FileName, Page03Base)
                    DataUpgrade(IsOld, "OpenLibrary", FileName, Page04Base)
                    DataUpgrade(IsOld, "OpenLibrary", FileName, Page05Base)

            End Select

            ' The wizard timer starts only when the recent folder has no Settings.txt and neither
            ' the templates panel nor the wizard is visible or flagged; any of these ends the
            ' method here.
            Dim SN As String = RecentFolder()
            Dim SF As String = SN & "\Settings.txt"
            SF = CollapsePath(SF)

            If File.Exists(SF) = True Then Exit Sub
            If frmMain.UTemplates1.Visible Then Exit Sub
            If WizardShow = True Then Exit Sub
            If frmWizard.Visible Then Exit Sub

            frmMain.TmWizard.Interval = 1500
            frmMain.TmWizard.Enabled = True

        End If

        ' Releases the loaded project string once parsing is finished.
        text = ""

        Cursor.Current = Cursors.Default

    End Sub

End Module
