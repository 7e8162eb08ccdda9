Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

' The studio's start-up, its command dispatcher CommandOf and the selection gate
' CheckObjectSelected, driven through the main window's default instance as the menus drive
' them. They share the studio's module state with the other studio tests, so they run in the
' same collection.
<Collection("Studio")>
Public Class StudioCoreTests

    Private Shared ReadOnly Property Studio As MelviNo.frmMain
        Get
            Return Global.MelviNo.My.MyProject.Forms.frmMain
        End Get
    End Property

    ' The settings file, where OpenSettings looks for it.
    Private Shared Function SettingsFile() As String
        Dim Folder As String = Replace(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\", "\\", "\")
        Return Replace(Folder & "\Settings.txt", "\\", "\")
    End Function

    ' Runs Action with the user's settings file put aside (New saves the settings) and put back.
    Private Shared Sub KeepingSettings(Action As Action)
        Dim FileName As String = SettingsFile()
        Dim Saved As Byte() = Nothing
        If File.Exists(FileName) Then Saved = File.ReadAllBytes(FileName)
        Try
            Action()
        Finally
            If Saved Is Nothing Then
                If File.Exists(FileName) Then File.Delete(FileName)
            Else
                File.WriteAllBytes(FileName, Saved)
            End If
        End Try
    End Sub

    ' Runs Action while a timer answers every dialog it opens with Cancel (a message box, a file
    ' dialog); returns how many were answered.
    Friend Shared Function AnsweringDialogs(Action As Action) As Integer
        Dim Answered As Integer = 0
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Answer.Tick, Sub()
                                    For Each FormOf As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If FormOf.Modal AndAlso Not TypeOf FormOf Is MelviNo.frmMain Then
                                            Answered += 1
                                            FormOf.DialogResult = DialogResult.Cancel
                                            FormOf.Close()
                                        End If
                                    Next
                                End Sub
        Answer.Start()
        Try
            Action()
        Finally
            Answer.Stop()
            Answer.Dispose()
        End Try
        Return Answered
    End Function

    ' Runs Action while a timer answers the file dialog it opens as a user would: the file's name
    ' typed into the name box, then Open.
    Private Shared Function AnsweringFileDialog(FileName As String, Action As Action) As Boolean
        Dim Answered As Boolean = False
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Answer.Tick, Sub()
                                    For Each FormOf As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        Dim DialogOf As FileDialog = FileDialogOf(FormOf)
                                        If DialogOf Is Nothing Then Continue For
                                        Answer.Stop()
                                        ChooseFile(DialogOf, FileName)
                                        Answered = True
                                    Next
                                End Sub
        Answer.Start()
        Try
            Action()
        Finally
            Answer.Stop()
            Answer.Dispose()
        End Try
        Return Answered
    End Function

    ' The FileDialog that FormOf shows, or Nothing: Mono draws a file dialog as a form of its own,
    ' whose owner field leads to the FileDialog.
    Friend Shared Function FileDialogOf(FormOf As Form) As FileDialog
        Dim OwnerField As FieldInfo = FormOf.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
        If OwnerField Is Nothing Then Return Nothing
        Return TryCast(OwnerField.GetValue(FormOf), FileDialog)
    End Function

    ' Types FileName into the dialog's name box and presses its Open or Save button.
    Friend Shared Sub ChooseFile(DialogOf As FileDialog, FileName As String)
        Dim Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(DialogOf), ComboBox).Text = FileName
        CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(DialogOf), Button).PerformClick()
    End Sub

    ' Runs Action while a timer answers as a user would: the save dialog with FileName typed into
    ' its name box, then Save; a message box with Yes. Returns the texts of the message boxes.
    Friend Shared Function Answering(FileName As String, Action As Action) As List(Of String)
        Dim Shown As New List(Of String)
        Dim Seen As New List(Of Form)
        Dim Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Answer.Tick, Sub()
                                    For Each FormOf As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Seen.Contains(FormOf) Then Continue For
                                        Dim TextField As FieldInfo = FormOf.GetType().GetField("msgbox_text", Hidden)
                                        Dim DialogOf As FileDialog = FileDialogOf(FormOf)
                                        If TextField IsNot Nothing Then
                                            Seen.Add(FormOf)
                                            Shown.Add(CStr(TextField.GetValue(FormOf)))
                                            FormOf.DialogResult = DialogResult.Yes
                                            FormOf.Close()
                                        ElseIf DialogOf IsNot Nothing Then
                                            Seen.Add(FormOf)
                                            ChooseFile(DialogOf, FileName)
                                        End If
                                    Next
                                End Sub
        Answer.Start()
        Try
            Action()
        Finally
            Answer.Stop()
            Answer.Dispose()
        End Try
        Return Shown
    End Function

    Private Shared Function Record(Index As Integer) As String()
        Return Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
    End Function

    ' Adds a text label (as Insert New Text does) with its own text and returns its index.
    Private Shared Function NewLabel(TextOf As String) As Integer
        Studio.InsertNewText()
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        MelviNo.Guardian.ObjectChange(Index, 28, TextOf, False)
        Return Index
    End Function

    Private Shared Sub SelectOnly(Index As Integer)
        MelviNo.Guardian.SelectedOf = Index
        MelviNo.Guardian.CheckBase.Clear()
        MelviNo.Guardian.CheckString = ""
        MelviNo.Guardian.CheckOfObject(True)
    End Sub

    <Fact>
    Public Sub StartUpReadsTheSettingsFileBeforeItSetsUpTheLook()
        KeepingSettings(
            Sub()
                Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile()))
                File.WriteAllText(SettingsFile(),
                    "WizardShow<Value>False</Value>" & vbCrLf &
                    "LastInputfile<Value>None</Value>" & vbCrLf &
                    "GridWidth<Value>17</Value>" & vbCrLf &
                    "ThemeColor<Value>255,52,73,94,</Value>" & vbCrLf &
                    "AutoSaveProject<Value>False</Value>" & vbCrLf)
                Dim F As MelviNo.frmMain = Studio
                Try
                    ' The Load handlers run as they do before the window first shows; the
                    ' window stays hidden, so Shown (fade-in, timers) does not follow.
                    GetType(Form).GetMethod("OnLoad", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F, {EventArgs.Empty})

                    Assert.Equal(17, MelviNo.Guardian.GridWidth)
                    Assert.Equal("17", F.TGRD.Text)
                    Assert.False(MelviNo.Guardian.WizardShow)
                    ' The title strip and the accent colour follow the stored theme.
                    Assert.Equal({52, 73, 94}, {CInt(F.OU10.BackColor.R), CInt(F.OU10.BackColor.G), CInt(F.OU10.BackColor.B)})
                    Assert.Equal(F.OU10.BackColor.ToArgb(), F.StyleColor.Color.ToArgb())
                    ' The trial edition runs behind the licence check.
                    Assert.Equal(0, MelviNo.Guardian.ApplicationProvide)
                    Assert.Contains(MelviNo.Guardian.CommandFilePare, F.Text)
                    ' No admin.txt beside the program: its admin menu (with the key list) stays
                    ' hidden.
                    Assert.False(F.AdminToolStripMenuItem.Available)
                    Assert.False(MelviNo.Guardian.ChangesOf)
                Finally
                    Global.MelviNo.My.MyProject.Forms.frmLoad.Close()
                    F.TmWizard.Enabled = False
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub NewEmptiesTheBoardAndNamesTheProjectUntitled()
        KeepingSettings(
            Sub()
                NewLabel("one")
                NewLabel("two")
                SelectOnly(0)
                MelviNo.Guardian.CommandFileName = "Somewhere.xd4"
                MelviNo.Guardian.ChangesOf = False

                Studio.CommandOf(1, "None")

                Assert.Equal(0, MelviNo.Guardian.ObjectBase.Count)
                Assert.Equal(-1, MelviNo.Guardian.SelectedOf)
                Assert.Equal("Untitled.xd4", MelviNo.Guardian.CommandFileName)
                Assert.False(MelviNo.Guardian.ChangesOf)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewWithUnsavedChangesAsksAndCancelKeepsTheBoard()
        Dim Index As Integer = NewLabel("kept")
        MelviNo.Guardian.ChangesOf = True
        Try
            Dim Asked As Integer = AnsweringDialogs(Sub() Studio.CommandOf(1, "None"))

            Assert.Equal(1, Asked)
            Assert.Equal("kept", Record(Index)(28))
        Finally
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheOpenProjectAndOpenReadsItBack()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "core-" & Guid.NewGuid().ToString("N") & ".xd4")
        File.WriteAllText(FileName, "")
        Dim Before As String = MelviNo.Guardian.CommandFileName
        Try
            MelviNo.Guardian.ObjectBase.Clear()
            NewLabel("saved text")
            MelviNo.Guardian.CommandFileName = FileName
            MelviNo.Guardian.ChangesOf = True

            ' The project has its own .xd4 file, so Save writes it without a dialog.
            Studio.CommandOf(3, "None")

            Assert.True(New FileInfo(FileName).Length > 0)
            Assert.False(MelviNo.Guardian.ChangesOf)

            MelviNo.Guardian.ObjectBase.Clear()
            ' Open shows the file dialog, where the saved file is chosen.
            Assert.True(AnsweringFileDialog(FileName, Sub() Studio.CommandOf(2, "None")))

            Assert.Equal(FileName, MelviNo.Guardian.CommandFileName)
            Assert.Equal(1, MelviNo.Guardian.ObjectBase.Count)
            Assert.Equal("saved text", Record(0)(28))
        Finally
            MelviNo.Guardian.CommandFileName = Before
            MelviNo.Guardian.ChangesOf = False
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub CopyThenPasteAddsATwinWithItsOwnId()
        Dim Index As Integer = NewLabel("twin")
        SelectOnly(Index)
        Dim Count As Integer = MelviNo.Guardian.ObjectBase.Count

        Studio.CommandOf(30, "None")
        Studio.CommandOf(31, "None")

        Assert.Equal(Count + 1, MelviNo.Guardian.ObjectBase.Count)
        Dim Pasted As String() = Record(Count)
        Assert.Equal({"1700", "twin"}, {Pasted(2), Pasted(28)})
        Assert.NotEqual(Record(Index)(0), Pasted(0))
        Assert.True(MelviNo.Guardian.ChangesOf)
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub CutThenPasteOnASelectedShapeBringsTheShapeBackOnce()
        Dim Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The list the window's Load makes for cut shapes.
        Dim CutList As FieldInfo = GetType(MelviNo.frmMain).GetField("CutShapesBase", Hidden)
        If CutList.GetValue(Studio) Is Nothing Then CutList.SetValue(Studio, New Collection)
        MelviNo.Guardian.ObjectBase.Clear()
        NewLabel("cut")
        NewLabel("target")
        SelectOnly(0)
        MelviNo.Guardian.DoNotAskDelete = True
        Try
            GetType(MelviNo.frmMain).GetMethod("CutShapesToolStripMenuItem_Click", Hidden).Invoke(Studio, {Nothing, EventArgs.Empty})
        Finally
            MelviNo.Guardian.DoNotAskDelete = False
        End Try
        Assert.Equal("target", Record(0)(28))

        ' Pasted while the other shape is selected, at a ruler point on the page.
        SelectOnly(0)
        Studio.xRuler = 20 : Studio.yRuler = 15
        GetType(MelviNo.frmMain).GetMethod("PasteShapesToolStripMenuItem_Click", Hidden).Invoke(Studio, {Nothing, EventArgs.Empty})

        Assert.Equal(2, MelviNo.Guardian.ObjectBase.Count)
        Dim Pasted As String() = Record(0)
        Assert.Equal({"cut", "20", "15"}, {Pasted(28), Pasted(3), Pasted(4)})
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedShapeOnly()
        Dim First As Integer = NewLabel("goes")
        Dim Second As Integer = NewLabel("stays")
        Dim SecondId As String = Record(Second)(0)
        Dim Count As Integer = MelviNo.Guardian.ObjectBase.Count
        SelectOnly(First)
        ' A mark left from an earlier selection does not widen the delete.
        MelviNo.Guardian.CheckString = SecondId
        MelviNo.Guardian.DoNotAskDelete = True
        Try
            Studio.CommandOf(32, "None")
        Finally
            MelviNo.Guardian.DoNotAskDelete = False
        End Try

        Assert.Equal(Count - 1, MelviNo.Guardian.ObjectBase.Count)
        Assert.Equal(-1, MelviNo.Guardian.SelectedOf)
        Assert.Contains(MelviNo.Guardian.ObjectBase.Cast(Of String)(), Function(r) Split(r, "|")(0) = SecondId)
        Assert.DoesNotContain(MelviNo.Guardian.ObjectBase.Cast(Of String)(), Function(r) Split(r, "|")(28) = "goes")
        MelviNo.Guardian.ChangesOf = False
    End Sub

    <Fact>
    Public Sub SelectionGateFollowsItsRules()
        Dim F As MelviNo.frmMain = Studio
        Dim Index As Integer = NewLabel("gate")
        Dim Result As Boolean

        ' Nothing selected: the gate says so and stops the command.
        MelviNo.Guardian.SelectedOf = -1
        Assert.Equal(1, AnsweringDialogs(Sub() Result = F.CheckObjectSelected(True, False, False)))
        Assert.False(Result)
        ' A selection past the end of the list counts as none.
        MelviNo.Guardian.SelectedOf = MelviNo.Guardian.ObjectBase.Count
        AnsweringDialogs(Sub() Result = F.CheckObjectSelected(True, False, False))
        Assert.False(Result)
        ' A command that needs no shape passes.
        Assert.True(F.CheckObjectSelected(False, False, False))

        SelectOnly(Index)
        Assert.True(F.CheckObjectSelected(True, False, False))
        ' A label is a text shape, so the text check passes; it is in no link group.
        Assert.True(F.CheckObjectSelected(True, True, False))
        Assert.Equal(1, AnsweringDialogs(Sub() Result = F.CheckObjectSelected(True, False, True)))
        Assert.False(Result)

        MelviNo.Guardian.ObjectChange(Index, 2, "1300", False)
        AnsweringDialogs(Sub() Result = F.CheckObjectSelected(True, True, False))
        Assert.False(Result)
        MelviNo.Guardian.SelectedOf = -1
    End Sub

    <Fact>
    Public Sub PdfExportWritesThePagesIntoAPdfFile()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "studio-" & Guid.NewGuid().ToString("N") & ".pdf")
        GetType(MelviNo.frmMain).GetMethod("PortableDocumentFormat", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Studio, New Object() {FileName})
        Dim Written As String = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(FileName))
        Assert.StartsWith("%PDF", Written)
        Assert.Contains("/Image", Written)
    End Sub

    <Fact>
    Public Sub TheTextWindowOpensATextFileLineByLineAndReadsItsOwnSaveBack()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "text-" & Guid.NewGuid().ToString("N") & ".txt")
        Dim SavedName As String = Path.Combine(Path.GetTempPath(), "text-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(FileName, "one" & vbCrLf & "two")
        Try
            Using F As New MelviNo.frmText
                Assert.True(AnsweringFileDialog(FileName, Sub() F.OpenFileToolStripMenuItem.PerformClick()))
                Assert.Equal({"one", "two"}, F.TXOB.Lines)

                ' Saved with Save As and opened again, the lines stay as they were.
                Assert.True(AnsweringFileDialog(SavedName, Sub() F.SaveAsToolStripMenuItem.PerformClick()))
                F.TXOB.Text = ""
                Assert.True(AnsweringFileDialog(SavedName, Sub() F.OpenFileToolStripMenuItem.PerformClick()))
                Assert.Equal({"one", "two"}, F.TXOB.Lines)
            End Using
        Finally
            File.Delete(FileName)
            File.Delete(SavedName)
        End Try
    End Sub

End Class
