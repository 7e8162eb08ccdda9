Imports System.Reflection
Imports System.Windows.Forms

' The studio's main window handles its ribbon buttons, number boxes and timers in private
' handlers; these tests drive them as a user would: a mouse press on a ribbon button, text typed
' into a box, a timer left to run while the message loop turns. They share the studio's module
' state with the other studio tests, so they run in the same collection.
<Collection("Studio")>
Public Class StudioEventsTests

    Private Shared ReadOnly Property Studio As MelviNo.frmMain
        Get
            Return Global.MelviNo.My.MyProject.Forms.frmMain
        End Get
    End Property

    ' Turns the message loop (so the studio's timers tick) until the condition holds or 5 s pass.
    Friend Shared Function WaitFor(Condition As Func(Of Boolean)) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(5)
        Do While Not Condition() AndAlso DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Condition()
    End Function

    Friend Shared Sub LeftPress(ControlOf As Control, Optional X As Integer = 4, Optional Y As Integer = 4)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ControlOf, {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
    End Sub

    Private Shared Function Record(Index As Integer) As String()
        Return Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")
    End Function

    ' Adds a text box and returns its index in ObjectBase.
    Private Shared Function NewTextBox(TextOf As String) As Integer
        Studio.InsertTextbox()
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        MelviNo.Guardian.ObjectChange(Index, 28, TextOf, False)
        Dim Live As Control = Studio.pDRAW.Controls(Record(Index)(0))
        If Live IsNot Nothing Then Live.Text = TextOf
        Return Index
    End Function

    <Fact>
    Public Sub RibbonLabelTextButtonAddsALabel()
        Dim Before As Integer = MelviNo.Guardian.ObjectBase.Count
        LeftPress(Studio.PALD3)
        Assert.Equal(Before + 1, MelviNo.Guardian.ObjectBase.Count)
        Assert.Equal({"1700", MelviNo.mLang.I10240A}, {Record(Before)(2), Record(Before)(28)})
    End Sub

    <Fact>
    Public Sub RotationBoxTurnsTheSelectedShape()
        Dim F As MelviNo.frmMain = Studio
        F.InsertNewText()
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        MelviNo.Guardian.SelectedOf = Index
        F.StateOf = 0
        MelviNo.Guardian.UpdateChanges(10)
        Assert.True(WaitFor(Function() F.TmTech.Enabled = False))

        F.LAOR.Text = "45"

        ' The box shows -180 to 180; the record keeps the angle plus 180.
        Assert.True(WaitFor(Function() Record(Index)(11) = "225"))
        MelviNo.Guardian.SelectedOf = -1
    End Sub

    <Fact>
    Public Sub ReleaseTimerGivesTheCanvasTheMouseBack()
        Dim F As MelviNo.frmMain = Studio
        F.PreventMouse = True
        F.TmRelease.Interval = 50
        F.TmRelease.Enabled = True
        Assert.True(WaitFor(Function() F.PreventMouse = False))
        Assert.False(F.TmRelease.Enabled)
    End Sub

    <Fact>
    Public Sub SizeTypedInMillimetresBecomesPixelsAndStaysAsTyped()
        Dim F As MelviNo.frmMain = Studio
        Dim Ruler As Integer = F.RulerIndex
        Try
            F.RulerIndex = 2
            F.LOSC.Text = "100"
            F.LOTC.Text = "10"
            ' 10 mm is 39.5 px, rounded to 40; the typed text is not rewritten to 40 px in mm.
            Assert.Equal({"40", "10"}, {F.LOSC.Text, F.LOTC.Text})
        Finally
            F.RulerIndex = Ruler
        End Try
    End Sub

    <Fact>
    Public Sub CalculatedTextBoxShowsTheProductOfItsMembers()
        Dim F As MelviNo.frmMain = Studio
        Dim A As Integer = NewTextBox("3")
        Dim B As Integer = NewTextBox("4,5")
        Dim Total As Integer = NewTextBox("")
        MelviNo.Guardian.ObjectChange(Total, 15, "*," & Record(A)(0) & "," & Record(B)(0), False)

        F.TmForm.Interval = 10
        F.TmForm.Enabled = True

        ' The decimal comma of "4,5" counts as a point.
        Assert.True(WaitFor(Function() Record(Total)(28) = "p * " & CStr(13.5)))
    End Sub

    <Fact>
    Public Sub AutoSaveWritesTheOpenProjectWhenItHasChanges()
        Dim F As MelviNo.frmMain = Studio
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "autosave-" & Guid.NewGuid().ToString("N") & ".xd4")
        File.WriteAllText(FileName, "")
        Dim Before As String = MelviNo.Guardian.CommandFileName
        Try
            MelviNo.Guardian.CommandFileName = FileName
            MelviNo.Guardian.AutoSaveProject = True
            MelviNo.Guardian.ChangesOf = True
            F.PreventMouse = False
            F.TmAuto.Interval = 10
            F.TmAuto.Enabled = True
            Assert.True(WaitFor(Function() New FileInfo(FileName).Length > 0))
        Finally
            F.TmAuto.Enabled = False
            MelviNo.Guardian.AutoSaveProject = False
            MelviNo.Guardian.CommandFileName = Before
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub APressOnTheTopEdgeOfARowInTheObjectListSelectsThatRow()
        ' Rows are 22 px high, so y = 22 is the first pixel of the second row.
        Dim Saved() As Object = MelviNo.Guardian.ObjectBase.ToArray(), SavedSelected As Integer = MelviNo.Guardian.SelectedOf
        Try
            MelviNo.Guardian.ObjectBase.Clear()
            For Each Key As String In {"#A1", "#B2", "#C3"}
                MelviNo.Guardian.ObjectBase.Add(ControlsTests.Record(Key, 2, "1300", 6, "100", 7, "50", 39, "True"))
            Next
            MelviNo.Guardian.SelectedOf = -1
            Dim List As Control = Studio.UView1.Controls.Find("PTEM", True)(0)
            LeftPress(List, 60, 22)
            Assert.Equal(1, MelviNo.Guardian.SelectedOf)
        Finally
            MelviNo.Guardian.ObjectBase.Clear()
            MelviNo.Guardian.ObjectBase.AddRange(Saved)
            MelviNo.Guardian.SelectedOf = SavedSelected
        End Try
    End Sub

    <Fact>
    Public Sub APressOnTheMarkInTheFirstColumnOfTheObjectListHidesThatObject()
        Dim Saved() As Object = MelviNo.Guardian.ObjectBase.ToArray(), SavedSelected As Integer = MelviNo.Guardian.SelectedOf
        Try
            MelviNo.Guardian.ObjectBase.Clear()
            For Each Key As String In {"#A1", "#B2"}
                MelviNo.Guardian.ObjectBase.Add(ControlsTests.Record(Key, 2, "1300", 6, "100", 7, "50", 39, "True"))
            Next
            MelviNo.Guardian.SelectedOf = -1
            ' The shown mark of the second row sits at x 8 to 16, y 29 to 37.
            LeftPress(Studio.UView1.Controls.Find("PTEM", True)(0), 12, 33)
            Assert.Equal({"True", "False"}, {Record(0)(39), Record(1)(39)})
        Finally
            MelviNo.Guardian.ObjectBase.Clear()
            MelviNo.Guardian.ObjectBase.AddRange(Saved)
            MelviNo.Guardian.SelectedOf = SavedSelected
        End Try
    End Sub

End Class
