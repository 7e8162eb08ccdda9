Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

' The data files shipped beside the studio (the language file with its paper table, the wizard's
' templates), read by the dialogs that use them. They share the studio's module state with the
' other studio tests, so they run in the same collection.
<Collection("Studio")>
Public Class DataFilesTests

    Private Shared ReadOnly Property Studio As MelviNo.frmMain
        Get
            Return Global.MelviNo.My.MyProject.Forms.frmMain
        End Get
    End Property

    Private Shared Function Hidden(Of T)(Owner As Object, Name As String) As T
        Return CType(Owner.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Owner), T)
    End Function

    ' Runs Action with a data folder that the build copied beside the tests also where the studio
    ' looks for it, in its start-up folder (here the test host's); after, takes it away and puts
    ' back the page, its edge, its file name and the language file.
    Private Shared Sub Shipped(Folder As String, Action As Action, Optional Files As String = "*")
        Dim Top As String = Path.Combine(Application.StartupPath, Folder.Split("/"c)(0))
        Dim Made As Boolean = Not Directory.Exists(Top)
        Dim Target As String = Path.Combine(Application.StartupPath, Folder)
        Dim Copies As New List(Of String)
        Directory.CreateDirectory(Target)
        For Each FileOf As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Folder), Files)
            Copies.Add(Path.Combine(Target, Path.GetFileName(FileOf)))
            File.Copy(FileOf, Copies.Last(), True)
        Next
        Dim F As MelviNo.frmMain = Studio
        Dim OldSize As Size = F.pDRAW.Size, OldName As String = MelviNo.Guardian.CommandFileName, OldFile As String = MelviNo.mLang.LanguagesFile
        Try
            MelviNo.Guardian.ChangesOf = False
            Action()
        Finally
            If Made Then Directory.Delete(Top, True) Else Copies.ForEach(Sub(FileOf) File.Delete(FileOf))
            MelviNo.Guardian.EdgeSet("Blank") : F.CHDE.Checked = False
            F.pDRAW.Size = OldSize
            MelviNo.Guardian.CreateWorld(F.pDRAW, True)
            MelviNo.Guardian.CommandFileName = OldName
            MelviNo.mLang.LanguagesFile = OldFile
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    <Fact>
    Public Sub ThePaperDialogOffersTheShippedSizesAndSetsThePage()
        Shipped("Languages",
            Sub()
                ' The language file the start-up picks carries the paper table.
                MelviNo.mLang.AutoLanguages(True)
                Using Paper As MelviNo.frmPaper = Global.MelviNo.My.MyProject.Forms.frmPaper
                    Paper.Show()
                    Paper.COPT.SelectedIndex = 1
                    Assert.Contains("A4 Vertical", Paper.COPS.Items.Cast(Of String)())
                    Paper.COPS.SelectedItem = "A4 Landscape"
                    Paper.COEG.SelectedItem = "A4 Landscape 3 Columns"
                    Paper.bAccept.PerformClick()
                End Using

                Assert.Equal(New Size(1175, 830), Studio.pDRAW.Size)
                ' The edge's middle column starts where Shape Position puts a shape.
                Assert.Equal(405, MelviNo.Guardian.EdgeColumnX2)
            End Sub)
    End Sub

    ' Presses the wizard's tile in the given cell of its layout, 10 px in from the cell's corner,
    ' then Ok.
    Private Shared Sub PressTileAndOk(Wizard As MelviNo.frmWizard, Index As Integer)
        Dim Cell() As String = Split(CStr(Hidden(Of Collection)(Wizard, "LocationBase")(Index)), "|")
        StudioEventsTests.LeftPress(Wizard.PTEM, CInt(Cell(0)) + 10, CInt(Cell(1)) + 10)
        Wizard.bAccept.PerformClick()
    End Sub

    <Fact>
    Public Sub TheWizardOpensTheTemplateOfTheChosenTile()
        Shipped("Templates/Wizard",
            Sub()
                Using Wizard As MelviNo.frmWizard = Global.MelviNo.My.MyProject.Forms.frmWizard
                    Wizard.Show()
                    ' The "A4 Vertical" tile (WZ06), pressed where the wizard laid it out, then Ok.
                    Dim Tiles As Collection = Hidden(Of Collection)(Wizard, "WizardBase")
                    Dim Index As Integer = Enumerable.Range(1, Tiles.Count).First(Function(i) Split(CStr(Tiles(i)), "|")(0) = "WZ06")
                    PressTileAndOk(Wizard, Index)
                End Using

                Assert.EndsWith("WZ06 Empty Project.xd4", MelviNo.Guardian.CommandFileName)
                Assert.Equal(New Size(830, 1175), Studio.pDRAW.Size)
            End Sub)
    End Sub

    ' With a single template in the folder, pressing its tile and Ok opens it.
    <Fact>
    Public Sub TheWizardOpensItsOnlyTemplate()
        Shipped("Templates/Wizard",
            Sub()
                MelviNo.Guardian.CommandFileName = ""
                Using Wizard As MelviNo.frmWizard = Global.MelviNo.My.MyProject.Forms.frmWizard
                    Wizard.Show()
                    Dim Cells As Collection = Hidden(Of Collection)(Wizard, "LocationBase")
                    Assert.Equal(1, Cells.Count)
                    PressTileAndOk(Wizard, 1)
                End Using

                Assert.EndsWith("WZ06 Empty Project.xd4", MelviNo.Guardian.CommandFileName)
            End Sub, "WZ06*")
    End Sub

    ' The Down key scrolls the nine shipped tiles no further than the last row, which stays in view:
    ' in the wizard as laid out here and with its panel at the designer's size.
    <Fact>
    Public Sub TheWizardScrollsDownToItsLastTemplate()
        Shipped("Templates/Wizard",
            Sub()
                Using Wizard As MelviNo.frmWizard = Global.MelviNo.My.MyProject.Forms.frmWizard
                    Wizard.Show()
                    For Each Size As Size In {Wizard.PAEN.Size, New Size(571, 280)}
                        Wizard.PAEN.Size = Size
                        Wizard.WizardSearch()
                        For i As Integer = 1 To 5
                            GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Wizard.PTEM, {New PreviewKeyDownEventArgs(Keys.Down)})
                        Next
                        Dim Cells As Collection = Hidden(Of Collection)(Wizard, "LocationBase")
                        Dim Last() As String = Split(CStr(Cells(Cells.Count)), "|")
                        Assert.True(Wizard.PTEM.Top < 0)
                        Assert.InRange(CInt(Last(1)) + Wizard.PTEM.Top, 0, Size.Height - CInt(Last(3)))
                    Next
                End Using
            End Sub)
    End Sub

    ' Tooltips are saved and read back unchanged, also with a "+" or a letter outside ASCII.
    <Fact>
    Public Sub SavedTooltipsReadBackUnchanged()
        Shipped("Help/html/eng",
            Sub()
                Dim Tips As String() = {"Ctrl+C copies the shape.", "Größe"}
                Dim Old As String() = MelviNo.mLang.ToolTipBase.Cast(Of String)().ToArray()
                Try
                    MelviNo.mLang.LanguagesFile = "English.txt"
                    MelviNo.mLang.ToolTipBase.Clear()
                    For Each Tip As String In Tips : MelviNo.mLang.ToolTipBase.Add(Tip) : Next
                    MelviNo.mLang.TooltipSave()
                    MelviNo.mLang.ToolTipBase.Clear()
                    GetType(MelviNo.mLang).GetMethod("TooltipLoad", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing)

                    Assert.Equal(Tips, MelviNo.mLang.ToolTipBase.Cast(Of String)())
                Finally
                    MelviNo.mLang.ToolTipBase.Clear()
                    For Each Tip As String In Old : MelviNo.mLang.ToolTipBase.Add(Tip) : Next
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TheTextEffectSearchGoesPastAPlugInItCannotOpen()
        ' A text effect held open by another program cannot be read: the search lists it without a
        ' picture and returns, and adding it as design text adds nothing and returns. If either never
        ' returns, the test host is stopped after 20 s.
        Dim Top As String = Path.Combine(Application.StartupPath, "Plug-ins")
        Dim Made As Boolean = Not Directory.Exists(Top)
        Dim Held As String = Path.Combine(Top, "Text", "Held.texef")
        Directory.CreateDirectory(Path.GetDirectoryName(Held))
        Dim Returned As Boolean = False
        Dim Watchdog As New Threading.Thread(Sub()
                                                 Threading.Thread.Sleep(20000)
                                                 If Not Returned Then Environment.FailFast("The text effect search did not return")
                                             End Sub) With {.IsBackground = True}
        Try
            Using Lock As New FileStream(Held, FileMode.Create, FileAccess.ReadWrite, FileShare.None),
                  TextMap As MelviNo.frmTextMap = Global.MelviNo.My.MyProject.Forms.frmTextMap,
                  Text As MelviNo.frmText = Global.MelviNo.My.MyProject.Forms.frmText
                Dim Count As Integer = MelviNo.Guardian.ObjectBase.Count
                Watchdog.Start()
                TextMap.PlugInsSearch()
                Text.TXOB.Text = "AB"
                GetType(MelviNo.frmText).GetMethod("DesignTextAdd", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Text, {Held})
                Returned = True
                Assert.Equal(1, Hidden(Of Collection)(TextMap, "PlugInBase").Count)
                Assert.Equal(Count, MelviNo.Guardian.ObjectBase.Count)
            End Using
        Finally
            If Made Then Directory.Delete(Top, True) Else File.Delete(Held)
        End Try
    End Sub

End Class
