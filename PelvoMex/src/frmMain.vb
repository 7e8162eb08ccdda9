' Browses and previews .xd4 project files in one form, with a list of the .xd4 files in a folder
' on one side and a painted preview image on the other. Startup reads per-user settings, then a
' language file that relabels menus and buttons, then lists the startup folder and reopens the
' last project named in settings. Choosing a list entry or a file from the dialog goes through
' OpenLibrary, which parses the project, decodes its preview into ImageOf, records ProjectFileName
' and sets the title. PIMAGE's paint handler then draws ImageOf or a prompt. The copy, save, open,
' delete and clipboard commands all act on ProjectFileName and ImageOf, so they follow whatever
' OpenLibrary last loaded.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Variables"

    ' Strings
    Public LanguagesFile As String = "English.txt"
    Public LanguagesAuto As Boolean = True

    ' Languages
    Public ST1000A As String = ""
    Public ST1010A As String = "File"
    Public ST1020A As String = "Select File"
    Public ST1030A As String = "Select Directory"
    Public ST1040A As String = "Exit"
    Public ST1050A As String = "Save Project as..."
    Public ST1060A As String = "Open This Project"
    Public ST1070A As String = "Delete This Project"
    Public ST1080A As String = "Save Studio Viewer as"
    Public ST1090A As String = "Do you want to delete this file?"
    Public ST1100A As String = "About"
    Public ST1110A As String = "About Studio Viewer"
    Public ST1120A As String = "Open or Select a project file..."
    Public ST1130A As String = "Copy to Clipboard..."
    Public ST1140A As String = ""

    ' Image
    Public DocumentType As String = "XD4"
    ''' <summary>
    ''' Preview decoded from the current project. It is disposed and replaced on each new preview,
    ''' set to Nothing after a delete, and read by the paint and clipboard handlers.
    ''' </summary>
    Private ImageOf As Image
    ''' <summary>
    ''' Readable size of the open project as built by ConvertBytes, shown in the title.
    ''' </summary>
    Private StructureSize As String = "0KB"

    ' On
    Private InputDirectory As String = "None"
    ''' <summary>
    ''' Path of the project to reopen at startup, taken from the settings file.
    ''' </summary>
    Private LastInputfile As String = ""

    ' Image Files
    Private InputBase As New ArrayList
    ''' <summary>
    ''' Full path of the project last opened or saved as; the save, open, delete and file-dialog
    ''' commands all work from it.
    ''' </summary>
    Private ProjectFileName As String = ""

#End Region

#Region "Functions"

