' Holds the main form's texture, clipboard and selection commands, most of them working on
' ObjectBase, a list of pipe-delimited object records whose field 0 is the object ID.
' TextureInsert and TextureSave move a picture into or out of the texture fields of the selected
' records. Cut, copy, paste and delete pass records between ObjectBase and CutShapesBase or hand
' the work to CommandOf. Selection is shared state kept in three places: SelectedOf holds the
' index of the current record, CheckString holds a comma-separated list of selected IDs, and
' CheckBase holds the same IDs. MarkAllItems, DeselectAllItems, cut and paste rewrite these three
' together. TextureInsert, cut and the in-process paste call UndoPoint before they change any
' record.
Imports System.IO
Imports System.Threading
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports WIA
Imports CalvaVex
Imports Cratic

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    '//--------------------------------------------------------------------------------------------
    '// New textures images
    '//--------------------------------------------------------------------------------------------
    Public Sub TextureInsert(ByVal FileName As String, ByVal AnswerOf As Boolean, Optional ByVal ValueCode As Integer = 0)
        ' bStream first holds the string form of the file as PNG and later holds the string form
        ' of the finished texture, which becomes the texture key.
        Dim bStream As String, aStreamBrushImage As Image
        Dim aBitmap As Bitmap, bBrushImage As Bitmap
        ' SBT and bSbT each hold one record split on "|"; fields 2, 6 and 7 are read as the type
        ' code, width and height.
        Dim SBT() As String, bSbT() As String
        ' aArray is a copy of ObjectBase, so the loop below walks a fixed list while ObjectChange
        ' writes records by index.
        Dim aArray As New ArrayList, aValue As String
        ' uObject is the position of the current record; it lines up with ObjectBase because
        ' aArray was filled from ObjectBase in the same order.
        Dim uObject As Integer, uBound As Integer
        Dim TextureWidth As Integer, TextureHeight As Integer

        ' With On Error Resume Next, a failing step does not stop the insert; execution simply
        ' goes on to the next line.
        On Error Resume Next

        '// Add undo point
        Call UndoPoint()
        '// Reset
        TextureCode = 1 : HatchIndex = -1 : GradientStyle = 0 : BlendStyle = "0"
        ' These resets mean every record that gets the new texture loses any hatch, gradient or
        ' blend style it had before.
        BlendIndex = 0 : ImageObject = "0"
        ' When CheckString holds a comma, several objects are marked and it is used as is;
        ' otherwise it is narrowed to the ID of the single selected record.
        If CheckString.Contains(",") = True Then
            '// Take no action
        Else : SBT = Split(ObjectBase.Item(SelectedOf), "|") : CheckString = SBT(0)
        End If
        '// Clear
        aArray.Clear()
        '// Up all values
        For Each aValue In ObjectBase
            '// Add all values
            aArray.Add(aValue)
        Next
        '// Verify values
        uBound = aArray.Count()
        '// Verify values
        If uBound = 0 Then Exit Sub
        '// Verify values
        Select Case AnswerOf
            '// True
            Case True
                '// Ask
                Select Case MsgBox(mLang.I10740A, MsgBoxStyle.Question + MsgBoxStyle.YesNo, ApplicationTitle)
                    '// No
                    Case MsgBoxResult.No
                        ' Answering No sets ValueCode to 1, which crops the picture instead of
                        ' scaling it; Yes, or no question at all, keeps the caller's ValueCode.
                        ValueCode = 1
                End Select
            '// False - or do nothing
            Case False
        End Select
        '// Up all values
        uObject = 0
        '// Up all values
        For Each aValue In aArray
            '// Load all values
            SBT = Split(aValue, "|")
            '// Look for value
            Select Case IdInList(CheckString, SBT(0))
                '// True
                Case True
                    '// Load all values
                    bSbT = Split(aValue, "|")
                    '// Verify values
                    Select Case bSbT(2)
                        '// Image
                        Case Is = "1700"
                            '// Setup as a pasted texture picture
                            TextMethods = 4
                            '// Save archives
                            ObjectChange(uObject, 29, TextMethods, False)
                        '// Image
                        Case Is = "700"
                            '// Setup as a texture picture
                            ObjectChange(uObject, 1, 2, False)
                    End Select
                    '// Up all values
                    TextureWidth = Val(bSbT(6))
                    ' Each object's own width and height decide the texture size, so two marked
                    ' objects of different size get two different textures from the same file.
                    TextureHeight = Val(bSbT(7))
                    '// Up all values
                    bStream = ImageGetStream(FileName, ImageFormat.Png)
                    '// Up all values
                    bBrushImage = Nothing
                    ' Default path: the picture is fitted to the object. For example, a 1000 by
                    ' 500 file on a 200 by 100 object becomes a 200 by 100 texture.
                    aBitmap = New Bitmap(ImageSetStream(bStream, TextureWidth, TextureHeight, False))
                    ' This Bitmap constructor scales the image to TextureWidth by TextureHeight
                    ' pixels.
                    bBrushImage = New Bitmap(aBitmap, TextureWidth, TextureHeight)
                    '// Verify values
                    Select Case ValueCode
                        '// Resize image
                        Case Is = 1
                            '// Up all values
                            aBitmap.Dispose()
                            ' Crop path: the picture is reloaded with 0, 0 for the size, which is
                            ' passed here in place of the object's size.
                            aBitmap = New Bitmap(ImageSetStream(bStream, 0, 0, False))
                            bBrushImage.Dispose()
                            bBrushImage = Nothing
                            ' The new bitmap has the object's exact size, and the crop below is
                            ' drawn into it.
                            bBrushImage = New Bitmap(TextureWidth, TextureHeight)
                            '// Draw image
                            Dim newGraph As Graphics = Graphics.FromImage(bBrushImage)
                            '// Dimensions
                            Dim sRect As Rectangle = New Rectangle(0, 0, TextureWidth, TextureHeight)
                            ' Because the source and target rectangles are equal, the top-left
                            ' TextureWidth by TextureHeight block is copied at 1:1. With a 1000 by
                            ' 500 file and a 200 by 100 object, only the corner from (0,0) to
                            ' (200,100) is kept.
                            Dim dRect As Rectangle = New Rectangle(0, 0, TextureWidth, TextureHeight)
                            '// Draw the image on the new graphics of the bitmap
                            newGraph.DrawImage(aBitmap, sRect, dRect, GraphicsUnit.Pixel)
                            ' The Graphics object is disposed before the bitmap is encoded, so all
                            ' drawing is finished when ImageGetString reads the pixels.
                            newGraph.Dispose()
                    End Select
                    ' If building the bitmap failed, the record is skipped. uObject is raised here
                    ' because Continue For jumps past the increment at the end of the loop.
                    If bBrushImage Is Nothing Then uObject += 1 : Continue For
                    '// Set Base64
                    bStream = ImageGetString(bBrushImage, ImageFormat.Png)
                    ' Both bitmaps are disposed as soon as the string form exists; from here on
                    ' only the string and the image rebuilt from it are used.
                    aBitmap.Dispose()
                    bBrushImage.Dispose()
                    '// Save archives
                    TextureObject = bStream
                    '// Remove base64
                    TextureBase.Remove(TextureObject)
                    ' The same string is removed from TextureBase and then re-added under itself
                    ' as the key. This lets the Add succeed even when that texture string is
                    ' already stored.
                    aStreamBrushImage = ImageSetStream(TextureObject, 0, 0, False)
                    '// Image base
                    TextureBase.Add(aStreamBrushImage, TextureObject)
                    '// Save archives
                    ObjectChange(uObject, 65, TextureObject, False)
                    '// Save archives
                    ObjectChange(uObject, 66, TextureCode, False)
                    '// Save archives
                    ObjectChange(uObject, 70, "0", False)
                    '// Remove the image
                    ImageBase.Remove(SBT(0))
            End Select
            '// Up all values
            uObject += 1
        Next
        '// Do changes
        ChangesOf = True
        ' Redrawing happens once, after all the marked records have been updated, not once per
        ' record.
        GraphicsUpdate()
        TmTech.Interval = 50
        ' TmTech is armed to fire 50 ms later.
        TmTech.Enabled = True
    End Sub

    '//--------------------------------------------------------------------------------------------
    '// A textures Save As
    '//--------------------------------------------------------------------------------------------
    Private Sub TextureSave(ByVal FileName As String)
        ' SBT is the selected record; field 65 holds its texture string, and "0" there means no
        ' texture.
        Dim SBT() As String
        Dim bBitmap As Bitmap
        ' PASV is the name suggested in the dialog.
        Dim PASV As String
        Dim FileExtension As String

        ' Under On Error Resume Next, a failed save does not raise an error, and the lines after
        ' it still run.
        On Error Resume Next

        '// Verify values
        Select Case CheckObjectSelected(True, False, False)
            '// Exit
            Case Is = False : Exit Sub
        End Select
        '// Load all values
        SBT = Split(ObjectBase.Item(SelectedOf), "|")
        '// Look for value
        Select Case SBT(0)
        End Select
        '// Verify values
        Select Case SBT(65)
            '// Empty
            Case Is = "0"
                '// Exit
                Exit Sub
            ' Any value other than "0" in field 65 counts as a texture that can be saved.
            Case Else
                '// Verify values
                Select Case ApplicationProvide
                    ' When ApplicationProvide is 0, the user must confirm before the dialog opens;
                    ' any other value skips the question.
                    Case Is = 0
                        '// Ask for permission
                        Select Case MsgBox(mLang.I10026A, MsgBoxStyle.Question + MsgBoxStyle.YesNo, ApplicationTitle)
                            '// No
                            Case MsgBoxResult.No
                                ' Leaving here happens before PreventMouse is set and before
                                ' TmRelease is armed.
                                Exit Sub
                        End Select
                End Select
                '// Prevent
                PreventMouse = True
                '// Verify values
                PASV = System.IO.Path.GetFileName(FileName)
                '// Verify values
                PASV = Microsoft.VisualBasic.Left(PASV, Len(PASV) - 0)
                '// Up all values
                Dim SaveFileDialog As New SaveFileDialog()
                '// Up all values
                With SaveFileDialog
                    '// Up all values
                    .AddExtension = True
                    ' The target file may be new, but its folder must already exist.
                    .CheckFileExists = False
                    ' Left with length minus 0 leaves PASV unchanged, so an existing FileName is
                    ' offered with its full name and extension.
                    .CheckPathExists = True
                    ' The filter order must match the TextureFilter numbers set for each extension
                    ' below.
                    .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|Portable Graphics (*.png)|*.png|" &
                     "Tagged Image File (*.tif)|*.tif|Windows Metafile (*.wmf)|*.wmf|Windows Enhanced Metafile (*.emf)|*.emf|Exchangeable Image (*.exif)|*.exif|" &
                     "Windows Icon File (*.ico)|*.ico|Portable Document Format (*.pdf)|*.pdf"
                    ' TextureFilter holds the 1-based filter position from the last save (bmp 1 up
                    ' to ico 9), so the dialog reopens on that format. It is 0 before the first
                    ' save, and saving as PDF leaves it unchanged.
                    .FilterIndex = TextureFilter
                    '// Verify values
                    Select Case System.IO.File.Exists(FileName)
                        '// True
                        Case True
                            '// Verify values
                            Select Case True
                                '// Yes
                                Case Is = True
                                    '// Up all values
                                    .InitialDirectory = Path.GetDirectoryName(FileName)
                                    '// Save string
                                    .FileName = PASV
                            End Select
                        '// False
                        Case False
                            '// Verify values
                            PASV = System.IO.Path.GetFileName(CommandFileName)
                            '// Verify values
                            PASV = Microsoft.VisualBasic.Left(PASV, Len(PASV) - 4)
                            '// Save string
                            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                            '// Save string
                            .FileName = PASV
                    End Select
                    ' The saved bitmap is a copy of the image that TextureGet returns for
                    ' TextureObject.
                    bBitmap = New Bitmap(TextureGet(TextureObject))
                    '// Verify values
                    If SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        '// Up all values
                        FileExtension = SaveFileDialog.FileName
                        '// Up all values
                        FileExtension = FileExtension.Substring(FileExtension.LastIndexOf(".") + 1).ToLower()
                        '// Verify values
                        Select Case FileExtension
                            '// Save format bmp
                            Case Is = "bmp"
                                '// Save
                                TextureFilter = 1
                                '// Save
                                bBitmap.Save(SaveFileDialog.FileName, ImageFormat.Bmp)
                            '// Save format jpg
                            Case Is = "jpg", _
                                      "jpeg"
                                '// Save
                                TextureFilter = 2
                                '// Save
                                bBitmap.Save(SaveFileDialog.FileName, ImageFormat.Jpeg)
                            '// Save format gif
                            Case Is = "gif"
                                '// Save
                                TextureFilter = 3
                                '// Save
                                bBitmap.Save(SaveFileDialog.FileName, ImageFormat.Gif)
                            '// Save format png
                            Case Is = "png"
                                '// Save
                                TextureFilter = 4
                                '// Save
                                bBitmap.Save(SaveFileDialog.FileName, ImageFormat.Png)
                            '// Save format tif
                            Case Is = "tif", _
                                      "tiff"
                                '// Save
                                TextureFilter = 5
                                '// Save
                                bBitmap.Save(SaveFileDialog.FileName, ImageFormat.Tiff)
                            '// Save format wmf
                            Case Is = "wmf"
                                '// Save
                                TextureFilter = 6
                                '// Save
                                Guardian.SaveMetafile(bBitmap, SaveFileDialog.FileName, True)
                            '// Save format emf
                            Case Is = "emf"
                                '// Save
                                TextureFilter = 7
                                '// Save
                                Guardian.SaveMetafile(bBitmap, SaveFileDialog.FileName, False)
                            '// Save format exif
                            Case Is = "exif"
                                '// Save
                                TextureFilter = 8
                                '// Save
                                Guardian.SaveJpgWithCompression(bBitmap, SaveFileDialog.FileName, 100)
                            '// Save format ico
                            Case Is = "ico"
                                '// Save
                                TextureFilter = 9
                                '// Save icon
                                IconFileSave(SaveFileDialog.FileName, bBitmap)
                            '// Save format pdf
                            Case Is = "pdf"
                                '// Save
                                PortableDocumentFormat(SaveFileDialog.FileName)
                        End Select
                        '// Save
                        TextureFile = .FileName
                    End If
                End With
                ' The dialog and the bitmap copy are disposed whether the user saved or cancelled.
                SaveFileDialog.Dispose()
                ' When no file exists, the suggested name comes from CommandFileName with its last
                ' four characters cut off; for example, "plan.abc" becomes "plan".
                bBitmap.Dispose()
                '// Verify values
                If TmRelease.Enabled = True Then Exit Sub
                '// Timer
                TmRelease.Interval = 500
                ' If TmRelease is already running, nothing more is done; otherwise it is started
                ' with a 500 ms interval.
                TmRelease.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Turns on square shaping for the selected object and turns off multiple resize.
    ''' </summary>
    Private Sub SquareShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SquareShapeToolStripMenuItem.Click

        On Error Resume Next

        ' Without a selected object, neither flag changes.
        Select Case CheckObjectSelected(True, False, False)
            '// Exit
            Case Is = False : Exit Sub
        End Select
        ' Square shaping and multiple resize are not kept on together; this handler and both
        ' square-ratio handlers uncheck multiple resize.
        MultipleResizeToolStripMenuItem.Checked = False
        ' SquareShape is set before the state check, so it stays True even when StateOf is one of
        ' the codes below.
        SquareShape = True
        Select Case StateOf
            Case Is = 1100, _
                      1110, _
                      1120, _
                      1130
                ' For StateOf 1100, 1110, 1120 and 1130, the LOSC value is not copied into LOSD
                ' and UOSD.
                Exit Sub
        End Select
        LOSD.Text = LOSC.Text
        ' Copying LOSC into both LOSD and its scroll control makes the two size inputs equal.
        UOSD.ScrollSet = LOSC.Text
    End Sub

    ''' <summary>
    ''' Toggles the square-ratio menu check and swaps the PCSQ picture to match; PCSQ_MouseDown runs
    ''' the same toggle from a left click.
    ''' </summary>
    Private Sub SquareRatioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SquareRatioToolStripMenuItem.Click

        On Error Resume Next

        '// Prevent
        MultipleResizeToolStripMenuItem.Checked = False
        '// Verify values
        Select Case SquareRatioToolStripMenuItem.Checked
            '// Checked
            Case Is = True
                '// Uncheck
                SquareRatioToolStripMenuItem.Checked = False
                '// Show image
                PCSQ.Image = My.Resources.XB001V.ToBitmap()
            '// Unchecked
            Case Else
                '// Check
                SquareRatioToolStripMenuItem.Checked = True
                '// Show image
                PCSQ.Image = My.Resources.XB002V.ToBitmap()
        End Select
    End Sub

    ''' <summary>
    ''' A left click on PCSQ works like the square-ratio menu item; other mouse buttons still
    ''' uncheck multiple resize but leave the ratio as it is.
    ''' </summary>
    Private Sub PCSQ_MouseDown(sender As Object, e As MouseEventArgs) Handles PCSQ.MouseDown

        On Error Resume Next

        '// Prevent
        MultipleResizeToolStripMenuItem.Checked = False
        '// Verify values
        Select Case e.Button
            Case Is = MouseButtons.Left
                '// Verify values
                Select Case SquareRatioToolStripMenuItem.Checked
                    '// Checked
                    Case Is = True
                        '// Uncheck
                        SquareRatioToolStripMenuItem.Checked = False
                        '// Show image
                        PCSQ.Image = My.Resources.XB001V.ToBitmap()
                    '// Unchecked
                    Case Else
                        '// Check
                        SquareRatioToolStripMenuItem.Checked = True
                        '// Show image
                        PCSQ.Image = My.Resources.XB002V.ToBitmap()
                End Select
        End Select
    End Sub

    '//--------------------------------------------------------------------------------------------
    '// Copy
    '//--------------------------------------------------------------------------------------------
    Private Sub CopyObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyObjectToolStripMenuItem.Click

        ' Copy depends on the editing state: in state 8 the points of UShape1 are copied, and in
        ' any other state command 30 is run.
        On Error Resume Next

        '// Verify values
        Select Case StateOf
            Case Is = 8
                '// Copy points
                UShape1.PointCopy()
            '// Perform user action
            Case Else
                ' Cut runs this same command 30 before it deletes the records.
                Call CommandOf(30, "None")
        End Select
    End Sub

    '//--------------------------------------------------------------------------------------------
    '// Paste
    '//--------------------------------------------------------------------------------------------
    Private Sub PasteShapesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteShapesToolStripMenuItem.Click

        ' In state 8, paste works on UShape1 points. Otherwise, records kept by a cut are pasted;
        ' if there are none, command 31 is run.
        On Error Resume Next

        '// Verify values
        Select Case StateOf
            Case Is = 8
                '// Paste points
                UShape1.PointPaste()
            '// Perform user action
            Case Else
                '// Verify values
                Select Case CutShapesBase.Count
                    '// Empty
                    Case Is = 0
                        ' This branch runs when there is no cut buffer, so the paste is left to
                        ' CommandOf(31).
                        Dim SBT() As String
                        '// Perform user action
                        Call CommandOf(31, "None")
                        ' The last record is selected, which after command 31 is taken to be the
                        ' newest one.
                        SelectedOf = ObjectBase.Count - 1
                        '// Verify values
                        Dim CValue As String = SelectedOf
                        '// Verify values
                        CheckBase.Clear()
                        '// Verify values
                        Select Case CheckBase.Contains(CValue)
                            '// True
                            Case True
                            '// False
                            Case False
                                '// Load all values
                                SBT = Split(ObjectBase.Item(SelectedOf), "|")
                                '// Update checklist
                                CheckBase.Add(SBT(0), CValue)
                                ' Because CheckBase was cleared just above, the Contains test
                                ' cannot be true, so the selection is always rebuilt as this
                                ' single ID.
                                CheckString = SBT(0)
                        End Select
                        ' UView1 is pointed at the same index as SelectedOf.
                        UView1.BodyIndex = SelectedOf
                    Case Else
                        '// Add undo point
                        Call UndoPoint()
                        ' PreventMouse is set for the whole paste.
                        PreventMouse = True
                        '// Up all values
                        Dim xidentifycode As Integer = 0, yidentifycode As Integer = 0, uidentifycode As Integer = 0, uObject As Integer = 0
                        ' cBound starts at the old count, which is the index where the first
                        ' pasted record lands, following the zero-based indexing used with
                        ' ObjectBase here.
                        Dim cBound As Integer = ObjectBase.Count
                        '// Up all values
                        Dim ArrayItems() As String
                        ' ExchangeObjectBase takes the records before the selection, and
                        ' ExchangePastedBase takes the old records from the selection onward; the
                        ' two are used to reorder the list.
                        Dim ExchangeObjectBase As New Collection
                        ' ExchangePasteBase collects the pasted records after their new position
                        ' has been written.
                        Dim ExchangePasteBase As New Collection
                        Dim ExchangePastedBase As New Collection
                        '// Up all values
                        For Each listvalue As String In CutShapesBase
                            ' uidentifycode counts the pasted records, and the first one sets the
                            ' anchor point for the rest.
                            uidentifycode += 1
                            ' Fields 3 and 4 of a record are read as its x and y positions.
                            ArrayItems = Split(listvalue, "|")
                            '// Renew object values
                            Dim RMCT As Integer = xRuler - Val(ArrayItems(3))
                            '// Renew object values
                            Dim RSCT As Integer = yRuler - Val(ArrayItems(4))
                            '// Add value
                            ObjectBase.Add(listvalue)
                            ' Because RMCT is xRuler minus x, PasteX is simply xRuler; in the same
                            ' way, PasteY is yRuler.
                            Dim PasteX As Integer = RMCT + Val(ArrayItems(3))
                            Dim PasteY As Integer = RSCT + Val(ArrayItems(4))
                            '// Verify values
                            Select Case uidentifycode
                                Case Is = 1
                                    ' The first record's original x and y are kept so the records
                                    ' after it keep their offsets from it.
                                    xidentifycode = Val(ArrayItems(3))
                                    yidentifycode = Val(ArrayItems(4))
                                '// Do action
                                Case Else
                                    ' For example, with the first record at (100,50), a second at
                                    ' (130,80) and the ruler at (400,300), they paste at (400,300)
                                    ' and (430,330).
                                    PasteX = PasteX + (Val(ArrayItems(3)) - xidentifycode)
                                    PasteY = PasteY + (Val(ArrayItems(4)) - yidentifycode)
                            End Select
                            '// Verify values
                            Select Case xRuler
                                ' The new position is written only when both ruler values lie
                                ' inside pDRAW. Otherwise the records keep the x and y they had
                                ' when cut.
                                Case Is < pDRAW.Width
                                    '// Verify values
                                    Select Case yRuler
                                        Case Is < pDRAW.Height
                                            ' cBound points at the record just appended, so only
                                            ' the pasted copy is moved.
                                            ObjectChange(cBound, 3, PasteX, False)
                                            ObjectChange(cBound, 4, PasteY, False)
                                    End Select
                            End Select
                            ' The record is read back after ObjectChange, so the copy kept in
                            ' ExchangePasteBase carries the updated position.
                            ExchangePasteBase.Add(ObjectBase.Item(cBound))
                            cBound += 1
                        Next
                        ' ExternalAdress is called with 0 here, while cut calls it with 1.
                        ExternalAdress(0, False, True)
                        '// Clear collection
                        CutShapesBase.Clear()
                        ' The count is taken again after the paste; an empty list clears the
                        ' selection.
                        uidentifycode = ObjectBase.Count
                        '// Verify values
                        Select Case uidentifycode
                            '// Empty
                            Case Is = 0
                                ' If there are no records, there is nothing left to select.
                                SelectedOf = -1
                        End Select
                        '// Verify values
                        Select Case SelectedOf
                            '// Nothing selected
                            Case Is = -1
                            ' Pasted records are moved to the selected index. For example,
                            ' [A,B,C,D] with SelectedOf 2 and pasted P1 and P2 becomes
                            ' [A,B,P1,P2,C,D].
                            Case Else
                                ' With no selection (-1), this block is skipped, and the pasted
                                ' records stay at the end.
                                uObject = 0
                                For Each listvalue As String In ObjectBase
                                    '// Verify values
                                    Select Case uObject
                                        ' Records before the selected index keep their places at
                                        ' the front.
                                        Case Is < SelectedOf
                                            ExchangeObjectBase.Add(listvalue)
                                        ' This bound leaves out the last ExchangePasteBase.Count
                                        ' records, which are the appended copies, so each pasted
                                        ' record is added back only once, from ExchangePasteBase.
                                        Case Is < ObjectBase.Count - ExchangePasteBase.Count
                                            ExchangePastedBase.Add(listvalue)
                                    End Select
                                    uObject += 1
                                Next
                                '// Renew
                                ObjectBase.Clear()
                                ' ObjectBase is rebuilt in three parts: the records before the
                                ' selection, then the pasted records, then the rest.
                                Select Case ExchangeObjectBase.Count
                                    '// Empty
                                    Case Is = 0
                                        '// Exit
                                        Exit Select
                                    Case Else
                                        For Each listvalue As String In ExchangeObjectBase
                                            '// Renew
                                            ObjectBase.Add(listvalue)
                                        Next
                                End Select
                                Select Case ExchangePasteBase.Count
                                    '// Empty
                                    Case Is = 0
                                        '// Exit
                                        Exit Select
                                    Case Else
                                        For Each listvalue As String In ExchangePasteBase
                                            ObjectBase.Add(listvalue)
                                        Next
                                End Select
                                Select Case ExchangePastedBase.Count
                                    '// Empty
                                    Case Is = 0
                                        '// Exit
                                        Exit Select
                                    Case Else
                                        For Each listvalue As String In ExchangePastedBase
                                            '// Renew
                                            ObjectBase.Add(listvalue)
                                        Next
                                End Select
                        End Select
                        ' The appended records are kept out of ExchangePastedBase, so the rebuilt
                        ' list holds each once. RemoveDuplicates has to run after the rebuild,
                        ' not before.
                        RemoveDuplicates(ObjectBase)
                        '// Verify values
                        CheckBase.Clear()
                        '// Verify values
                        CheckString = CutItemID
                        ' The selection is cleared and then moved to the first record whose ID
                        ' equals CutItemID; if no such record is found, it stays at -1.
                        SelectedOf = -1
                        '// Verify values
                        Select Case CutItemID
                            '// Empty
                            Case Is = ""
                            Case Else
                                ' The search stops at the first match, so when duplicates share
                                ' that ID, the earliest one wins.
                                uObject = 0
                                '// Up all values
                                For Each listvalue As String In ObjectBase
                                    '// Load all values
                                    ArrayItems = Split(listvalue, "|")
                                    '// Verify values
                                    Select Case ArrayItems(0)
                                        '// Verify values
                                        Case Is = CutItemID
                                            '// Verify values
                                            SelectedOf = uObject
                                            Exit For
                                    End Select
                                    uObject += 1
                                Next
                                '// Verify values
                                Select Case CheckBase.Contains(SelectedOf)
                                    '// True
                                    Case True
                                    '// False
                                    Case False
                                        '// Load all values
                                        ArrayItems = Split(ObjectBase.Item(SelectedOf), "|")
                                        '// Update checklist
                                        CheckBase.Add(ArrayItems(0), SelectedOf)
                                End Select
                        End Select
                        ' UView1 is told the new index, or -1 when nothing matched.
                        UView1.BodyIndex = SelectedOf
                        '// Trigger
                        If TmTech.Enabled = False Then
                            '// Timer
                            TmTech.Interval = 50
                            ' TmTech is started only if it is not already running, so an earlier
                            ' 50 ms run keeps its timing.
                            TmTech.Enabled = True
                        End If
                        ' Turning TmRelease off before setting it on restarts its 500 ms count
                        ' from now.
                        TmRelease.Enabled = False
                        '// Timer
                        TmRelease.Interval = 500
                        TmRelease.Enabled = True
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Cut copies the marked records into CutShapesBase, runs command 30, and then deletes the
    ''' marked objects; in state 8, nothing happens.
    ''' </summary>
    Private Sub CutShapesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutShapesToolStripMenuItem.Click
        Dim SBT() As String

        On Error Resume Next

        '// Verify values
        Select Case StateOf
            ' Unlike copy and paste, cut has no branch for point editing in state 8.
            Case Is <> 8
                '// Verify values
                Select Case CheckObjectSelected(True, False, False)
                    '// Exit
                    Case Is = False : Exit Sub
                End Select
                '// Load all values
                SBT = Split(ObjectBase.Item(SelectedOf), "|")
                '// Verify values
                Select Case SBT(2)
                    ' Records of type 9000 or 9001 are never cut. Instead, both the cut buffer and
                    ' the system clipboard are emptied, and the command stops.
                    Case Is = "9000", _
                              "9001"
                        CutShapesBase.Clear()
                        My.Computer.Clipboard.Clear()
                        Exit Sub
                End Select
                '// Add undo point
                Call UndoPoint()
                ' This runs after the undo point, so undo can restore the objects that are about
                ' to be removed.
                ExternalAdress(1, False, True)
                CutShapesBase.Clear()
                ' CutItemID remembers the selected ID, and paste uses it to find and select that
                ' record again.
                CutItemID = SBT(0)
                '// Verify values
                Select Case CheckString.Contains(",")
                    '// True
                    Case True
                        '// Exit
                        Exit Select
                    '// False
                    Case Else
                        '// Verify values
                        CheckString = SBT(0)
                End Select
                '// Up all values
                For Each listvalue As String In ObjectBase
                    '// Load all values
                    SBT = Split(listvalue, "|")
                    '// Look for value
                    Select Case IdInList(CheckString, SBT(0))
                        ' Only records whose ID is in CheckString are stored, as whole record
                        ' strings in ObjectBase order.
                        Case True
                            CutShapesBase.Add(listvalue)
                    End Select
                Next
                '// Perform user action
                Call CommandOf(30, "None")
                '// Verify values
                Select Case CheckString.Contains(",")
                    '// True
                    Case True
                        '// Exit
                        Exit Select
                    '// False
                    Case Else
                        '// Verify values
                        SBT = Split(ObjectBase.Item(SelectedOf), "|")
                        '// Update checklist
                        CheckString = SBT(0)
                End Select
                ' The single-selection ID is read again after CommandOf(30) because the selected
                ' record may have changed.
                RoutineUnlink()
                ' All objects listed in CheckString are deleted in one call.
                ObjectDelete(CheckString)
                UView1.PTEM.Invalidate()
                '// Renew
                CheckBase.Clear()
                '// Verify values
                CheckString = ""
                '// Changes on objects has been done = True
                ChangesOf = True
        End Select
    End Sub

    ''' <summary>
    ''' Delete is handed to CommandOf as command 32.
    ''' </summary>
    Private Sub DeleteObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteObjectToolStripMenuItem.Click

        On Error Resume Next

        '// Perform user action
        Call CommandOf(32, "None")
    End Sub

    ''' <summary>
    ''' Toggles the multiple-resize check; the square-shape and square-ratio handlers clear it.
    ''' </summary>
    Private Sub MultipleResizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MultipleResizeToolStripMenuItem.Click

        On Error Resume Next

        '// Verify values
        Select Case MultipleResizeToolStripMenuItem.Checked
            '// Checked
            Case Is = True
                '// Uncheck
                MultipleResizeToolStripMenuItem.Checked = False
            '// Unchecked
            Case Else
                '// Check
                MultipleResizeToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Marks every object through MarkAllItems.
    ''' </summary>
    Private Sub MarkAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAllToolStripMenuItem.Click

        On Error Resume Next

        '// Mark all items
        Call MarkAllItems()
    End Sub

    '//--------------------------------------------------------------------------------------------
    '// Mark all items
    '//--------------------------------------------------------------------------------------------
    Public Sub MarkAllItems()
        '// Up all values
        Dim CValue As String, pObject As Integer
        ' SBT holds each record split on "|", and only field 0, the ID, is used.
        Dim SBT() As String
        ' This does nothing when ObjectBase is empty, so the selection is left as it was.
        On Error Resume Next

        '// Verify values
        If ObjectBase.Count = 0 Then Exit Sub
        '// Verify values
        CheckString = ""
        '// Renew all values
        CheckBase.Clear()
        '// Up all values
        Dim Anext As String = ""
        '// Up all values
        Dim IntVal, IntCount As Integer, AKey As String
        '// Update checklist
        For Each CValue In ObjectBase
            '// Load all values
            SBT = Split(CValue, "|")
            '// Up all values
            AKey = CStr(IntVal)
            '// Add all values
            CheckBase.Add(SBT(0), AKey)
            '// Up all values
            Anext += SBT(0) & ","
            ' CheckBase keys are the positions "0", "1", "2" and so on, and each value is the ID
            ' at that position.
            IntVal = IntVal + 1
            ' IntCount ends equal to the number of records, which is what the message reports.
            IntCount = IntCount + 1
        Next
        '// Verify values
        Select Case UView1.CountFoundItemsToolStripMenuItem.Checked
            '// Allowed
            Case Is = True
                '// Verify values
                Select Case LanguagesFile
                    '// Danish
                    Case Is = "Danish.txt"
                        ' Shown only when CountFoundItems is checked; the Danish text is used when
                        ' LanguagesFile is "Danish.txt", and English otherwise.
                        MsgBox("Jeg har fundet " & IntCount & " objekt(er)", MsgBoxStyle.Information, ApplicationTitle)
                    '// English
                    Case Else
                        MsgBox("I have found " & IntCount & " object(s)", MsgBoxStyle.Information, ApplicationTitle)
                End Select
        End Select
        '// Verify values
        Select Case Microsoft.VisualBasic.Right(Anext, 1)
            Case Is = ","
                ' The trailing comma is dropped, so "A,B,C," becomes "A,B,C", the same form cut
                ' and TextureInsert test for commas.
                Anext = Microsoft.VisualBasic.Left(Anext, Len(Anext) - 1)
        End Select
        '// Reset
        IntVal = 0
        SelectedOf = -1
        ' Asking CheckBase for the item at position Count fetches the last entry added, which is
        ' the ID of the last record.
        pObject = CheckBase.Count
        Dim fObject As String = CheckBase.Item(pObject)
        '// Up all values
        For Each listvalue As String In ObjectBase
            '// Load all values
            SBT = Split(listvalue, "|")
            '// Verify values
            Select Case SBT(0)
                Case Is = fObject
                    ' SelectedOf becomes the first index holding that ID, which is normally the
                    ' last record.
                    SelectedOf = IntVal
                    Exit For
            End Select
            IntVal += 1
        Next
        UView1.BodyIndex = SelectedOf
        '// Verify values
        CheckString = Anext
        ' PIMG is repainted before TmTech is armed.
        PIMG.Invalidate()
        '// Timer
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    '//--------------------------------------------------------------------------------------------
    '// Deselect all items
    '//--------------------------------------------------------------------------------------------
    Public Sub DeselectAllItems()
        ' Clears every mark and sets SelectedOf to -1; when ObjectBase is empty, it returns at
        ' once and changes nothing.
        On Error Resume Next

        '// Verify values
        If ObjectBase.Count = 0 Then Exit Sub
        '// Verify values
        CheckString = ""
        '// Renew all values
        CheckBase.Clear()
        SelectedOf = -1
        '// Timer
        TmTech.Interval = 50
        ' TmTech is armed to fire 50 ms later, the same as after marking all.
        TmTech.Enabled = True
    End Sub

End Class
