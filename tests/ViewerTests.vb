Imports System.Reflection

''' <summary>
''' Opens hand-written project files in the viewer's main form and checks the preview it loads and
''' its window title.
''' </summary>
Public Class ViewerTests

    Private Shared Function WriteProject(Records As String) As String
        ' Writes the same length-prefixed UTF-8 record string the studio writes, into a temp file
        ' named by a GUID.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "viewer-" & Guid.NewGuid().ToString("N") & ".xd4")
        Using Writer As New BinaryWriter(File.Create(FileName), System.Text.Encoding.UTF8)
            Writer.Write(Records)
        End Using
        Return FileName
    End Function

    Private Shared Function PreviewOf(Viewer As PelvoMex.frmMain) As Image
        ' ImageOf is private, so reflection reads the preview the viewer loaded.
        Return CType(GetType(PelvoMex.frmMain).GetField("ImageOf", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Viewer), Image)
    End Function

    <Fact>
    Public Sub OpenLibraryShowsThePreviewImageOfAProject()
        Dim Picture As String
        Using Bmp As New Bitmap(30, 20), Stream As New MemoryStream
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            Picture = Convert.ToBase64String(Stream.ToArray())
        End Using
        Dim FileName As String = WriteProject("Document<Value>XD4</Value>Version<Value>1.0.28</Value>PreviewImage<Value>" & Picture & "</Value>")
        Using Viewer As New PelvoMex.frmMain
            Viewer.OpenLibrary(FileName)
            ' The preview keeps its 30 x 20 size, and the title begins with the file name followed
            ' by " (".
            Assert.Equal(New Size(30, 20), PreviewOf(Viewer).Size)
            Assert.StartsWith(Path.GetFileName(FileName) & " (", Viewer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenLibraryStopsAtADocumentThatIsNotXD4()
        Dim Picture As String
        Using Bmp As New Bitmap(4, 4), Stream As New MemoryStream
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            Picture = Convert.ToBase64String(Stream.ToArray())
        End Using
        ' The Document value is lower-case "xd4" and there is no Version record; the viewer is
        ' expected to stop and leave the preview as Nothing.
        Dim FileName As String = WriteProject("Document<Value>xd4</Value>PreviewImage<Value>" & Picture & "</Value>")
        Using Viewer As New PelvoMex.frmMain
            Viewer.OpenLibrary(FileName)
            Assert.Null(PreviewOf(Viewer))
        End Using
    End Sub

End Class
