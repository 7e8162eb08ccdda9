''' <summary>
''' The loading window shown while frmMain starts (frmMain_Load shows it, frmMain_Shown closes
''' it). While it is visible the main window's editing routines leave the controls alone.
''' </summary>
Public Class frmLoad

    Private Sub frmLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        LTIT.Text = Guardian.ApplicationTitle
        LVER.Text = "v" & Guardian.ApplicationVersion
    End Sub

    ''' <summary>
    ''' A strip in the title colour of the main window across the top, as the dialogs have.
    ''' </summary>
    Private Sub frmLoad_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        Dim StripOf As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(StripOf.Brush, -1, -1, Me.Width + 2, 6)
    End Sub

End Class
