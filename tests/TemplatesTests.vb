Imports System.Linq
Imports System.Reflection

' The template browser shares Guardian's template lists and the studio's main form, so these
' tests run one after another in the studio's collection.
<Collection("Studio")>
Public Class TemplatesTests

    Private Shared Function Folder() As String
        ' Each call makes a new folder named by a GUID, which keeps each test's templates apart;
        ' only the rename test deletes its folder.
        Dim PathOf As String = Path.Combine(Path.GetTempPath(), "templates-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(PathOf)
        Return PathOf
    End Function

    Private Shared Function Picture(W As Integer, H As Integer) As String
        ' The picture is blank: only its width and height matter, and the tests use those sizes to
        ' tell pictures apart.
        Using Bmp As New Bitmap(W, H), Stream As New MemoryStream
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(Stream.ToArray())
        End Using
    End Function

    ' A project file as the studio writes it: one length-prefixed UTF-8 string of records.
    Private Shared Function WriteTemplate(PathOf As String, Name As String, Records As String) As String
        Dim FileName As String = Path.Combine(PathOf, Name & ".xd4")
        ' BinaryWriter.Write(String) puts the UTF-8 byte count before the bytes, giving the single
        ' string the studio reads back.
        Using Writer As New BinaryWriter(File.Create(FileName), System.Text.Encoding.UTF8)
            Writer.Write(Records)
        End Using
        Return FileName
    End Function

    Private Shared Function Template(PathOf As String, Name As String, Optional Thumbnail As String = Nothing) As String
        ' A Thumbnail of Nothing falls back to a 30 x 20 picture; any other string, even one that
        ' is not Base64, is written as given.
        Return WriteTemplate(PathOf, Name, "Document<Value>XD4</Value>Version<Value>1.0.28</Value>ThumbnailImage<Value>" & If(Thumbnail, Picture(30, 20)) & "</Value>")
    End Function

    Private Shared ReadOnly Property Browser As MelviNo.uTemplates
        Get
            ' This is the template control on the main form's default instance; the tests read its
            ' cells after calling Guardian's template routines.
            Return Global.MelviNo.My.MyProject.Forms.frmMain.UTemplates1
        End Get
    End Property

    Private Shared Function Cells() As Integer
        ' LocationBase is private, so reflection reads it; its count is taken as the number of
        ' cells the browser lays out.
        Return CType(GetType(MelviNo.uTemplates).GetField("LocationBase", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Browser), Collection).Count
    End Function

    Private Shared Function Names() As String()
        ' Entries are separated by "|" with the name in field 1; field 0 holds the path opened on
        ' choice, and fields 2 and 3 hold the picture's width and height.
        Return (From EntryOf As String In MelviNo.Guardian.TemplatesEngine Select Split(EntryOf, "|")(1)).ToArray()
    End Function

    ' Each listed entry's picture has the size its entry gives, so no entry shows another's.
    Private Shared Sub AssertEachEntryHasItsOwnPicture()
        ' TemplatesEngine and TemplatesLayout are VB Collections indexed from 1, and entry i must
        ' pair with picture i.
        For i As Integer = 1 To MelviNo.Guardian.TemplatesEngine.Count
            Dim EntryOf() As String = Split(CStr(MelviNo.Guardian.TemplatesEngine(i)), "|")
            Assert.Equal(New Size(CInt(EntryOf(2)), CInt(EntryOf(3))), CType(MelviNo.Guardian.TemplatesLayout(i), Image).Size)
        Next
    End Sub

    <Fact>
    Public Sub TheBrowserListsTheTemplatesOfAFolder()
        Dim PathOf As String = Folder()
        Template(PathOf, "Card A")
        Template(PathOf, "Card B")
        ' This file has no ThumbnailImage record, so it is expected to be left out.
        WriteTemplate(PathOf, "No Thumbnail", "Document<Value>XD4</Value>Version<Value>1.0.28</Value>")
        ' This file holds a picture but a Document other than XD4, so it is left out too, as is
        ' the text file below.
        WriteTemplate(PathOf, "Other Document", "Document<Value>PDF</Value>ThumbnailImage<Value>" & Picture(30, 20) & "</Value>")
        File.WriteAllText(Path.Combine(PathOf, "Notes.txt"), "not a template")

        MelviNo.Guardian.TemplatesFiles(PathOf)
        MelviNo.Guardian.TemplatesSearch("", False)

        ' File order is not fixed, so the names are sorted before comparing.
        Assert.Equal({"Card A", "Card B"}, Names().OrderBy(Function(N) N).ToArray())
        ' 30 x 20 is the default thumbnail size that Template writes.
        Assert.Equal(New Size(30, 20), CType(MelviNo.Guardian.TemplatesLayout(1), Image).Size)
        Assert.Equal(2, Cells())
    End Sub

    <Fact>
    Public Sub TemplatesWithABrokenThumbnailLeaveTheOthersWithTheirOwnPictures()
        Dim PathOf As String = Folder()
        ' Two of them, so that in any file order a broken one can come before a good one.
        Template(PathOf, "Broken A", "not a picture")
        Template(PathOf, "Broken B", "not a picture")
        ' Wide and Tall have swapped sizes, so a picture shifted onto the wrong entry shows up as
        ' a size mismatch.
        Template(PathOf, "Wide", Picture(40, 10))
        Template(PathOf, "Tall", Picture(10, 40))

        MelviNo.Guardian.TemplatesFiles(PathOf)
        MelviNo.Guardian.TemplatesSearch("", False)

        ' Both broken thumbnails drop their templates from the list.
        Assert.Equal({"Tall", "Wide"}, Names().OrderBy(Function(N) N).ToArray())
        AssertEachEntryHasItsOwnPicture()
    End Sub

    <Fact>
    Public Sub ASearchListsTheTemplatesWhoseNameHoldsTheTextWithTheirOwnPictures()
        Dim PathOf As String = Folder()
        Template(PathOf, "Birthday Card", Picture(30, 20))
        Template(PathOf, "Wedding Card", Picture(40, 10))
        Template(PathOf, "Invitation for a birthday", Picture(10, 40))

        MelviNo.Guardian.TemplatesFiles(PathOf)
        ' The search text is expected to match "birthday" in either case; Wedding Card, which
        ' lacks it, is left out.
        MelviNo.Guardian.TemplatesSearch("Birthday", False)

        Assert.Equal({"Birthday Card", "Invitation for a birthday"}, Names().OrderBy(Function(N) N).ToArray())
        AssertEachEntryHasItsOwnPicture()
        ' The cells follow the search result of two, not the three templates in the folder.
        Assert.Equal(2, Cells())
    End Sub

    <Fact>
    Public Sub AnEmptyProjectTemplateHeadsItsFolder()
        Dim PathOf As String = Folder()
        Template(PathOf, "Alpha")
        Template(PathOf, "Beta")
        ' This name sorts last, so only its "Empty Project" ending can bring it to the front.
        Template(PathOf, "Zeta Empty Project")

        MelviNo.Guardian.TemplatesFiles(PathOf)
        MelviNo.Guardian.TemplatesSearch("", False)

        Assert.Equal(3, Names().Length)
        ' Only the first place is checked; the order of Alpha and Beta is left open.
        Assert.Equal("Zeta Empty Project", Names()(0))
    End Sub

    <Fact>
    Public Sub NavigationPassesOverGoBackAndCreateTemplatesOpensTheChosenTemplate()
        Dim PathOf As String = Folder()
        Template(PathOf, "Card A")
        Template(PathOf, "Card B")
        MelviNo.Guardian.TemplatesFiles(PathOf)
        ' True adds the Go Back entry as item 1, so two templates make three cells.
        MelviNo.Guardian.TemplatesSearch("", True)
        Assert.Equal(3, Cells())
        Assert.StartsWith("<_Go_Back_>", CStr(MelviNo.Guardian.TemplatesEngine(1)))
        ' Field 0 of the last entry is the path the chosen template opens from.
        Dim Last As String = Split(CStr(MelviNo.Guardian.TemplatesEngine(3)), "|")(0)

        ' From no selection, Previous skips the Go Back entry and wraps round to the last template.
        Browser.NavigateIndex(False)
        ' CreateTemplates opens the selected entry, which should set CommandFileName to that path
        ' and hide PNTM.
        Browser.CreateTemplates(False)

        Assert.Equal(Last, MelviNo.Guardian.CommandFileName)
        Assert.False(Global.MelviNo.My.MyProject.Forms.frmMain.PNTM.Visible)
    End Sub

    <Fact>
    Public Sub ACategoryListsItsGroupFoldersButNotAFolderWithOnlyAnEmptyProject()
        Dim PathOf As String = Folder()
        Dim Birthdays As String = Path.Combine(PathOf, "Birthdays")
        Dim Blank As String = Path.Combine(PathOf, "Blank")
        Directory.CreateDirectory(Birthdays)
        Directory.CreateDirectory(Blank)
        Template(Birthdays, "Balloons")
        ' A folder whose only template is an empty project must not become a category entry.
        Template(Blank, "Empty Project")
        Dim Groups As New Collection
        Groups.Add(Birthdays)
        Groups.Add(Blank)

        ' DirectoryGroupOpen is given the parent folder, and TemplatesPostedAdd is given the group
        ' folders to list.
        MelviNo.Guardian.DirectoryGroupOpen(PathOf)
        MelviNo.Guardian.TemplatesPostedAdd(Groups)

        ' The one entry takes its name from the language string K10050A, and its field 0 marks the
        ' folder with a "<Directory>" prefix.
        Assert.Equal({MelviNo.mLang.K10050A}, Names())
        Assert.Equal("<Directory>" & Birthdays, Split(CStr(MelviNo.Guardian.TemplatesEngine(1)), "|")(0))
        Assert.Equal(1, Cells())
    End Sub

    ' The Templates folder the build copies next to the exe: the template, the empty project of
    ' File > New Empty Project and the wizard's entries are projects the studio reads.
    <Fact>
    Public Sub TheShippedTemplatesOpen()
        Dim Source As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test binary's folder until an ancestor holds the source Templates
        ' folder; if none does, GetDirectoryName ends at Nothing and Path.Combine throws, failing
        ' the test.
        Do Until Directory.Exists(Path.Combine(Source, "MelviNo", "src", "Templates"))
            Source = Path.GetDirectoryName(Source.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim Templates As String = Path.Combine(Source, "MelviNo", "src", "Templates")
        Assert.True(File.Exists(Path.Combine(Templates, "CalvaVex Creative Studio.xd4")))
        Assert.True(File.Exists(Path.Combine(Templates, "Wizard", "WZ01.png")))

        MelviNo.Guardian.TemplatesFiles(Path.Combine(Templates, "Wizard"))
        MelviNo.Guardian.TemplatesSearch("", False)
        ' Nine wizard entries are expected, WZ01 to WZ09 Empty Project; single digits keep text
        ' order and number order the same.
        Assert.Equal(Enumerable.Range(1, 9).Select(Function(i) "WZ0" & i & " Empty Project"), Names().OrderBy(Function(N) N))

        MelviNo.Guardian.TemplatesFiles(Path.Combine(Templates, "Greeting Card"))
        MelviNo.Guardian.TemplatesSearch("", False)
        Assert.Equal({"Birthday Card"}, Names())

        ' The shipped card is expected to open with a 1123 x 794 background and a non-empty
        ' preview image.
        MelviNo.Guardian.OpenLibrary(Path.Combine(Templates, "Greeting Card", "Birthday Card.xd4"), False, False)
        Assert.Equal(New Size(1123, 794), MelviNo.Guardian.BackgroundBitmap.Size)
        Assert.NotEqual("", MelviNo.Guardian.PreviewImageOf)
    End Sub

    <Fact>
    Public Sub ARenameThatFailsSaysSoAndKeepsTheOpenFileName()
        Dim PathOf As String = Folder()
        Dim FileName As String = Template(PathOf, "Card")
        Dim OldName As String = MelviNo.Guardian.CommandFileName
        Try
            MelviNo.Guardian.CommandFileName = FileName
            ' The dialog starts from the file's own name.
            Using Dialog As New MelviNo.frmRename With {.FileName = FileName}
                Dialog.Show()
                ' The name cleaner keeps a "/" between two words, and no file name can hold it.
                Dialog.TXNLF.Text = "Card 1/2"
                ' Renaming to a name with "/" fails, and one message is expected.
                Assert.Equal(1, StudioCoreTests.AnsweringDialogs(Sub() Dialog.bRename.PerformClick()))
            End Using
            ' A failed rename must leave both the open file name and the file on disk untouched.
            Assert.Equal(FileName, MelviNo.Guardian.CommandFileName)
            Assert.True(File.Exists(FileName))
        Finally
            ' Restores the shared open file name and removes the temp folder.
            MelviNo.Guardian.CommandFileName = OldName
            Directory.Delete(PathOf, True)
        End Try
    End Sub

End Class