#Region "ProgramStart"

    ''' <summary>
    ''' Order matters here. Settings come first because they supply LanguagesFile and LastInputfile,
    ''' the language file then relabels the controls, and only after the list is filled is the last
    ''' project reopened.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        ' Visible
        Me.Visible = False

        ' Key
        Me.KeyPreview = True

        ' DoubleBuffered
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        ' Images
        Me.OpenFileToolStripMenuItem.Image = My.Resources.XB001J.ToBitmap
        Me.SaveProjectAsToolStripMenuItem.Image = My.Resources.XB001O.ToBitmap
        Me.OpenProjectToolStripMenuItem.Image = My.Resources.XB001K.ToBitmap
        Me.DeleteThisFileToolStripMenuItem.Image = My.Resources.XB001H.ToBitmap
        Me.SaveMeAsToolStripMenuItem.Image = My.Resources.XI08R.ToBitmap

        ' Menu
        Me.MENFI.Visible = False

        ' Settings
        Me.OpenSettings()

        ' Languages
        Me.LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)

        ' Load
        Me.LoadAllFiles(IO.Path.GetFullPath(Application.StartupPath) & "\")

        ' Exists
        If IO.File.Exists(LastInputfile) = True Then

            ' Load
            Me.OpenLibrary(LastInputfile)

        End If

    End Sub

    ''' <summary>
    ''' Both the form and the preview are repainted because the separator lines depend on the form
    ''' height and the preview is centered on PIMAGE's size.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        On Error Resume Next

        ' Invalidate
        Me.Invalidate()
        Me.PIMAGE.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws a vertical separator 5 px left of lstFiles, running down to 115 px above the form's
    ''' bottom, and a horizontal separator 100 px above the bottom. The band below that line is
    ''' filled in a lighter gray. All positions follow the current size, which is why Resize
    ''' invalidates.
    ''' </summary>
    Private Sub frmMain_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        On Error Resume Next

        ' Background
        Dim NewPen As New Pen(Color.FromArgb(255, 220, 220, 220))
        e.Graphics.DrawLine(NewPen, Me.lstFiles.Left - 5, Me.lstFiles.Top, Me.lstFiles.Left - 5, Me.Height - 115)
        e.Graphics.DrawLine(NewPen, 0, sender.Height - 100, sender.Width, sender.Height - 100)
        NewPen.Dispose()

        ' Background
        NewPen = New Pen(Color.FromArgb(255, 240, 240, 240))
        e.Graphics.FillRectangle(NewPen.Brush, 0, sender.Height - 99, sender.Width, sender.Height - 99)
        NewPen.Dispose()

    End Sub

    ''' <summary>
    ''' Reads Settings.txt from a per-user folder under the application data directory, creating the
    ''' folder if needed. Each CRLF-separated line has the form
    ''' Name&lt;Value&gt;value&lt;/Value&gt;. The name is compared case-insensitively, only
    ''' LanguagesFile, LanguagesAuto and LastInputfile are taken, and other lines are skipped. A
    ''' missing file leaves the field defaults as they are.
    ''' </summary>
    Public Sub OpenSettings()

        On Error Resume Next

        ' Up
        Cursor.Current = Cursors.WaitCursor

        ' Settings File
        Dim SettingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\"
        ' Collapses any doubled separator produced by joining path pieces.
        SettingsFile = Replace(SettingsFile, "\\", "\")

        ' Directory Not Exists
        If IO.Directory.Exists(SettingsFile) = False Then IO.Directory.CreateDirectory(SettingsFile)

        ' Undo File
        Dim UndoFile As String = IO.Path.GetTempPath & "\XZB1V2.dat"

        ' Settings File
        SettingsFile = SettingsFile & "\Settings.txt"
        SettingsFile = Replace(SettingsFile, "\\", "\")

        ' Exists
        If IO.File.Exists(SettingsFile) = True Then

            ' Create Settings
            Dim AL As String(), Data As String(), SubData As String(), ContentsString As String

            ' Read Settings
            Using fs As New IO.FileStream(SettingsFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 4096, IO.FileOptions.None)
                ' It's a StreamReader (can be any other Streamreader)
                Using sr As New IO.StreamReader(fs, System.Text.Encoding.UTF8)
                    ' is the pointer in the stream
                    fs.Seek(0, IO.SeekOrigin.Begin)

                    ' Read To End
                    ContentsString = sr.ReadToEnd()

                    ' Close
                    sr.Close()
                End Using

                ' Close
                fs.Close()
            End Using

            ' Then
            If (ContentsString <> "") Then

                ' Split
                AL = Split(ContentsString, vbCrLf)

                ' Each
                For i As Long = 0 To UBound(AL)
                    ' Text after </Value> is dropped and the rest is split at <Value>, so
                    ' "LastInputfile<Value>D:\work\a.xd4</Value>" gives SubData(0) "LastInputfile"
                    ' and SubData(1) "D:\work\a.xd4".
                    Data = Split(AL(i), "</Value>")
                    SubData = Split(Data(0), "<Value>")

                    ' Select
                    Select Case LCase(SubData(0))
                        Case LCase("LanguagesFile")
                            Me.LanguagesFile = SubData(1)
                        Case LCase("LanguagesAuto")
                            Me.LanguagesAuto = SubData(1)
                        Case LCase("LastInputfile")
                            Me.LastInputfile = SubData(1)
                    End Select
                Next i
            Else
                Exit Sub
            End If
        End If

        ' Cursor
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads a language file line by line, each line a KEY=value pair, stores the value in the
    ''' matching ST field, then copies those fields onto the menu items and buttons. Keys are
    ''' compared case-insensitively and unknown keys are ignored. If the file does not exist nothing
    ''' is read and the controls keep their current text.
    ''' </summary>
    Private Sub LoadLanguages(ByVal FileName As String)

        On Error Resume Next

        ' Up
        Cursor.Current = Cursors.WaitCursor

        ' Exists
        If IO.File.Exists(FileName) = True Then

            ' Reader
            Dim File_Read As String = FreeFile()
            FileOpen(File_Read, FileName, OpenMode.Input)
            While Not (EOF(File_Read))
                ' Lets the form process pending messages while a long file is read.
                System.Windows.Forms.Application.DoEvents()

                ' Input
                Dim s As String = LineInput(File_Read)

                ' Else
                If s <> "" Then

                    ' To text
                    s = Replace(s, " = ", "=")
                    ' Spaces around the equals sign are removed so "ST1040A = Exit" and
                    ' "ST1040A=Exit" split the same way.
                    s = Replace(s, " =", "=")
                    s = Replace(s, "= ", "=")

                    ' Split Array
                    Dim parts() As String = Split(s, "=")

                    ' Replace
                    parts(1) = Replace(parts(1), "&", "&&")
                    ' Ampersands were doubled just before this so menu and button text shows a
                    ' literal & instead of treating it as an access-key marker. All three break
                    ' tags become line breaks. Only parts(1) is kept as the value, so any text
                    ' after a second equals sign is dropped.
                    parts(1) = Replace(parts(1), "</BR>", vbCrLf)
                    parts(1) = Replace(parts(1), "<BR>", vbCrLf)
                    parts(1) = Replace(parts(1), "{BR}", vbCrLf)
                    parts(1) = Replace(parts(1), " ", "  ")

                    ' Remove first letter
                    If Strings.Left(parts(1), 1) = " " Then parts(1) = Strings.Right(parts(1), Len(parts(1)) - 1)

                    ' Remove last letter 
                    If Strings.Right(parts(1), 1) = " " Then parts(1) = Strings.Left(parts(1), Len(parts(1)) - 1)

                    ' Fix
                    parts(1) = Replace(parts(1), "  ", " ")

                    ' Lower
                    If Strings.Left(parts(0), 2) = "ST" Then parts(1) = StrConv(parts(1), VbStrConv.Lowercase)

                    ' Fix Name
                    parts(1) = Replace(parts(1), LCase("CalvaVex Studio Viewer"), "CalvaVex Studio Viewer")
                    ' Values of keys starting with ST were lowercased above. Each of these
                    ' replacements turns the lowercase form of a listed name back to its written
                    ' capitalization, and UppercaseFirstLetter then capitalizes the first
                    ' character, so "SAVE PROJECT AS..." ends up as "Save project as...".
                    parts(1) = Replace(parts(1), LCase("Studio Viewer"), "Studio Viewer")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Creative Studio"), "CalvaVex Creative Studio")
                    parts(1) = Replace(parts(1), LCase("Creative Studio"), "Creative Studio")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Creative"), "CalvaVex Creative")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Studio"), "CalvaVex Studio")
                    parts(1) = Replace(parts(1), LCase("BELDANIX"), "BELDANIX")
                    parts(1) = Replace(parts(1), LCase("CalvaVex"), "CalvaVex")
                    parts(1) = Replace(parts(1), LCase("Brisanix Telrelix"), "Brisanix Telrelix")

                    ' Upper First Letter
                    parts(1) = UppercaseFirstLetter(parts(1))

                    ' Select
                    Select Case UCase(parts(0))
                        ' Each ST field is assigned only when its key appears; a key listed twice
                        ' keeps the last value read.
                        Case UCase("ST1000A")
                            ST1000A = parts(1)
                        Case UCase("ST1010A")
                            ST1010A = parts(1)
                        Case UCase("ST1020A")
                            ST1020A = parts(1)
                        Case UCase("ST1030A")
                            ST1030A = parts(1)
                        Case UCase("ST1040A")
                            ST1040A = parts(1)
                        Case UCase("ST1050A")
                            ST1050A = parts(1)
                        Case UCase("ST1060A")
                            ST1060A = parts(1)
                        Case UCase("ST1070A")
                            ST1070A = parts(1)
                        Case UCase("ST1080A")
                            ST1080A = parts(1)
                        Case UCase("ST1090A")
                            ST1090A = parts(1)
                        Case UCase("ST1100A")
                            ST1100A = parts(1)
                        Case UCase("ST1110A")
                            ST1110A = parts(1)
                        Case UCase("ST1120A")
                            ST1120A = parts(1)
                        Case UCase("ST1130A")
                            ST1130A = parts(1)
                        Case UCase("ST1140A")
                            ST1140A = parts(1)
                    End Select
                End If
            End While

            ' Stop reading
            FileClose(File_Read)

            ' Replace
            Me.FileToolStripMenuItem.Text = Me.ST1010A
            ' Only the file-selection menu item gets "..." appended; the button for the same
            ' action shows ST1020A as is.
            Me.OpenFileToolStripMenuItem.Text = Me.ST1020A & "..."
            Me.SelectDirectoryToolStripMenuItem.Text = Me.ST1030A
            Me.ExitToolStripMenuItem.Text = Me.ST1040A
            Me.SaveProjectAsToolStripMenuItem.Text = Me.ST1050A
            Me.OpenProjectToolStripMenuItem.Text = Me.ST1060A
            Me.DeleteThisFileToolStripMenuItem.Text = Me.ST1070A
            Me.SaveMeAsToolStripMenuItem.Text = Me.ST1080A
            Me.CopyToClipboardToolStripMenuItem.Text = Me.ST1130A
            Me.bFile.Text = Me.ST1020A
            Me.bDir.Text = Me.ST1030A
            Me.bExit.Text = Me.ST1040A
        End If

        ' Cursor
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns Nothing or "" unchanged. Otherwise it uppercases only the first character and leaves
    ''' the rest as given, e.g. "select file" becomes "Select file".
    ''' </summary>
    Public Function UppercaseFirstLetter(ByVal val As String) As String

        On Error Resume Next

        ' Check
        If String.IsNullOrEmpty(val) Then Return val

        ' Convert to character array.
        Dim array As Char() = val.ToCharArray
        ' Uppercase first character.
        array(0) = Char.ToUpper(array(0))
        ' Return new string.
        Return New String(array)

    End Function

#End Region

#Region "Load And Save Image"

    ''' <summary>
    ''' Loads one project: it reads the content, decodes the preview image into ImageOf and puts the
    ''' file name and size in the title. It does not repaint, so callers invalidate PIMAGE
    ''' afterwards. A path that does not exist is ignored entirely.
    ''' </summary>
    Public Sub OpenLibrary(ByVal FileName As String)

        On Error Resume Next

        ' Up
        Cursor.Current = Cursors.WaitCursor

        ' Exists
        If IO.File.Exists(FileName) = True Then

            ' Read to End
            Dim Contents As String = ""
            ' The path is recorded before anything is read, so it becomes the current project even
            ' when the content turns out empty. BinaryReader.ReadString reads one length-prefixed
            ' string, so the file must start with that prefix, and any bytes after that string are
            ' not read.
            Me.ProjectFileName = FileName

            ' Read Project
            Using fs As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 4096, IO.FileOptions.None)
                ' It's a BinaryReader
                Using sr As New IO.BinaryReader(fs, System.Text.Encoding.UTF8)
                    ' is the pointer in the stream
                    fs.Seek(0, IO.SeekOrigin.Begin)

                    ' Read To End
                    Contents = sr.ReadString

                    ' Close
                    sr.Close()
                End Using

                ' Close
                fs.Close()
            End Using

            ' Then
            If (Contents <> "") Then

                ' Create Settings
                Dim AL As String(), SubData As String()

                ' Split
                AL = Split(Contents, "</Value>")

                ' Each
                For i As Long = 0 To UBound(AL)
                    ' The content is one string of Key<Value>value</Value> segments; splitting at
                    ' </Value> and then <Value> leaves the key in SubData(0) and its value in
                    ' SubData(1).
                    SubData = Split(AL(i), "<Value>")

                    ' Select
                    Select Case LCase(SubData(0))
                        Case LCase("Document")
                            ' Is xd4
                            Select Case SubData(1)
                                Case Me.DocumentType
                                    ' Document is valid
                                Case Else
                                    ' A Document value other than DocumentType ends the loop, so
                                    ' later entries such as PreviewImage are not read; the title
                                    ' is still updated after the loop.
                                    Exit For
                            End Select
                        Case LCase("Version")
                            ' Version and date
                        Case LCase("CreatedBy")
                            ' Date created
                            Select Case SubData(1)
                                Case ""
                                    ' Required
                            End Select
                        Case LCase("ThumbnailImage")
                            ' Thumbnail Image
                            Select Case Len(SubData(1))
                                Case Is > 2
                                    ' Set image
                            End Select
                        Case LCase("PreviewImage")
                            ' Preview Image
                            Select Case Len(SubData(1))
                                Case Is > 2
                                    ' Set image
                                    If ImageOf IsNot Nothing Then ImageOf.Dispose()
                                    ' The old preview is disposed first. Passing width 0 asks
                                    ' ImageSetStream for the image at its own size, and values of
                                    ' two characters or fewer are ignored. If decoding fails,
                                    ' ImageOf becomes Nothing.
                                    ImageOf = Me.ImageSetStream(SubData(1), 0, 0)
                            End Select
                        Case LCase("PreviewInside")
                            ' Thumbnail Image size
                            Select Case Len(SubData(1))
                                Case Is > 2

                            End Select
                    End Select
                Next i

                ' Info
                ' The title shows the file name and size, e.g. a 2048-byte file gives "name.xd4 (2
                ' KB)".
                Me.StructureSize = Me.ConvertBytes(My.Computer.FileSystem.GetFileInfo(FileName).Length)
                Dim GetName As String = IO.Path.GetFileName(FileName)
                GetName = Strings.Left(GetName, Len(GetName) - 0)
                Me.Text = GetName & " (" & Me.StructureSize & ")"

            Else
                ' Empty
                Exit Sub
            End If
        End If

        ' Cursor
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Decodes a Base64 string into an image. A width of 0 returns a copy at the image's own size
    ''' and hOf is not used; any other width returns a copy scaled to wOf by hOf. TransparentOf
    ''' calls MakeTransparent on the copy. Any error jumps to the end label, and the function then
    ''' returns Nothing.
    ''' </summary>
    Public Function ImageSetStream(ByVal StreamString As String, ByVal wOf As Integer, ByVal hOf As Integer, Optional ByVal TransparentOf As Boolean = False) As Image

        On Error Goto EndOfFunction

        ' Image
        Dim imagebase As Byte() = System.Convert.FromBase64String(StreamString)

        ' Buffer
        Using MS As New System.IO.MemoryStream(imagebase, 0, imagebase.Length)
            MS.Write(imagebase, 0, imagebase.Length)

            ' Load
            Dim GSI As Image = Image.FromStream(MS, True)

            Select Case wOf
                ' Full Size
                Case 0
                    ' A new Bitmap copies the pixels, so the returned image stays usable after GSI
                    ' and the stream are disposed below; an image from Image.FromStream otherwise
                    ' needs its stream kept open.
                    Dim RSIMAGE As New Bitmap(GSI)
                    Select Case TransparentOf
                        Case True
                            RSIMAGE.MakeTransparent()
                    End Select
                    ImageSetStream = RSIMAGE
                Case Else
                    ' Resize
                    Dim RSIMAGE As New Bitmap(GSI, wOf, hOf)
                    Select Case TransparentOf
                        Case True
                            RSIMAGE.MakeTransparent()
                    End Select
                    ImageSetStream = RSIMAGE
            End Select

            ' Memorystream
            GSI.Dispose()
            MS.Dispose()
        End Using
EndOfFunction: ' End Function
    End Function

#End Region

#Region "ShowSize and Other"

    ''' <summary>
    ''' Formats a byte count by the number of digits it has: 1 to 3 digits as bytes, 4 to 6 as KB, 7
    ''' to 9 as MB, and more as GB with two decimals. The KB and MB figures are cut to a fixed
    ''' number of characters rather than rounded. For example, 1536 bytes has 4 digits, giving 1.5
    ''' cut to one character, "1 KB"; 2048 gives "2 KB".
    ''' </summary>
    Public Function ConvertBytes(ByVal Bytes As String, Optional ByVal ShowName As Boolean = True)

        On Error Resume Next

        ' Define
        Dim X1 As String = "0", X2 As String = "KB"

        ' Select Length
        Select Case Len(Bytes)
            Case "1"
                X1 = Bytes
                X2 = " Bytes"
            Case "2"
                X1 = Bytes
                X2 = " Bytes"
            Case "3"
                X1 = Bytes
                X2 = " Bytes"
            Case "4"
                X1 = Strings.Left(Bytes / 1024, 1)
                X2 = " KB"
            Case "5"
                X1 = Strings.Left(Bytes / 1024, 2)
                X2 = " KB"
            Case "6"
                X1 = Strings.Left(Bytes / 1024, 3)
                X2 = " KB"
            Case "7"
                X1 = Strings.Left(Bytes / 1024 / 1024, 4)
                X2 = " MB"
            Case "8"
                X1 = Strings.Left(Bytes / 1024 / 1024, 4)
                X2 = " MB"
            Case "9"
                X1 = Strings.Left(Bytes / 1024 / 1024, 5)
                X2 = " MB"
            Case Else
                ' 1073741824 bytes has 10 digits and gives "1.00 GB".
                Dim X3 As Double = Double.Parse(Bytes / (1024 * 1024 * 1024))
                X1 = X3.ToString("#,##0.00")
                X2 = " GB"
        End Select

        ' Fix
        Select Case Strings.Right(X1, 1)
            ' A cut that ends on the decimal separator leaves it dangling, so it is removed. For
            ' example, 101888 bytes is 99.5 KB, cut to "99." and shown as "99 KB". Both "," and
            ' "." are checked because the separator depends on the current culture.
            Case ","
                X1 = Strings.Left(X1, Len(X1) - 1)
            Case "."
                X1 = Strings.Left(X1, Len(X1) - 1)
        End Select

        ' Show Name
        If ShowName = False Then
            X2 = ""
        End If

        ' Return
        Return X1 & X2

    End Function

    ''' <summary>
    ''' True when both names lead to the same file, whatever the separators or letter case.
    ''' </summary>
    Private Function SameFile(ByVal FileA As String, ByVal FileB As String) As Boolean
        ' For example, "C:\Data\a.xd4" and "c:/data/A.XD4" become the same full path after
        ' GetFullPath and lowercasing, so the result is True.
        Return LCase(IO.Path.GetFullPath(Replace(FileA, "\", "/"))) = LCase(IO.Path.GetFullPath(Replace(FileB, "\", "/")))
    End Function

    ''' <summary>
    ''' Lets the user pick a folder of projects, starting at the last chosen folder or, while
    ''' InputDirectory is "None", at the Desktop. Cancel is set True only after OK, and only then is
    ''' the path stored with one trailing backslash and the list rebuilt from it.
    ''' </summary>
    Private Sub BrowserDialogOf()

        On Error Resume Next

        ' Error
        Dim Cancel As Boolean = False

        ' BrowserDialog
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        With FolderBrowserDialog1
            .RootFolder = CInt(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))

            ' Images Directory
            Select Case Me.InputDirectory
                Case "None"
                    .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                Case Else
                    .SelectedPath = Me.InputDirectory
            End Select

            .Description = "" & Me.ST1030A & "..."

            ' Show
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

                ' Set Directory
                Me.InputDirectory = .SelectedPath & "\"
                ' A selected drive root already ends in a backslash, so "C:\" plus "\" would give
                ' "C:\\"; this collapses it to "C:\".
                Me.InputDirectory = Replace(Me.InputDirectory, "\\", "\")

                ' Done
                Cancel = True

            End If
        End With

        ' Cancel = True
        If Cancel = False Then Exit Sub
        ' Else
        Me.LoadAllFiles(Me.InputDirectory)

    End Sub

    ''' <summary>
    ''' Opens one .xd4 project through a file dialog. It starts at the current project's folder with
    ''' its name filled in when that file still exists, and otherwise at the Desktop.
    ''' </summary>
    Private Sub FileDialogOf()

        On Error Resume Next

        ' Defind
        Dim SaveFile As String = IO.Path.GetFileName(ProjectFileName)
        SaveFile = Strings.Left(SaveFile, Len(SaveFile) - 0)

        ' OpenFileDialog
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1

            .AutoUpgradeEnabled = True
            .CheckFileExists = True
            .CheckPathExists = True

            .Filter = "Creative Studio Files (*.xd4)|*.xd4"

            Select Case IO.File.Exists(ProjectFileName)
                Case True
                    .InitialDirectory = IO.Path.GetDirectoryName(ProjectFileName)
                    .FileName = SaveFile
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

            ' Show
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                ' Copy
                ProjectFileName = OpenFileDialog1.FileName

                ' File
                Dim Extension As String = OpenFileDialog1.FileName
                ' The extension is the text after the last dot, lowercased, so "Plan.XD4" gives
                ' "xd4". Only that extension is opened, but ProjectFileName has already been set
                ' to the chosen path either way.
                Extension = Extension.Substring(Extension.LastIndexOf(".") + 1).ToLower

                ' Select File
                Select Case Extension

                    Case "xd4"
                        ' Start it
                        Me.OpenLibrary(ProjectFileName)
                        ' OpenLibrary does not repaint, so the preview is invalidated here.
                        Me.PIMAGE.Invalidate()

                End Select

                System.Windows.Forms.Application.DoEvents()
            End If
        End With

    End Sub

#End Region

#Region "Directory of images"

    ''' <summary>
    ''' Maps the selected list index to the same index in InputBase and opens the full path kept
    ''' after "-(FILEOF)-"; this relies on LoadAllFiles filling both in the same order.
    ''' </summary>
    Private Sub lstFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFiles.SelectedIndexChanged

        On Error Resume Next

        ' Ready
        If lstFiles.Items.Count = 0 Then Exit Sub

        ' Set
        With Me

            ' File
            Dim NameAndPath As String() = Split(InputBase.Item(lstFiles.SelectedIndex), "-(FILEOF)-")
            Me.OpenLibrary(NameAndPath(1))

            ' Invalidate
            .PIMAGE.Invalidate()

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds InputBase and lstFiles from the .xd4 files directly in the folder, without
    ''' subfolders. InputBase is sorted before the list is filled. Because each entry starts with
    ''' the file name, the list shows names in sorted order and each index still lines up with its
    ''' full path.
    ''' </summary>
    Private Sub LoadAllFiles(ByVal DirectoryOf As String)

        On Error Resume Next

        ' BaseDirectory
        DirectoryOf = Replace(DirectoryOf, "\\", "\")

        ' Clear
        Me.InputBase.Clear()

        ' OriginatorDirectory
        Dim D As New System.IO.DirectoryInfo(DirectoryOf)

        ' D Files
        For Each i As System.IO.FileInfo In D.GetFiles("*.xd4")
            ' Each entry looks like "a.xd4-(FILEOF)-D:\work\a.xd4".
            Me.InputBase.Add(i.Name & "-(FILEOF)-" & i.FullName)
        Next

        ' Sort
        Me.InputBase.Sort()

        ' Add Names
        lstFiles.Items.Clear()

        ' Loop through the ArrayList.
        For Each P As String In Me.InputBase
            Dim NameAndPath As String() = Split(P, "-(FILEOF)-")

            ' Add
            Me.lstFiles.Items.Add(NameAndPath(0))
        Next

    End Sub

#End Region

#End Region

#Region "RightClickMouse"

    ''' <summary>
    ''' Puts the current preview on the clipboard, replacing whatever was there; an image of width 0
    ''' is skipped.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click

        On Error Resume Next

        ' Exist
        Select Case Me.ImageOf.Width
            Case 0
                Exit Sub
            Case Else
                ' Remove
                My.Computer.Clipboard.Clear()

                ' Image
                My.Computer.Clipboard.SetImage(ImageOf)
        End Select

    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' This menu item and bFile share FileDialogOf, and the directory menu item and bDir share
    ''' BrowserDialogOf, so both routes behave alike.
    ''' </summary>
    Private Sub OpenFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileToolStripMenuItem.Click

        On Error Resume Next

        ' Open
        Me.FileDialogOf()

    End Sub

    Private Sub SelectDirectoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectDirectoryToolStripMenuItem.Click

        On Error Resume Next

        ' Start
        Me.BrowserDialogOf()

    End Sub

#End Region

#Region "Save Type"

    ''' <summary>
    ''' Copies the open project to a path chosen in a save dialog and then treats the copy as the
    ''' open project. Nothing happens when ProjectFileName does not name an existing file.
    ''' </summary>
    Private Sub SaveProjectAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveProjectAsToolStripMenuItem.Click

        On Error Resume Next

        ' Exist
        Select Case IO.File.Exists(Me.ProjectFileName)
            Case True
                ' Defind
                Dim SaveFile As String = IO.Path.GetFileName(ProjectFileName)
                SaveFile = Strings.Left(SaveFile, Len(SaveFile) - 0)

                ' SaveFileDialog
                Dim SaveFileDialog1 As New SaveFileDialog
                With SaveFileDialog1

                    .AutoUpgradeEnabled = True
                    .AddExtension = True
                    .CheckFileExists = False
                    .CheckPathExists = True

                    .Filter = "Creative Studio Project (*.xd4)|*.xd4"

                    Select Case IO.File.Exists(ProjectFileName)
                        Case True
                            .InitialDirectory = IO.Path.GetDirectoryName(ProjectFileName)
                            .FileName = SaveFile
                        Case Else
                            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                            .FileName = ProjectFileName
                    End Select

                    ' Show
                    If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Application.DoEvents()

                        ' File
                        Dim Extension As String = SaveFileDialog1.FileName
                        ' Only a target ending in .xd4 is written; any other extension leaves both
                        ' files and ProjectFileName as they were.
                        Extension = Extension.Substring(Extension.LastIndexOf(".") + 1).ToLower

                        ' Select File
                        Select Case Extension
                            ' File.Copy overwrites an existing target, which the dialog has
                            ' confirmed; the project is not copied onto itself, which would empty
                            ' it. After the copy, the viewer refers to the new file.
                            Case "xd4"
                                ' Copy
                                If Not SameFile(Me.ProjectFileName, SaveFileDialog1.FileName) Then IO.File.Copy(Me.ProjectFileName, SaveFileDialog1.FileName, True)
                                ProjectFileName = SaveFileDialog1.FileName
                        End Select

                        ' Callback
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End With

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Hands the project path to the shell, which opens it with the program registered for .xd4
    ''' files.
    ''' </summary>
    Private Sub OpenProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenProjectToolStripMenuItem.Click

        On Error Resume Next

        ' Defind
        Dim ProjectName As String = Me.ProjectFileName
        ProjectName = Replace(ProjectName, "\\", "\")

        ' Exist
        If IO.File.Exists(ProjectName) = False Then Exit Sub

        ' Start
        Process.Start(ProjectName)

    End Sub

    ''' <summary>
    ''' Copies the executable of the fixed name beside this program to a path chosen in a save
    ''' dialog, starting at the Desktop. Only a target ending in .exe is written.
    ''' </summary>
    Private Sub SaveMeAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveMeAsToolStripMenuItem.Click

        On Error Resume Next

        ' SaveFile
        Dim SaveFile As String = Application.StartupPath & "\CalvaVex Studio Viewer.exe"
        SaveFile = Replace(SaveFile, "\", "\")

        ' Defind
        Dim SaveOf As String = IO.Path.GetFileName(SaveFile)
        SaveOf = Strings.Left(SaveOf, Len(SaveOf) - 0)

        ' SaveFileDialog
        Dim SaveFileDialog1 As New SaveFileDialog
        With SaveFileDialog1

            .AutoUpgradeEnabled = True
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True

            .Filter = "CalvaVex Studio Viewer (*.exe)|*.exe"

            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .FileName = SaveFile

            ' Show
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                ' File
                Dim Extension As String = SaveFileDialog1.FileName
                Extension = Extension.Substring(Extension.LastIndexOf(".") + 1).ToLower

                ' Select File
                Select Case Extension
                    Case "exe"
                        ' Copy, overwriting a confirmed target, but not onto this file itself
                        If Not SameFile(SaveFile, .FileName) Then IO.File.Copy(SaveFile, .FileName, True)
                End Select

                System.Windows.Forms.Application.DoEvents()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Does nothing if the project file no longer exists or the answer to ST1090A is not Yes.
    ''' Otherwise it deletes the file, clears the preview, and rebuilds the list from the chosen
    ''' folder, or from the startup folder while InputDirectory is "None".
    ''' </summary>
    Private Sub DeleteThisFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteThisFileToolStripMenuItem.Click

        On Error Resume Next

        ' Exist
        Dim Filename As String = Me.ProjectFileName
        Filename = Replace(Filename, "\\", "\")
        If IO.File.Exists(Filename) = False Then Exit Sub
        ' Not True
        Dim AnswerOf As Integer = MsgBox(Me.ST1090A, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "CalvaVex Studio Viewer...")
        If AnswerOf <> vbYes Then Exit Sub
        ' Else
        IO.File.Delete(Filename)

        ' Image
        Me.ImageOf = Nothing
        Me.PIMAGE.Invalidate()

        ' Load Files
        Select Case Me.InputDirectory
            Case "None"
                Me.LoadAllFiles(IO.Path.GetFullPath(Application.StartupPath) & "\")
            Case Else
                Me.LoadAllFiles(Me.InputDirectory)
        End Select

    End Sub

    ''' <summary>
    ''' The End statement stops the program at once, so FormClosing and FormClosed are not raised.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        On Error Resume Next

        ' End
        End

    End Sub

#End Region

#Region "Buttons"

    Private Sub bDir_Click(sender As Object, e As EventArgs) Handles bDir.Click

        On Error Resume Next

        ' Start
        Me.BrowserDialogOf()

    End Sub

    Private Sub bFile_Click(sender As Object, e As EventArgs) Handles bFile.Click

        On Error Resume Next

        ' Start
        Me.FileDialogOf()

    End Sub

    ''' <summary>
    ''' Same behavior as the Exit menu item.
    ''' </summary>
    Private Sub bExit_Click(sender As Object, e As EventArgs) Handles bExit.Click

        On Error Resume Next


        ' End
        End

    End Sub

#End Region

#Region "Pictures"

    ''' <summary>
    ''' With a preview of width 0, the prompt ST1120A is drawn centered in the panel inset by 10 px
    ''' and cut with an ellipsis if too long. Otherwise the image is drawn at its own size,
    ''' centered, then shifted 10 px right and down.
    ''' </summary>
    Private Sub PIMAGE_Paint(sender As Object, e As PaintEventArgs) Handles PIMAGE.Paint

        On Error Resume Next

        ' Empty
        Select Case ImageOf.Width
            Case 0
                ' Create
                Dim PenOF As New Pen(Color.FromArgb(51, 51, 51))
                Dim FontOf As New Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)
                Dim FormatOf As New TextFormatFlags
                FormatOf = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter

                ' Write
                TextRenderer.DrawText(e.Graphics, Me.ST1120A, FontOf, New Rectangle(10, 10, sender.Width - 20, sender.Height - 20), PenOF.Color, FormatOf)
                PenOF.Dispose()
                FontOf.Dispose()
            Case Else
                ' Size
                Dim wwwImage2 As Integer = ImageOf.Width / 2
                Dim hhhImage2 As Integer = ImageOf.Height / 2

                ' Center it
                Dim wwwImage As Integer = PIMAGE.Width / 2
                Dim hhhImage As Integer = PIMAGE.Height / 2
                ' For example, a 400x300 panel and a 200x100 image give offsets 100 and 100, so
                ' the image is drawn at (110, 110). The halves are converted to Integer, and a tie
                ' such as 100.5 rounds to the even value 100.
                Dim wChange As Integer = wwwImage - wwwImage2
                Dim hChange As Integer = hhhImage - hhhImage2

                ' Image
                e.Graphics.DrawImage(ImageOf, wChange + 10, hChange + 10)
        End Select

    End Sub

#End Region

End Class
