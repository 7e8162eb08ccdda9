Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' Jobs of the studio that went wrong only under Mono: a texture preset, a colour picked from the
' screen, clip-art made from shapes.
<Collection("Studio")>
Public Class MonoJobsTests

    Private Shared ReadOnly Property Studio As MelviNo.frmMain
        Get
            Return Global.MelviNo.My.MyProject.Forms.frmMain
        End Get
    End Property

    ' Adds a 200 x 150 shape as the figure list drops one, selects it and returns its index.
    Private Shared Function NewSelectedShape() As Integer
        Studio.SetSettings(True, MelviNo.Guardian.GenerateIdentity(), 1335, 100, 100, 300, 250)
        Dim Index As Integer = MelviNo.Guardian.ObjectBase.Count - 1
        MelviNo.Guardian.SelectedOf = Index
        Assert.True(StudioEventsTests.WaitFor(Function() Studio.TmTech.Enabled = False))
        Return Index
    End Function

    <Fact>
    Public Sub StarTexturePresetFillsTheSelectedShape()
        Dim Index As Integer = NewSelectedShape()
        Try
            Studio.UStyle1.StarTextureToolStripMenuItem.PerformClick()
            ' Field 65 holds the texture picture; "0" is none.
            Assert.True(StudioEventsTests.WaitFor(Function() Split(CStr(MelviNo.Guardian.ObjectBase(Index)), "|")(65) <> "0"))
        Finally
            MelviNo.Guardian.SelectedOf = -1
            MelviNo.Guardian.ChangesOf = False
        End Try
    End Sub

    <Fact>
    Public Sub ColourFromPointTakesThePixelUnderTheCursor()
        Dim F As MelviNo.frmMain = Studio
        Dim Painted As Color = Color.FromArgb(255, 40, 160, 90)
        Dim Slot As Color = F.PCOX.BackColor, SlotIndex As Integer = F.ColorIndex
        Using Patch As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                      .Bounds = New Rectangle(200, 200, 120, 120), .BackColor = Painted, .TopMost = True}
            Try
                Patch.Show()
                Cursor.Position = New Point(260, 260)
                F.ColorIndex = -1
                ' Colors > Select Color from Point: the picked colour fills the colour slot.
                F.ColorFromPointToolStripMenuItem1.PerformClick()
                Assert.True(StudioEventsTests.WaitFor(Function() F.PCOX.BackColor.ToArgb() = Painted.ToArgb()))
            Finally
                F.TmPixel.Enabled = False
                F.ColorIndex = SlotIndex
                F.PCOX.BackColor = Slot
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClipArtFromShapesReturns()
        NewSelectedShape()
        ' A paste that never ends would hang the run: after 20 s the test host is stopped instead.
        Dim Returned As Boolean = False
        Dim Watchdog As New Thread(Sub()
                                       Thread.Sleep(20000)
                                       If Not Returned Then Environment.FailFast("Clip-art from shapes did not return")
                                   End Sub) With {.IsBackground = True}
        Watchdog.Start()
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Studio.PTCP, {New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0)})
        Returned = True
        ' The command's last step clears the selection.
        Assert.Equal(-1, MelviNo.Guardian.SelectedOf)
        MelviNo.Guardian.ChangesOf = False
    End Sub

End Class
