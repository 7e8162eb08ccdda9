Public Class CanvasPlacementTests

    ' A shape dropped from the figure list, or added with Enter, goes where its two corner points
    ' say, whichever corner comes first.
    <Fact>
    Public Sub NewShapeSitsAtTheCornerOfItsTwoPoints()
        Dim Studio As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim Dropped() As String = Split(CStr(Studio.SetSettings(True, MelviNo.Guardian.GenerateIdentity(), 1335, 75, 55, 125, 105)), "|")
        Assert.Equal({"75", "55", "50", "50"}, {Dropped(3), Dropped(4), Dropped(6), Dropped(7)})

        Dim Backwards() As String = Split(CStr(Studio.SetSettings(True, MelviNo.Guardian.GenerateIdentity(), 1335, 125, 105, 75, 55)), "|")
        Assert.Equal({"75", "55", "50", "50"}, {Backwards(3), Backwards(4), Backwards(6), Backwards(7)})
        MelviNo.Guardian.ChangesOf = False
    End Sub

End Class
