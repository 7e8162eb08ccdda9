' Two menu handlers write today's date into TXOB, replacing any selected text or inserting it at
' the caret, with day and month zero-padded to two digits; a third handler shows frmDate as a
' modal dialog.
Imports MetroFramework

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    Private Sub InsertDate04ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertDate04ToolStripMenuItem.Click
        On Error Resume Next

        Dim DD, MM, YY, DOB As String

        ' The integer date parts are implicitly converted to strings, so Len counts their digits.
        DD = DateTime.Now.Day
        MM = DateTime.Now.Month
        YY = DateTime.Now.Year

        Select Case Len(DD)
            Case 1
                DD = "0" & DD
        End Select

        Select Case Len(MM)
            Case 1
                MM = "0" & MM
        End Select

        ' Day 7 and month 3 give "07-03-" followed by the year.
        DOB = DD & "-" & MM & "-" & YY

        TXOB.SelectedText = DOB

    End Sub

    Private Sub InsertDate05ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertDate05ToolStripMenuItem.Click
        On Error Resume Next

        Dim DD, MM, YY, DOB As String

        DD = DateTime.Now.Day
        MM = DateTime.Now.Month
        YY = DateTime.Now.Year

        Select Case Len(DD)
            Case 1
                DD = "0" & DD
        End Select

        Select Case Len(MM)
            Case 1
                MM = "0" & MM
        End Select

        ' The year comes first, then the day, then the month, so day 7 and month 3 give the year
        ' followed by "-07-03".
        DOB = YY & "-" & DD & "-" & MM

        TXOB.SelectedText = DOB

    End Sub

    Private Sub DatePickerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DatePickerToolStripMenuItem.Click
        On Error Resume Next

        frmDate.Dispose()
        frmDate.ShowDialog()

    End Sub

End Class
