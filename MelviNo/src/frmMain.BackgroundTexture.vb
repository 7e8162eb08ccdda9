' Lets a maintainer edit the background image, shape textures, shape styles, alignment and tool
' panels of the main drawing form. Every shape is one "|" separated record in ObjectBase, and each
' edit here changes a record field by index through ObjectChange. Edits that change shapes or the
' background first call UndoPoint, then set ChangesOf and start TmTech with a short interval.
' Texture images are stored as encoded strings that also serve as keys into TextureBase. File
' dialogs set PreventMouse and then start TmRelease at 500 ms, but only when it is not already
' running.
Imports MelviNo.Guardian

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "{System and Graphic International Functions}"
#End Region

    ''' <summary>
    ''' Builds a new record for shape IndexOf from StyleOf while keeping most fields of OriginalOf.
    ''' The loop runs over the fields of StyleOf, so its field count sets the length of the result.
    ''' Each listed index takes the original value. Every other index (1, 9, 36, 40, 41, 45–56, 59,
    ''' 60, 62 and above 70) keeps the StyleOf value. Because of On Error Resume Next, an index
    ''' missing from OriginalOf makes the assignment fail, so cs keeps the StyleOf value.
    ''' </summary>
    Private Sub StyleChange(IndexOf As Integer, OriginalOf As String, StyleOf As String)

        On Error Resume Next
        Dim st() As String, Ot() As String, Ps() As String, nStyle As String = ""
        Ot = Split(OriginalOf, "|")
        st = Split(StyleOf, "|")
        For zi = 0 To UBound(st) Step 1
            Dim cs As String = st(zi)
            ' Indexes listed here copy the field from OriginalOf unchanged.
            Select Case zi
                Case 0
                    cs = Ot(0)

                Case 2
                    cs = Ot(2)

                Case 3
                    cs = Ot(3)

                Case 4
                    cs = Ot(4)

                Case 5
                    cs = Ot(5)

                Case 6
                    cs = Ot(6)

                Case 7
                    cs = Ot(7)

                Case 8
                    cs = Ot(8)

                Case 10
                    cs = Ot(10)

                Case 11
                    cs = Ot(11)

                Case 12
                    cs = Ot(12)

                Case 13
                    cs = Ot(13)

                Case 14
                    cs = Ot(14)

                Case 15
                    cs = Ot(15)

                Case 16
                    cs = Ot(16)

                Case 17
                    cs = Ot(17)

                Case 18

                    ' Field 18 is a comma list. Only its item 13 comes from the original, and
                    ' items 0–17 come from StyleOf. For example, an original "…,12,9,…" and a new
                    ' "…,12,4,…" at item 13 give item 13 = 9 with all other items new. Items past
                    ' 17 are dropped.
                    Ps = Split(Ot(18), ",")
                    Dim OF18 = Ps(13)
                    Ps = Split(cs, ",")
                    Dim NF18 = Ps(0) & "," & Ps(1) & "," & Ps(2) & "," & Ps(3) & "," & Ps(4) & "," & Ps(5) & "," & Ps(6) & "," & Ps(7) &
                               "," & Ps(8) & "," & Ps(9) & "," & Ps(10) & "," & Ps(11) & "," & Ps(12) & "," & OF18 & "," & Ps(14) & "," & Ps(15) & "," & Ps(16) & "," & Ps(17)

                    cs = NF18

                Case 19
                    cs = Ot(19)

                Case 20
                    cs = Ot(20)

                Case 21
                    cs = Ot(21)

                Case 22
                    cs = Ot(22)

                Case 23
                    cs = Ot(23)

                Case 24
                    cs = Ot(24)

                Case 25
                    cs = Ot(25)

                Case 26
                    cs = Ot(26)

                Case 27
                    cs = Ot(27)

                Case 28
                    cs = Ot(28)

                Case 29
                    cs = Ot(29)

                Case 30
                    cs = Ot(30)

                Case 31
                    cs = Ot(31)

                Case 32
                    cs = Ot(32)

                Case 33
                    cs = Ot(33)

                Case 34
                    cs = Ot(34)

                Case 35
                    cs = Ot(35)

                Case 37
                    cs = Ot(37)

                Case 38
                    cs = Ot(38)

                Case 39
                    cs = Ot(39)

                Case 42
                    cs = Ot(42)

                Case 43
                    cs = Ot(43)

                Case 44
                    cs = Ot(44)

                Case 57
                    cs = Ot(57)

                Case 58
                    cs = Ot(58)

                Case 61
                    cs = Ot(61)

                Case 63
                    cs = Ot(63)

                Case 64
                    cs = Ot(64)

                Case 65
                    cs = Ot(65)

                Case 66
                    cs = Ot(66)

                Case 67
                    cs = Ot(67)

                Case 68
                    cs = Ot(68)

                Case 69
                    cs = Ot(69)

                Case 70
                    cs = Ot(70)

                Case Else
            End Select

            ' Each field is followed by "|", so the built string carries a trailing separator
            ' before CorrectString is applied.
            nStyle = nStyle & cs & "|"
        Next
        nStyle = CorrectString(nStyle)

        ' The record is stored and FormControlsHandle is called only when the result is non-empty.
        If nStyle <> "" Then
            ObjectBase(IndexOf) = nStyle
            FormControlsHandle(nStyle, False)
        End If
    End Sub

    ''' <summary>
    ''' Flips the menu check and the visibility of PNSD together. When the panel opens,
    ''' DialogPanelsBouns runs first, and then the panel is raised above the other controls. The
    ''' three handlers that follow apply the same pattern to PNSS, PNIM and PNCL.
    ''' </summary>
    Private Sub RawShapesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RawShapesToolStripMenuItem.Click
        On Error Resume Next
        Select Case RawShapesToolStripMenuItem.Checked
            Case True
                RawShapesToolStripMenuItem.Checked = False
                PNSD.Visible = False
            Case False
                DialogPanelsBouns()
                RawShapesToolStripMenuItem.Checked = True
                PNSD.Visible = True
                PNSD.BringToFront()
        End Select
    End Sub
    Private Sub MoreColorsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MoreColorsToolStripMenuItem.Click
        On Error Resume Next
        Select Case MoreColorsToolStripMenuItem.Checked
            Case True
                MoreColorsToolStripMenuItem.Checked = False
                PNSS.Visible = False
            Case False
                DialogPanelsBouns()
                MoreColorsToolStripMenuItem.Checked = True
                PNSS.Visible = True
                PNSS.BringToFront()
        End Select
    End Sub
    Private Sub ImageToolboxToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImageToolboxToolStripMenuItem.Click
        On Error Resume Next
        Select Case ImageToolboxToolStripMenuItem.Checked
            Case True
                ImageToolboxToolStripMenuItem.Checked = False
                PNIM.Visible = False
            Case False
                DialogPanelsBouns()
                ImageToolboxToolStripMenuItem.Checked = True
                PNIM.Visible = True
                PNIM.BringToFront()
        End Select
    End Sub
    Private Sub ColorToolboxToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ColorToolboxToolStripMenuItem.Click
        On Error Resume Next
        Select Case ColorToolboxToolStripMenuItem.Checked
            Case True
                ColorToolboxToolStripMenuItem.Checked = False
                PNCL.Visible = False
            Case False
                DialogPanelsBouns()
                ColorToolboxToolStripMenuItem.Checked = True
                PNCL.Visible = True
                PNCL.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Aligns the selected shape against pDRAW by rewriting record fields. It reads fields 3 and 4
    ''' (objX, objY) and fields 6 and 7 (BounX, BounY). CodeOf 1–5 come from the top, right, bottom,
    ''' left and fill menu items. Any other code only records an undo point. For CodeOf 2 with
    ''' pDRAW.Width 800 and BounX 100, field 3 becomes 800 − 100 − 1 = 699, field 4 becomes 0 and
    ''' field 7 becomes pDRAW.Height − 1. In every case only the final field-37 change passes True
    ''' as the last argument to ObjectChange.
    ''' </summary>
    Private Sub ObjectAlign(CodeOf As Integer)

        On Error Resume Next
        ' Without a selected shape nothing changes and no undo point is recorded.
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select
        ' The undo point is taken before any field is changed, so one undo restores the whole
        ' alignment.
        UndoPoint()

        Dim stg() As String
        Dim BounX As Integer, BounY As Integer
        ' SelectedOf indexes ObjectBase. Fields 6 and 7 are read before any change, so the offsets
        ' use the shape's current values.
        stg = Split(ObjectBase(SelectedOf), "|")
        Dim objX As Integer = stg(3)
        Dim objY As Integer = stg(4)
        BounX = stg(6)
        BounY = stg(7)

        Select Case CodeOf
            Case 1
                ObjectChange(SelectedOf, 3, 0, False)
                ObjectChange(SelectedOf, 4, 0, False)
                ObjectChange(SelectedOf, 6, pDRAW.Width - 1, False)
                ObjectChange(SelectedOf, 37, True, True)
            Case 2
                ObjectChange(SelectedOf, 3, pDRAW.Width - BounX - 1, False)
                ObjectChange(SelectedOf, 4, 0, False)
                ObjectChange(SelectedOf, 7, pDRAW.Height - 1, False)
                ObjectChange(SelectedOf, 37, True, True)
            Case 3
                ObjectChange(SelectedOf, 3, 0, False)
                ObjectChange(SelectedOf, 4, pDRAW.Height - BounY - 1, False)
                ObjectChange(SelectedOf, 6, pDRAW.Width - 1, False)
                ObjectChange(SelectedOf, 37, True, True)
            Case 4
                ObjectChange(SelectedOf, 3, 0, False)
                ObjectChange(SelectedOf, 4, 0, False)
                ObjectChange(SelectedOf, 7, pDRAW.Height - 1, False)
                ObjectChange(SelectedOf, 37, True, True)
            Case 5
                ObjectChange(SelectedOf, 3, 0, False)
                ObjectChange(SelectedOf, 4, 0, False)
                ObjectChange(SelectedOf, 6, pDRAW.Width - 1, False)
                ObjectChange(SelectedOf, 7, pDRAW.Height - 1, False)
                ObjectChange(SelectedOf, 37, True, True)
        End Select
    End Sub

    Private Sub AlignToTopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlignToTopToolStripMenuItem.Click
        On Error Resume Next
        ObjectAlign(1)
    End Sub
    Private Sub AlignToRightToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlignToRightToolStripMenuItem.Click
        On Error Resume Next
        ObjectAlign(2)
    End Sub
    Private Sub AlignToBottomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlignToBottomToolStripMenuItem.Click
        On Error Resume Next
        ObjectAlign(3)
    End Sub
    Private Sub AlignToLeftToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlignToLeftToolStripMenuItem.Click
        On Error Resume Next
        ObjectAlign(4)
    End Sub
    Private Sub AlignToFillToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlignToFillToolStripMenuItem.Click
        On Error Resume Next
        ObjectAlign(5)
    End Sub
#Region "{Background Image Processing}"

    Private Sub OpenBackgroundImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenBackgroundImageToolStripMenuItem.Click
        On Error Resume Next
        ' Opens the picker at the folder of the current BackgroundFile when that file exists.
        DialogBackgroundImage(BackgroundFile)
    End Sub
    ''' <summary>
    ''' Removes the background image and sets BackgroundAuto. The next image loaded through
    ''' BackgroundImageFile is therefore placed at 0,0 with the size of pDRAW.
    ''' </summary>
    Private Sub ClearBackgroundImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearBackgroundImageToolStripMenuItem.Click

        On Error Resume Next
        UndoPoint()
        BackgroundAuto = True
        ChangesOf = True
        BackgroundBitmap = Nothing
        BackgroundX = Nothing
        BackgroundY = Nothing
        BackgroundW = Nothing
        BackgroundH = Nothing
        ' Rebuilds the drawing surface without the bitmap before the timer runs.
        CreateWorld(pDRAW, True)
        ChangesOf = True
        TmTech.Interval = 10
        TmTech.Enabled = True
    End Sub
    Private Sub BackgroundSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackgroundSettingsToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing the form's default instance first makes the next access create a fresh
        ' frmGround, so UpdateOf(0) fills a new dialog each time.
        frmGround.Dispose()
        frmGround.UpdateOf(0)
        frmGround.ShowDialog()
    End Sub
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click

        On Error Resume Next
        ' If BackgroundBitmap is Nothing, the property access fails and is skipped, so Width stays
        ' 0 and the handler exits here.
        Dim Width As Integer = BackgroundBitmap.Width
        Select Case Width
            Case 0
                Exit Sub
        End Select

        ' The watermark is drawn on a copy, so the clipboard image carries it while
        ' BackgroundBitmap stays unchanged.
        Dim bt1 As New Bitmap(BackgroundBitmap)
        Dim bt2 As New Bitmap(bt1.Width, bt1.Height)
        Dim target As Graphics = Graphics.FromImage(bt2)
        target.DrawImage(bt1, 0, 0)
        DrawWatermark(target, bt1.Width, bt1.Height, WatermarkCode)

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(bt2)
        target.Dispose()
        bt1.Dispose()
    End Sub
    Private Sub PasteFromClipboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteFromClipboardToolStripMenuItem.Click

        On Error Resume Next
        Select Case My.Computer.Clipboard.ContainsImage
            Case True
                Dim img As New Bitmap(My.Computer.Clipboard.GetImage())
                ' The clipboard image goes through a fixed temporary file, so that pasting uses
                ' the same load path as opening a file.
                Dim btx As String = IO.Path.Combine(IO.Path.GetTempPath, "XCDGFT.dat")
                Select Case IO.File.Exists(btx)
                    Case True
                        IO.File.Delete(btx)
                End Select
                ' If the old temporary file could not be deleted, the handler stops rather than
                ' load stale contents.
                If IO.File.Exists(btx) Then Exit Sub
                ' Saved in ImageFormatOf, then loaded by BackgroundImageFile, which records the
                ' undo point and redraws.
                img.Save(btx, ImageFormatOf)
                Select Case IO.File.Exists(btx)
                    Case True
                        BackgroundImageFile(btx)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Shows an image picker and, on OK, loads the chosen file as the background.
    ''' </summary>
    Public Sub DialogBackgroundImage(Optional FileName As String = "")

        On Error Resume Next
        PreventMouse = True
        Dim TmpFile As String = IO.Path.GetFileName(FileName)
        ' Drops the last four characters to remove the extension, e.g. "sky.png" becomes "sky".
        ' With an empty FileName the call fails and is skipped, leaving TmpFile empty.
        TmpFile = Strings.Left(TmpFile, Len(TmpFile) - 4)
        Dim DilOpen As New OpenFileDialog
        With DilOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif"
            ' A previously used file reopens the picker at its folder. Otherwise the picker opens
            ' at the Background folder beside the executable.
            Select Case IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = IO.Path.GetDirectoryName(FileName)
                    .FileName = TmpFile
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Background"
                    .FileName = ""
            End Select
            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ' BackgroundFile is remembered, so the next call starts from this file's folder.
                BackgroundFile = .FileName
                BackgroundImageFile(BackgroundFile)
                Application.DoEvents()

            End If
        End With
        ' Runs whether or not the dialog was accepted.
        If TmRelease.Enabled = False Then
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads FileName as the background image and redraws pDRAW.
    ''' </summary>
    Public Sub BackgroundImageFile(FileName As String)

        On Error Resume Next
        Dim bt As New Bitmap(FileName)
        UndoPoint()
        ChangesOf = True
        ' Copying into a new Bitmap and disposing the file-based one releases the file, so it can
        ' be deleted or overwritten later, as the clipboard paste does.
        BackgroundBitmap = New Bitmap(bt)
        bt.Dispose()
        ' When BackgroundAuto is False, the earlier X, Y, W and H are kept and the new image uses
        ' the old placement.
        Select Case BackgroundAuto
            Case True
                BackgroundX = 0
                BackgroundY = 0
                BackgroundW = pDRAW.Width
                BackgroundH = pDRAW.Height
        End Select

        Guardian.CreateWorld(pDRAW, True)
        TmTech.Interval = 50
        TmTech.Enabled = True

    End Sub
#End Region

    ''' <summary>
    ''' Lets the user pick an image file and applies it as the texture of the selected shape, or of
    ''' each shape named in CheckString, through TextureOpen.
    ''' </summary>
    Private Sub OpenTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenTextureToolStripMenuItem.Click

        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select
        PreventMouse = True
        Dim TmpFile As String = TextureFile
        Dim TmpTurn As String = IO.Path.GetFileName(TmpFile)
        ' Same four-character extension strip as in DialogBackgroundImage.
        TmpTurn = Strings.Left(TmpTurn, Len(TmpTurn) - 4)
        Dim DilOpen As New OpenFileDialog
        With DilOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
            Select Case IO.File.Exists(TmpFile)
                Case True
                    .InitialDirectory = IO.Path.GetDirectoryName(TmpFile)
                    .FileName = TmpTurn
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Texture"
                    .FileName = ""
            End Select
            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ' Field 64 of the selected shape is reset to "0" before the new texture is
                ' applied.
                ObjectChange(SelectedOf, 64, "0", False)
                TextureFile = .FileName
                TextureOpen(TextureFile)
                Application.DoEvents()

            End If
        End With
        If TmRelease.Enabled = False Then
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If
    End Sub
    Private Sub ClearTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearTextureToolStripMenuItem.Click

        On Error Resume Next
        ClearTextureTool()
    End Sub
    ''' <summary>
    ''' Removes the texture from each targeted shape. Each shape's cached texture (keyed by field
    ''' 65) and its ImageBase entry (keyed by name) are dropped, and its texture fields are reset.
    ''' </summary>
    Public Sub ClearTextureTool()

        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        UndoPoint()
        ' "0" is the value written into field 65 of each cleared shape.
        TextureObject = "0"
        Dim Stg() As String

        ' A comma in CheckString makes it a list of several shape names and it is used as is.
        ' Otherwise it is replaced by the name in field 0 of the single selected shape. Shapes
        ' below match by exact name against the comma separated items of this string.
        If CheckString.Contains(",") = True Then

        Else
            Stg = Split(ObjectBase(SelectedOf), "|")
            CheckString = Stg(0)
        End If
        ' The loop runs over a copy of ObjectBase, so ObjectChange can rewrite records while it
        ' runs. Xx counts the position in that copy, which matches the index in ObjectBase.
        Dim mList As New ArrayList
        mList.Clear()

        For Each prnum As String In ObjectBase
            mList.Add(prnum)
        Next

        Dim Vname As String, ItemParts() As String

        Dim Mcount As Integer = mList.Count
        If Mcount <> 0 Then
            Dim Xx As Integer = 0

            For Each item As String In mList
                Stg = Split(item, "|")
                Vname = Stg(0)
                If IdInList(CheckString, Vname) = True Then
                    ItemParts = Split(item, "|")
                    ' Field 65 holds the encoded texture string, which is also its key in
                    ' TextureBase.
                    Dim TextureKey As String = ItemParts(65)
                    TextureBase.Remove(TextureKey)
                    ' Fields 65, 66 and 70 are reset so that the shape no longer refers to the
                    ' removed texture.
                    ObjectChange(Xx, 65, TextureObject, False)
                    ObjectChange(Xx, 66, TextureCode, False)
                    ObjectChange(Xx, 70, "0", False)
                    ImageBase.Remove(Vname)
                End If
                Xx = Xx + 1
            Next

            ' Redrawing and the timer start happen only when ObjectBase had at least one record,
            ' even if no name matched.
            ChangesOf = True
            GraphicsUpdate()
            TmTech.Interval = 10
            TmTech.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Like the texture file picker, but it accepts more formats (icons and metafiles), opens on
    ''' the Desktop by default and hands the file to TextureInsert instead of TextureOpen.
    ''' </summary>
    Private Sub InsertTextureImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertTextureImageToolStripMenuItem.Click

        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        PreventMouse = True
        Dim TmpFile As String = TextureFile
        Dim TmpTurn As String = IO.Path.GetFileName(TmpFile)
        TmpTurn = Strings.Left(TmpTurn, Len(TmpTurn) - 4)

        Dim DilOpen As New OpenFileDialog
        With DilOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf"
            Select Case IO.File.Exists(TmpFile)
                Case True
                    .InitialDirectory = IO.Path.GetDirectoryName(TmpFile)
                    .FileName = TmpTurn
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            If .ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ObjectChange(SelectedOf, 64, "0", False)
                TextureFile = .FileName
                TextureInsert(TextureFile, True, 0)
                Application.DoEvents()

            End If
        End With
        If TmRelease.Enabled = False Then
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If
    End Sub
    Private Sub CopyTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyTextureToolStripMenuItem.Click

        On Error Resume Next
        ' ExternalAdress(1, False, True) is called first, before the selection is checked.
        ExternalAdress(1, False, True)

        ' With no selected shape (SelectedOf = -1), the image from ImageSupply(False, False) is
        ' copied instead of a texture.
        Select Case SelectedOf
            Case -1
                Dim bnt As Image
                bnt = ImageSupply(False, False)
                Dim bt As New Bitmap(bnt)
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(bt)
            Case Else
                Select Case CheckObjectSelected(True, False, False)
                    Case False
                        Exit Sub
                End Select
                TextureCopy(TextureObject)
        End Select
    End Sub
    ''' <summary>
    ''' Pastes a clipboard image as the texture of the selected shape through the same temporary
    ''' file as the background paste.
    ''' </summary>
    Private Sub PasteTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteTextureToolStripMenuItem.Click

        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select
        Select Case My.Computer.Clipboard.ContainsImage
            Case True
                Dim img As New Bitmap(My.Computer.Clipboard.GetImage())
                Dim btx As String = IO.Path.Combine(IO.Path.GetTempPath, "XCDGFT.dat")
                Select Case IO.File.Exists(btx)
                    Case True
                        IO.File.Delete(btx)
                End Select
                ' Saved without a format argument, unlike the background paste, which passes
                ' ImageFormatOf.
                img.Save(btx)
                Select Case IO.File.Exists(btx)
                    Case True
                        ' Field 64 is reset and the file goes to TextureInsert, as in the Insert
                        ' Texture Image handler.
                        ObjectChange(SelectedOf, 64, "0", False)
                        TextureInsert(btx, True, 0)
                End Select
        End Select
    End Sub
    Private Sub EditImageToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles EditImageToolStripMenuItem1.Click

        On Error Resume Next
        ImageEdit()
    End Sub
    Private Sub SaveImageAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveImageAsToolStripMenuItem.Click

        On Error Resume Next
        TextureSave(TextureFile)
    End Sub
    ''' <summary>
    ''' Applies the image in FileName as a texture to each shape named in CheckString. A comma-free
    ''' CheckString is replaced by the selected shape's name.
    ''' </summary>
    Private Sub TextureOpen(FileName As String)

        On Error Resume Next
        UndoPoint()
        ' The current fill settings are reset so that the texture is not mixed with a hatch,
        ' gradient, blend or image fill left over from before.
        TextureCode = 0
        HatchIndex = -1
        GradientStyle = 0
        BlendStyle = "0"
        BlendIndex = 0
        ImageObject = "0"

        Dim Stg() As String

        If CheckString.Contains(",") = True Then

        Else
            Stg = Split(ObjectBase(SelectedOf), "|")
            CheckString = Stg(0)
        End If

        Dim mList As New ArrayList
        mList.Clear()

        For Each prnum As String In ObjectBase
            mList.Add(prnum)
        Next

        Dim Vname As String, ItemParts() As String
        Dim tmpstr As String, bt As Bitmap, bp As Bitmap

        Dim Mcount As Integer = mList.Count
        If Mcount <> 0 Then
            Dim Xx As Integer = 0

            For Each item As String In mList
                Stg = Split(item, "|")
                Vname = Stg(0)
                If IdInList(CheckString, Vname) = True Then
                    ItemParts = Split(item, "|")
                    ' Field 2 selects extra handling: "700" sets field 1 to 2, and "1700" sets
                    ' TextMethods to 4 and writes it to field 29.
                    Select Case ItemParts(2)
                        Case "700"
                            ObjectChange(Xx, 1, 2, False)
                        Case "1700"
                            TextMethods = 4
                            ObjectChange(Xx, 29, TextMethods, False)
                    End Select
                    ' The file is reduced to a 128×128 image and re-encoded as a JPEG string. That
                    ' string is both the texture data written to field 65 and its key in
                    ' TextureBase.
                    tmpstr = ImageGetStream(FileName, Imaging.ImageFormat.Png)
                    bt = New Bitmap(ImageSetStream(tmpstr, 128, 128, False))
                    bp = New Bitmap(bt, 128, 128)
                    tmpstr = ImageGetString(bp, Imaging.ImageFormat.Jpeg)
                    bp.Dispose()
                    bt.Dispose()
                    TextureObject = tmpstr
                    ' Any entry already stored under the same key is removed first, so the
                    ' following Add does not hit a duplicate key.
                    TextureBase.Remove(TextureObject)
                    Dim colO As Image = ImageSetStream(TextureObject, 0, 0, False)
                    TextureBase.Add(colO, TextureObject)
                    ObjectChange(Xx, 65, TextureObject, False)
                    ObjectChange(Xx, 66, TextureCode, False)
                    ObjectChange(Xx, 70, "0", False)
                    ' The shape's entry in ImageBase is removed, so the next drawing uses the new
                    ' texture.
                    ImageBase.Remove(Vname)
                End If
                Xx = Xx + 1
            Next

            ChangesOf = True
            GraphicsUpdate()
            TmTech.Interval = 50
            TmTech.Enabled = True
        End If
    End Sub

End Class
