Imports System.IO
Imports System.Drawing.Drawing2D

''' <summary>
''' The template browser shown in frmMain.PNTM. LT01 lists the template categories (the folders
''' under StartupPath\Templates), and PTEM shows the entries of Guardian.TemplatesEngine with the
''' pictures of Guardian.TemplatesLayout: group folders, a Go Back entry and the templates.
''' </summary>
Public Class uTemplates

#Region "Variables"
    ''' <summary>
    ''' One "X|Y|W|H" cell per TemplatesEngine entry, in the same order, so cell n (0-based) is
    ''' engine entry n + 1.
    ''' </summary>
    Private LocationBase As New Collection
    ''' <summary>
    ''' 0-based cell of the selected entry; -1 means nothing is selected.
    ''' </summary>
    Private BodyIndex As Integer = -1
    Private BodyWidth As Integer = 200
    Private BodyHeight As Integer = 190
    Private ScrollNavigation As Integer = -1
    ''' <summary>
    ''' The category folder shown, and the group folder inside it when one is open ("" = none).
    ''' </summary>
    Private TemplatesPath As String = ""
    Private TemplatesFolder As String = ""
#End Region

    ''' <summary>
    ''' LT01 reports its clicks late bound to its UserControl through MenuClickOf, so the list is
    ''' given this control as its host.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        LT01.UserControl = Me
    End Sub

#Region "  Resize  "

    Private Sub uTemplates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

        PSLA.Image = ImageAdjustColor(My.Resources.XI02A.ToBitmap, frmMain.MenuIconColorOf, True)
        PSLC.Image = ImageAdjustColor(My.Resources.XI01A.ToBitmap, frmMain.MenuIconColorOf, True)

        ShowFilenameToolStripMenuItem.Checked = TemplatesShowFilename
        ShowInGroupsToolStripMenuItem.Checked = TemplatesShowInGroups
        ShowMediaImageToolStripMenuItem.Checked = TemplatesShowMediaImage

        UpdateLanguages()
        SetAllMenuMenuStrip(MSNU, True)
    End Sub

    Private Sub uTemplates_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        PictureBox9.Left = 0
        PictureBox9.Top = 0
        PictureBox9.Width = Me.Width
        MSNU.Left = 0
        MSNU.Top = PictureBox9.Height
        MSNU.Width = Me.Width

        ' The group list runs down the left side; the grid fills the rest, with the scroll
        ' buttons in a 30 px column on the right and the info line under the grid.
        LT01.Left = 0
        LT01.Top = MSNU.Top + MSNU.Height + 4
        LT01.Height = Me.Height - LT01.Top - 2

        PAEN.Left = LT01.Left + LT01.Width + 6
        PAEN.Top = LT01.Top
        PAEN.Width = Me.Width - PAEN.Left - 30
        PAEN.Height = Me.Height - PAEN.Top - 24

        PSLA.Left = Me.Width - 24
        PSLC.Left = Me.Width - 24
        PSLA.Top = PAEN.Top + 6
        PSLC.Top = PAEN.Top + PAEN.Height - PSLC.Height

        LBIF.Left = PAEN.Left
        LBIF.Top = PAEN.Top + PAEN.Height + 3
        LBIF.Width = PAEN.Width

        LT01.UpdateView()
        ' The same entries are laid out again, so the selection stays.
        Dim KeepIndex As Integer = BodyIndex
        UpdatePanel(TemplatesEngine.Count)
        BodyIndex = KeepIndex
        ItemName()
    End Sub

    Private Sub uTemplates_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        e.Graphics.DrawLine(frmMain.LineColor, 0, MSNU.Top + MSNU.Height + 1, sender.Width + 1, MSNU.Top + MSNU.Height + 1)
    End Sub

#End Region

#Region "  Contents  "

    Private Function TemplatesRoot() As String
        Return Application.StartupPath & "\Templates"
    End Function

    ''' <summary>
    ''' Re-reads the Templates folder. Reload True starts again at the category TemplatesMenu
    ''' names; False keeps the category or group folder that is open, e.g. after a rename or a
    ''' change of language.
    ''' </summary>
    Public Sub UpdateContents(ByVal Reload As Boolean)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        CategorySetup()
        Select Case Reload Or TemplatesPath = ""
            Case True
                OpenMenuCategory()
            Case Else
                Select Case TemplatesFolder <> "" AndAlso Directory.Exists(TemplatesFolder)
                    Case True : OpenGroup(TemplatesFolder)
                    Case Else
                        Select Case Directory.Exists(TemplatesPath)
                            Case True : OpenCategory(TemplatesPath)
                            Case Else : OpenMenuCategory()
                        End Select
                End Select
        End Select
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills LT01 with one "text|folder|key" row per category folder, sorted by folder name; the
    ''' key counts from 1 and is what TemplatesMenu stores. The Wizard folder is the start-up
    ''' wizard's and is left out.
    ''' </summary>
    Private Sub CategorySetup()
        On Error Resume Next
        Dim FolderList As New ArrayList
        LT01.MenuTextArray.Clear()
        If Directory.Exists(TemplatesRoot()) = False Then GoTo CategoryNext
        For Each DirectoryItem As String In Directory.GetDirectories(TemplatesRoot())
            Select Case LCase(Path.GetFileName(DirectoryItem))
                Case "wizard"
                Case Else : FolderList.Add(Path.GetFileName(DirectoryItem))
            End Select
        Next
        FolderList.Sort()
        Dim KeyOf As Integer = 1
        For Each FolderName As String In FolderList
            LT01.MenuTextArray.Add(CategoryText(FolderName) & "|" & FolderName & "|" & KeyOf)
            KeyOf += 1
        Next
CategoryNext:
        LT01.UpdateView()
    End Sub

    ''' <summary>
    ''' Known category folders are shown by their text in the chosen language; any other folder
    ''' keeps its own name.
    ''' </summary>
    Private Function CategoryText(ByVal FolderName As String) As String
        Select Case LCase(FolderName)
            Case LCase("Brochures") : Return K10010B
            Case LCase("Business Card") : Return K10020B
            Case LCase("Catalog") : Return K10030B
            Case LCase("Covers") : Return K10040B
            Case LCase("Creation") : Return K10050B
            Case LCase("Greeting Card") : Return K10060B
            Case LCase("Icons") : Return K10070B
            Case LCase("Flowers") : Return K10080B
            Case LCase("Letterhead") : Return K10090B
            Case LCase("Logo") : Return K10100B
            Case LCase("Newsletters") : Return K10110B
            Case LCase("Portfolio") : Return K10120B
            Case LCase("Postcard") : Return K10130B
            Case LCase("Presentation") : Return K10140B
            Case LCase("Invoice") : Return K10150B
            Case LCase("Shapes") : Return K10160B
            Case LCase("Tutorials") : Return K10170B
            Case LCase("Wallpaper") : Return K10180B
            Case LCase("Photo") : Return K10190B
            Case LCase("Cartoon") : Return K10200B
            Case LCase("Clipart") : Return K10210B
            Case LCase("Paper Cuts") : Return K10220B
        End Select
        Return FolderName
    End Function

    ''' <summary>
    ''' Opens the category whose key is TemplatesMenu (the first one when the key is unknown).
    ''' Without category folders the templates lying in the Templates folder itself are shown.
    ''' </summary>
    Private Sub OpenMenuCategory()
        On Error Resume Next
        Select Case LT01.MenuTextArray.Count
            Case 0
                OpenCategory(TemplatesRoot())
            Case Else
                LT01.SetItemIndex(TemplatesMenu)
                If LT01.BodyIndex > LT01.MenuTextArray.Count - 1 Then LT01.BodyIndex = 0
                Dim MenuSplit As String() = Split(LT01.MenuTextArray(LT01.BodyIndex), "|")
                OpenCategory(TemplatesRoot() & "\" & MenuSplit(1))
        End Select
    End Sub

    ''' <summary>
    ''' Called late bound by LT01 when a category row is picked.
    ''' </summary>
    Public Sub MenuClickOf(ByVal ControlOf As String, ByVal TextOf As String, ByVal TitleOf As String, ByVal KeyOf As String)
        On Error Resume Next
        TemplatesMenu = CInt(KeyOf)
        OpenCategory(TemplatesRoot() & "\" & TitleOf)
    End Sub

    ''' <summary>
    ''' Shown in groups, a category lists its group folders (TemplatesPostedAdd, filtered by the
    ''' category's Group.txt); otherwise, or when no group folder qualifies, it lists every
    ''' template in the category folder and its group folders.
    ''' </summary>
    Private Sub OpenCategory(ByVal PathOf As String)
        On Error Resume Next
        TemplatesPath = PathOf
        TemplatesFolder = ""
        BodyIndex = -1
        Dim DirectoryOf As New Collection
        For Each DirectoryItem As String In Directory.GetDirectories(PathOf)
            Select Case LCase(Path.GetFileName(DirectoryItem))
                Case "wizard"
                Case Else : DirectoryOf.Add(DirectoryItem)
            End Select
        Next
        Select Case TemplatesShowInGroups AndAlso DirectoryOf.Count > 0
            Case True
                DirectoryGroupOpen(PathOf)
                TemplatesPostedAdd(DirectoryOf)
                If TemplatesEngine.Count = 0 Then TemplatesAllOf(PathOf, DirectoryOf)
            Case Else
                TemplatesAllOf(PathOf, DirectoryOf)
        End Select
        ItemName()
    End Sub

    ''' <summary>
    ''' Lists the templates of PathOf and of each folder in DirectoryOf as one run. TemplatesFiles
    ''' reads one folder at a time, so its base entries and images are gathered in step and put
    ''' back before TemplatesSearch builds the shown lists from them.
    ''' </summary>
    Private Sub TemplatesAllOf(ByVal PathOf As String, ByVal DirectoryOf As Collection)
        On Error Resume Next
        Dim BaseOf As New Collection, ImagesOf As New Collection
        Dim FolderOf As New Collection
        FolderOf.Add(PathOf)
        For Each DirectoryItem As String In DirectoryOf
            FolderOf.Add(DirectoryItem)
        Next
        For Each FolderItem As String In FolderOf
            TemplatesFiles(FolderItem)
            For i As Integer = 1 To TemplatesBase.Count
                BaseOf.Add(TemplatesBase(i))
                ImagesOf.Add(TemplatesImages(i))
            Next
        Next
        TemplatesBase.Clear()
        TemplatesImages.Clear()
        For i As Integer = 1 To BaseOf.Count
            TemplatesBase.Add(BaseOf(i))
            TemplatesImages.Add(ImagesOf(i))
        Next
        TemplatesSearch("", False)
    End Sub

    ''' <summary>
    ''' Lists the templates of one group folder, headed by the Go Back entry.
    ''' </summary>
    Private Sub OpenGroup(ByVal PathOf As String)
        On Error Resume Next
        TemplatesFolder = PathOf
        BodyIndex = -1
        TemplatesFiles(PathOf)
        TemplatesSearch("", True)
        ItemName()
    End Sub

    ''' <summary>
    ''' Kind of the engine entry in cell IndexOf: 0 a template file, 1 a group folder, 2 the Go
    ''' Back entry, -1 no entry.
    ''' </summary>
    Private Function EntryKind(ByVal IndexOf As Integer) As Integer
        On Error GoTo EntryNone
        Select Case IndexOf
            Case Is < 0, Is > TemplatesEngine.Count - 1 : Return -1
        End Select
        Dim EntryOf As String = TemplatesEngine(IndexOf + 1)
        If EntryOf.StartsWith("<_Go_Back_>") Then Return 2
        If EntryOf.StartsWith("<Directory>") Then Return 1
        Return 0
EntryNone:
        Return -1
    End Function

    ''' <summary>
    ''' The path of the entry in cell IndexOf: the file of a template, the folder of a group.
    ''' </summary>
    Private Function EntryPath(ByVal IndexOf As Integer) As String
        On Error GoTo PathNone
        Dim ArrayPart() As String = Split(TemplatesEngine(IndexOf + 1), "|")
        Return Replace(ArrayPart(0), "<Directory>", "")
PathNone:
        Return ""
    End Function

    ''' <summary>
    ''' Acts on a cell: a group folder opens, Go Back returns to the category, a template opens as
    ''' the project.
    ''' </summary>
    Private Sub OpenEntry(ByVal IndexOf As Integer)
        On Error Resume Next
        Select Case EntryKind(IndexOf)
            Case 0 : CreateTemplates(False)
            Case 1 : OpenGroup(EntryPath(IndexOf))
            Case 2 : OpenCategory(TemplatesPath)
        End Select
    End Sub

    Private Sub ItemName()
        On Error Resume Next
        Select Case EntryKind(BodyIndex)
            Case 0 : LBIF.Text = Path.GetFileName(EntryPath(BodyIndex))
            Case Else
                Select Case TemplatesEngine.Count
                    Case 0 : LBIF.Text = K10000D
                    Case Else : LBIF.Text = K10020E
                End Select
        End Select
    End Sub

#End Region

#Region "  Templates  "

    ''' <summary>
    ''' Opens the selected template as the project, the way the wizard opens its templates, and
    ''' closes the panel. AsNew keeps the template file untouched: the project is then untitled,
    ''' so the next save asks for a name.
    ''' </summary>
    Public Sub CreateTemplates(ByVal AsNew As Boolean)
        On Error Resume Next
        Select Case EntryKind(BodyIndex)
            Case 0
            Case 1, 2 : OpenEntry(BodyIndex) : Exit Sub
            Case Else : Exit Sub
        End Select
        Dim FileName As String = EntryPath(BodyIndex)
        Select Case File.Exists(FileName)
            Case False
                MsgBox(I10010A & vbNewLine & "Filename: " & FileName, MsgBoxStyle.Critical, ApplicationTitle)
                Exit Sub
        End Select
        CloseTemplates()
        Application.DoEvents()
        CommandFileName = FileName
        OpenLibrary(CommandFileName, True, False)
        Select Case AsNew
            Case True
                CommandFileName = "Untitled.xd4"
                CommandFilePare = "Untitled.xd4"
                frmMain.OU10.Invalidate()
                frmMain.SetMainTitle()
        End Select
    End Sub

    ''' <summary>
    ''' Prints the selected template: it is opened as the project and printed from there.
    ''' </summary>
    Public Sub PrintOfTemplate()
        On Error Resume Next
        If EntryKind(BodyIndex) <> 0 Then Exit Sub
        CreateTemplates(False)
        frmMain.CommandOf(5, "None")
    End Sub

    ''' <summary>
    ''' Shows the selected template in frmPreview: its PreviewImage (or, without one, its
    ''' thumbnail) and its PreviewInside image, a 1x1 bitmap when it has none.
    ''' </summary>
    Public Sub ShowPreview()
        On Error Resume Next
        If EntryKind(BodyIndex) <> 0 Then Exit Sub
        Dim FileName As String = EntryPath(BodyIndex)
        Dim RecordsOf As Collection = TemplateRecords(FileName)
        Dim FrontOf As Bitmap = Nothing, InsideOf As Bitmap = Nothing
        Dim CodeName As String = ""
        If RecordsOf.Contains("PreviewImage") Then FrontOf = New Bitmap(ImageSetStream(RecordsOf("PreviewImage"), 0, 0, False))
        If FrontOf Is Nothing Then FrontOf = New Bitmap(CType(TemplatesLayout(BodyIndex + 1), Image))
        If RecordsOf.Contains("PreviewInside") Then InsideOf = New Bitmap(ImageSetStream(RecordsOf("PreviewInside"), 0, 0, False))
        If InsideOf Is Nothing Then InsideOf = New Bitmap(1, 1)
        If RecordsOf.Contains("TemplateCode") Then CodeName = RecordsOf("TemplateCode")
        frmPreview.UpdateOf(FileName, CodeName, FrontOf, InsideOf)
        Select Case frmPreview.Visible
            Case False
                frmPreview.StartPosition = FormStartPosition.Manual
                frmPreview.Left = frmMain.Left + (frmMain.Width - frmPreview.Width) \ 2
                frmPreview.Top = frmMain.Top + (frmMain.Height - frmPreview.Height) \ 2
                frmPreview.Show(frmMain)
        End Select
    End Sub

    ''' <summary>
    ''' Reads the records of a template that the preview needs. The file holds one length-prefixed
    ''' UTF-8 string of "Key&lt;Value&gt;value&lt;/Value&gt;" records, as TemplatesLibrary reads it.
    ''' </summary>
    Private Function TemplateRecords(ByVal FileName As String) As Collection
        Dim RecordsOf As New Collection
        Dim DataOf As String = ""
        Dim ArrayPart() As String
        On Error Resume Next
        Using DataStreamOf As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read, 4096, FileOptions.None)
            Using ReadOf As New BinaryReader(DataStreamOf, System.Text.Encoding.UTF8)
                DataOf = ReadOf.ReadString
            End Using
        End Using
        For Each DataLine As String In Split(DataOf, "</Value>")
            ArrayPart = Split(DataLine, "<Value>")
            Select Case LCase(ArrayPart(0))
                Case "previewimage", "previewinside", "templatecode"
                    Select Case Len(ArrayPart(1))
                        ' Values of two characters or fewer count as absent, as in OpenLibrary.
                        Case Is > 2 : RecordsOf.Add(ArrayPart(1), ArrayPart(0))
                    End Select
            End Select
        Next
        Return RecordsOf
    End Function

    ''' <summary>
    ''' Hides the panel and stops its timers. Like the dialogs, it blocks the canvas mouse for a
    ''' moment so the click or key that closed the panel does not reach the drawing.
    ''' </summary>
    Public Sub CloseTemplates()
        On Error Resume Next
        TmScroll.Enabled = False
        TmFocus.Enabled = False
        frmMain.PNTM.Visible = False
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Public Sub UpdateLanguages()
        On Error Resume Next
        TemplatesToolStripMenuItem.Text = K10000A
        OpenTemplateToolStripMenuItem.Text = K10000C
        ShowPreviewToolStripMenuItem.Text = K10090C
        PrintTemplateToolStripMenuItem.Text = K10120C
        RenameTemplateToolStripMenuItem.Text = K10060C
        UpdateTemplatesToolStripMenuItem.Text = K10020C
        CloseToolStripMenuItem.Text = K10030C
        ViewToolStripMenuItem.Text = K10020D
        ShowFilenameToolStripMenuItem.Text = K10080C
        ShowInGroupsToolStripMenuItem.Text = K10100C
        ShowMediaImageToolStripMenuItem.Text = K10101C
        ' The rows keep their keys and the selection; only their text changes language.
        Dim MenuSplit As String()
        For i As Integer = 0 To LT01.MenuTextArray.Count - 1
            MenuSplit = Split(LT01.MenuTextArray(i), "|")
            LT01.MenuTextArray(i) = CategoryText(MenuSplit(1)) & "|" & MenuSplit(1) & "|" & MenuSplit(2)
        Next
        LT01.PTEM.Invalidate()
        ItemName()
    End Sub

#End Region

#Region "  Menu  "

    Private Sub OpenTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenTemplateToolStripMenuItem.Click
        On Error Resume Next
        CreateTemplates(False)
    End Sub

    Private Sub ShowPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPreviewToolStripMenuItem.Click
        On Error Resume Next
        ShowPreview()
    End Sub

    Private Sub PrintTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintTemplateToolStripMenuItem.Click
        On Error Resume Next
        PrintOfTemplate()
    End Sub

    Private Sub RenameTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameTemplateToolStripMenuItem.Click
        On Error Resume Next
        If EntryKind(BodyIndex) <> 0 Then Exit Sub
        frmRename.Dispose()
        frmRename.FileName = EntryPath(BodyIndex)
        frmRename.ShowDialog()
    End Sub

    Private Sub UpdateTemplatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateTemplatesToolStripMenuItem.Click
        On Error Resume Next
        UpdateContents(False)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        CloseTemplates()
        frmMain.pDRAW.Focus()
    End Sub

    Private Sub ShowFilenameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFilenameToolStripMenuItem.Click
        On Error Resume Next
        TemplatesShowFilename = Not TemplatesShowFilename
        ShowFilenameToolStripMenuItem.Checked = TemplatesShowFilename
        PTEM.Invalidate()
    End Sub

    Private Sub ShowInGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowInGroupsToolStripMenuItem.Click
        On Error Resume Next
        TemplatesShowInGroups = Not TemplatesShowInGroups
        ShowInGroupsToolStripMenuItem.Checked = TemplatesShowInGroups
        If TemplatesPath <> "" Then OpenCategory(TemplatesPath)
    End Sub

    Private Sub ShowMediaImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowMediaImageToolStripMenuItem.Click
        On Error Resume Next
        TemplatesShowMediaImage = Not TemplatesShowMediaImage
        ShowMediaImageToolStripMenuItem.Checked = TemplatesShowMediaImage
        UpdateContents(False)
    End Sub

#End Region

#Region "  Mice  "

    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        sender.Focus()
    End Sub

    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Dim CollectionText() As String
        Select Case e.Button
            Case MouseButtons.Left
                Dim HitOf As Integer = -1, Counter As Integer = 0
                For Each CollectionOf As String In LocationBase
                    CollectionText = Split(CollectionOf, "|")
                    Dim X As Integer = CollectionText(0)
                    Dim Y As Integer = CollectionText(1)
                    Dim W As Integer = CollectionText(2)
                    Dim H As Integer = CollectionText(3)
                    Select Case e.X
                        Case X To X + W
                            Select Case e.Y
                                Case Y To Y + H
                                    HitOf = Counter
                            End Select
                    End Select
                    Counter += 1
                Next
                ' A click beside every cell keeps the selection.
                If HitOf = -1 Then Exit Sub
                BodyIndex = HitOf
                ItemName()
                sender.Invalidate()
                ' Group folders and Go Back open on a single click; templates open on a double
                ' click.
                Select Case EntryKind(BodyIndex)
                    Case 1, 2 : OpenEntry(BodyIndex)
                End Select
        End Select
    End Sub

    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                If EntryKind(BodyIndex) = 0 Then CreateTemplates(False)
        End Select
    End Sub

    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next
        ' Wheel messages go to the focused control, so hovering takes the focus.
        Select Case sender.Focused
            Case False
                sender.Focus()
        End Select
    End Sub

    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next
        Select Case My.Computer.Mouse.WheelExists
            Case True
                Select Case e.Delta
                    Case 120 : ScrollDelta(1)
                    Case -120 : ScrollDelta(2)
                End Select
        End Select
        UpdateOf()
    End Sub

    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Up : ScrollDelta(1)
            Case Keys.Down : ScrollDelta(2)
            Case Keys.Right : NavigateIndex(True)
            Case Keys.Left : NavigateIndex(False)
            Case Keys.Enter : OpenEntry(BodyIndex)
            Case Keys.Space : ShowPreview()
            Case Keys.PageDown : ScrollDelta(2)
            Case Keys.PageUp : ScrollDelta(1)
            Case Keys.Escape
                CloseTemplates()
                frmMain.pDRAW.Focus()
                Exit Sub
        End Select
        sender.Focus()
    End Sub

#End Region

#Region "  Body  "

    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        Dim TitleColor As New Pen(Color.FromArgb(90, 90, 90))
        Dim TitleFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim TitleFont As New Font("Segoe UI Semibold", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        Dim LineStroke As New Pen(Color.FromArgb(100, frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B))
        Dim CollectionText() As String
        Dim Counter As Integer = 0

        Select Case LocationBase.Count
            Case 0
                TextRenderer.DrawText(e.Graphics, K10000D, TitleFont, New Rectangle(0, 0, PAEN.Width, 40), TitleColor.Color, TitleFlags)
                Exit Sub
        End Select

        For Each CollectionOf As String In LocationBase
            CollectionText = Split(CollectionOf, "|")
            Dim X As Integer = CollectionText(0)
            Dim Y As Integer = CollectionText(1)
            Dim KindOf As Integer = EntryKind(Counter)
            Dim EntryText() As String = Split(TemplatesEngine(Counter + 1), "|")

            DrawRoundEdged(e.Graphics, True, False, Pens.White, X + 4, Y + 4, BodyWidth - 8, BodyHeight - 8, 8)

            ' The picture is scaled down to fit the cell above its caption, keeping its aspect;
            ' a smaller one, such as a 96 px folder icon, keeps its own size.
            Dim ImageOf As Image = TemplatesLayout(Counter + 1)
            Dim AreaW As Integer = BodyWidth - 20, AreaH As Integer = BodyHeight - 44
            Dim ScaleOf As Double = Math.Min(1.0, Math.Min(AreaW / ImageOf.Width, AreaH / ImageOf.Height))
            Dim ImageW As Integer = ImageOf.Width * ScaleOf, ImageH As Integer = ImageOf.Height * ScaleOf
            Dim ImageX As Integer = X + 10 + (AreaW - ImageW) \ 2, ImageY As Integer = Y + 10 + (AreaH - ImageH) \ 2
            e.Graphics.DrawImage(ImageOf, ImageX, ImageY, ImageW, ImageH)
            Select Case KindOf
                Case 0 : e.Graphics.DrawRectangle(LineStroke, ImageX, ImageY, ImageW, ImageH)
            End Select

            ' Folder and Go Back captions always show; file names only with Show Filename.
            Select Case KindOf = 0 And TemplatesShowFilename = False
                Case False
                    TextRenderer.DrawText(e.Graphics, EntryText(1), TitleFont, New Rectangle(X + 8, Y + BodyHeight - 32, BodyWidth - 16, 22), TitleColor.Color, TitleFlags)
            End Select

            Select Case Counter
                Case BodyIndex
                    DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(254, 184, 10), 2), X + 4, Y + 4, BodyWidth - 8, BodyHeight - 8, 8)
                Case Else
                    DrawRoundEdged(e.Graphics, False, False, LineStroke, X + 4, Y + 4, BodyWidth - 8, BodyHeight - 8, 8)
            End Select
            Counter += 1
        Next
    End Sub

    ''' <summary>
    ''' Next or previous template, wrapping at both ends. Group folders and the Go Back entry are
    ''' passed over, so the preview and its slideshow step from template to template.
    ''' </summary>
    Public Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next
        Dim CountOf As Integer = TemplatesEngine.Count
        If CountOf = 0 Then Exit Sub
        Dim IndexOf As Integer = BodyIndex
        For StepOf As Integer = 1 To CountOf
            Select Case IndexOf
                ' -1 means nothing is selected, so either arrow starts at the first entry.
                Case -1 : IndexOf = 0
                Case Else
                    Select Case NextOf
                        Case True
                            Select Case IndexOf
                                Case Is > CountOf - 2 : IndexOf = 0
                                Case Else : IndexOf += 1
                            End Select
                        Case Else
                            Select Case IndexOf
                                Case Is < 1 : IndexOf = CountOf - 1
                                Case Else : IndexOf -= 1
                            End Select
                    End Select
            End Select
            If EntryKind(IndexOf) = 0 Then Exit For
        Next
        BodyIndex = IndexOf
        ScrollIndex()
        ItemName()
        PTEM.Invalidate()
    End Sub

    ''' <summary>
    ''' Scrolls the grid so the selected cell is inside the panel.
    ''' </summary>
    Private Sub ScrollIndex()
        On Error Resume Next
        Dim CollectionText() As String = Split(LocationBase(BodyIndex + 1), "|")
        Dim Y As Integer = CollectionText(1)
        Select Case True
            Case Y + PTEM.Top < 0 : PTEM.Top = -Y
            Case Y + BodyHeight + PTEM.Top > PAEN.Height : PTEM.Top = PAEN.Height - Y - BodyHeight
        End Select
    End Sub


    ''' <summary>
    ''' Lays out one cell per TemplatesEngine entry, left to right, wrapping when the next cell
    ''' would pass the right edge, and sizes PTEM to the rows plus one spare row. Nothing is
    ''' selected afterwards.
    ''' </summary>
    Public Sub UpdatePanel(ByVal TotalOf As Integer)
        On Error Resume Next
        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        Dim Columns As Integer = Math.Max(1, PTEM.Width \ BodyWidth)
        Dim Rows As Integer = (TotalOf + Columns - 1) \ Columns
        PTEM.Height = Math.Max(PAEN.Height, (BodyHeight * Rows) + BodyHeight)
        Dim ColumnLeft As Integer = 0, RowTop As Integer = 0
        LocationBase.Clear()
        For i As Integer = 1 To TotalOf
            Select Case ColumnLeft > 0 And ColumnLeft + BodyWidth > PTEM.Width
                Case True
                    ColumnLeft = 0
                    RowTop += BodyHeight
            End Select
            LocationBase.Add(ColumnLeft & "|" & RowTop & "|" & BodyWidth & "|" & BodyHeight)
            ColumnLeft += BodyWidth
        Next
        ' Guardian calls this with a new list, so the old selection no longer applies.
        BodyIndex = -1
        ItemName()
        PTEM.Invalidate()
        UpdateOf()
    End Sub

#End Region

#Region "  Scroll  "

    Private Sub UpdateOf()
        On Error Resume Next
        If TmFocus.Enabled = True Then Exit Sub
        TmFocus.Interval = 30
        TmFocus.Enabled = True
    End Sub

    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        TmFocus.Enabled = False
        ' Only while the panel is up, so a closed browser does not take the focus back.
        If frmMain.PNTM.Visible Then PTEM.Focus()
    End Sub

    Private Sub TmScroll_Tick(sender As Object, e As EventArgs) Handles TmScroll.Tick
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub

    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next
        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True
    End Sub

    ''' <summary>
    ''' 1 scrolls up and 2 down, one row a step.
    ''' </summary>
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next
        Select Case DeltaOf
            Case 1
                Select Case PTEM.Top
                    Case Is > -BodyHeight : PTEM.Top = 0
                    Case Else : PTEM.Top += BodyHeight
                End Select
            Case 2
                Select Case PTEM.Height + PTEM.Top - BodyHeight
                    Case Is < PAEN.Height
                    Case Else : PTEM.Top -= BodyHeight
                End Select
        End Select
        UpdateOf()
    End Sub

    Private Sub PSLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left : ScrollPoint(1)
        End Select
    End Sub

    Private Sub PSLC_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left : ScrollPoint(2)
        End Select
    End Sub

    Private Sub PSLA_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLA.MouseUp, PSLC.MouseUp
        On Error Resume Next
        TmScroll.Enabled = False
    End Sub

    Private Sub PSLA_MouseLeave(sender As Object, e As EventArgs) Handles PSLA.MouseLeave, PSLC.MouseLeave
        On Error Resume Next
        TmScroll.Enabled = False
    End Sub

#End Region

End Class
