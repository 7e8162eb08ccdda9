Imports System.Drawing.Printing
Imports System.Reflection

' The studio's own print routine, as Print Now, Print Preview and the print verb run it.
<Collection("Studio")>
Public Class PrintTests

    <Fact>
    Public Sub TheTrialPrintsItsPageWithTheWatermark()
        Dim F As MelviNo.frmMain = Global.MelviNo.My.MyProject.Forms.frmMain
        Dim X As Integer = MelviNo.Guardian.PrintCalibrationX, Y As Integer = MelviNo.Guardian.PrintCalibrationY
        Dim Plain As Bitmap = MelviNo.Guardian.FullImage(F.pDRAW.Width, F.pDRAW.Height, F.IncludeImageGridToolStripMenuItem.Checked, F.IncludeEdgeFrameToolStripMenuItem.Checked, False, True)
        Using Page As New Bitmap(X + F.pDRAW.Width, Y + F.pDRAW.Height), g As Graphics = Graphics.FromImage(Page)
            GetType(MelviNo.frmMain).GetMethod("Print_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {Nothing, New PrintPageEventArgs(g, Rectangle.Empty, Rectangle.Empty, Nothing)})
            ' Inside the canvas edge the printed page differs from the bare page only by the watermark.
            Dim Marked As Integer = 0
            For i As Integer = 1 To Plain.Width - 2
                For j As Integer = 1 To Plain.Height - 2
                    If Page.GetPixel(X + i, Y + j) <> Plain.GetPixel(i, j) Then Marked += 1
                Next
            Next
            Assert.True(Marked > 100, Marked & " watermark pixels")
        End Using
    End Sub

End Class
