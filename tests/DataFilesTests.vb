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
    Private Shared Sub Shipped(Folder As String, Action As Action)
        Dim Top As String = Path.Combine(Application.StartupPath, Folder.Split("/"c)(0))
        Dim Made As Boolean = Not Directory.Exists(Top)
        Dim Target As String = Path.Combine(Application.StartupPath, Folder)
        Dim Copies As New List(Of String)
        Directory.CreateDirectory(Target)
        For Each FileOf As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Folder))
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

    <Fact>
    Public Sub TheWizardOpensTheTemplateOfTheChosenTile()
        Shipped("Templates/Wizard",
            Sub()
                Using Wizard As MelviNo.frmWizard = Global.MelviNo.My.MyProject.Forms.frmWizard
                    Wizard.Show()
                    ' The "A4 Vertical" tile (WZ06), pressed where the wizard laid it out, then Ok.
                    Dim Tiles As Collection = Hidden(Of Collection)(Wizard, "WizardBase")
                    Dim Index As Integer = Enumerable.Range(1, Tiles.Count).First(Function(i) Split(CStr(Tiles(i)), "|")(0) = "WZ06")
                    Dim Cell() As String = Split(CStr(Hidden(Of Collection)(Wizard, "LocationBase")(Index)), "|")
                    GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Wizard.PTEM, {New MouseEventArgs(MouseButtons.Left, 1, CInt(Cell(0)) + 10, CInt(Cell(1)) + 10, 0)})
                    Wizard.bAccept.PerformClick()
                End Using

                Assert.EndsWith("WZ06 Empty Project.xd4", MelviNo.Guardian.CommandFileName)
                Assert.Equal(New Size(830, 1175), Studio.pDRAW.Size)
            End Sub)
    End Sub

End Class
