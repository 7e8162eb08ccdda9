' What a person sees after opening a project in the running studio.
<Collection("Studio")>
Public Class StudioUseTests

    ' A project holding only a background picture, 40 x 30 px of one colour, laid over the whole page.
    Private Shared Function ProjectWithBackground(ColorOf As Color) As String
        ' Builds a one-colour PNG in memory and keeps it as Base64, the form in which the record
        ' string below embeds the picture.
        Dim Picture As String
        Using Bmp As New Bitmap(40, 30), Stream As New MemoryStream
            Using g As Graphics = Graphics.FromImage(Bmp)
                g.Clear(ColorOf)
            End Using
            Bmp.Save(Stream, Imaging.ImageFormat.Png)
            Picture = Convert.ToBase64String(Stream.ToArray())
        End Using
        ' A GUID in the name keeps each call's project apart from any other file in the shared
        ' temp folder.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "use-" & Guid.NewGuid().ToString("N") & ".xd4")
        Using Writer As New BinaryWriter(File.Create(FileName), System.Text.Encoding.UTF8)
            ' BinaryWriter.Write(String) writes a length prefix and then the UTF-8 bytes as one
            ' record string; the 40 and 30 after the picture equal the bitmap's size.
            Writer.Write("Document<Value>XD4</Value>Version<Value>1.0.28</Value>BackgroundFile<Value>" & Picture & "(IMG)0(IMG)0(IMG)40(IMG)30(IMG)True</Value>")
        End Using
        Return FileName
    End Function

    <Fact>
    Public Sub ACalendarBackColourPastedAfterTransparencyIsKeptAndPlainTextChangesNothing()
        ' Saves the calendar colour and transparency held in Guardian so that the Finally block
        ' can restore them for later tests.
        Dim OldBack As Pen = MelviNo.Guardian.CalendarBackColor, OldTransparent As Boolean = MelviNo.Guardian.CalendarTransparent
        Try
            Using Dialog As New MelviNo.frmCalendar
                ' Setting Checked to False before the click makes the click start from a known
                ' state, whatever an earlier test left.
                Dialog.MakeTransparentToolStripMenuItem.Checked = False
                Dialog.MakeTransparentToolStripMenuItem.PerformClick()
                ' The colour menu opened from the back colour box (the fifth).
                Dialog.GetType().GetField("ColorIndexOf", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Dialog, 4)
                ' A comma list of three numbers is expected to become the opaque colour ARGB 255,
                ' 10, 20, 30, even though transparency was clicked first.
                System.Windows.Forms.Clipboard.SetText("10, 20, 30")
                Dialog.PasteColorToolStripMenuItem.PerformClick()
                Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), MelviNo.Guardian.CalendarBackColor.Color.ToArgb())
                ' Text that is not a colour must leave the colour from the previous paste in
                ' place.
                System.Windows.Forms.Clipboard.SetText("Calendar")
                Dialog.PasteColorToolStripMenuItem.PerformClick()
                Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), MelviNo.Guardian.CalendarBackColor.Color.ToArgb())
            End Using
        Finally
            MelviNo.Guardian.CalendarBackColor = OldBack
            MelviNo.Guardian.CalendarTransparent = OldTransparent
        End Try
    End Sub

    <Fact>
    Public Sub AnOpenedProjectShowsItsBackgroundOnThePage()
        ' Red 200, green 30 and blue 40 are sampled at pixel 5, 5, which lies inside the 40 x 30
        ' picture.
        Dim FileName As String = ProjectWithBackground(Color.FromArgb(255, 200, 30, 40))
        Try
            MelviNo.Guardian.ChangesOf = False
            MelviNo.Guardian.OpenLibrary(FileName, False)
            ' The page picture the board is painted from carries the background.
            Assert.Equal(Color.FromArgb(255, 200, 30, 40).ToArgb(), MelviNo.Guardian.WorldBitmap.GetPixel(5, 5).ToArgb())
        Finally
            ' Drops the background and rebuilds the page from the main form's drawing box, so the
            ' coloured page does not reach later tests.
            MelviNo.Guardian.BackgroundBitmap = Nothing
            MelviNo.Guardian.CreateWorld(Global.MelviNo.My.MyProject.Forms.frmMain.pDRAW, True)
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

End Class
