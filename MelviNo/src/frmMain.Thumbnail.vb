' Paints a small preview on PIMG and wires several option controls to form routines. The paint
' handler picks one pipe-delimited record, either the entry under ComposingKey in
' UShape1.ComposingBase or the ObjectBase item at SelectedOf. Field 2 of that record chooses
' between drawing a fixed resource icon and handing the shape to UShape1's thumbnail drawers.
' ThumbnailShowText lays a translucent band with centred text over the preview. TmThumbnail acts
' as a one-shot trigger that invalidates PIMG. The mouse-down handlers respond only to the left
' button and forward to UpdateOf, TmTech or the Routine methods.
Imports System.Diagnostics.Process
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.Threading
Imports CalvaVex
Imports MetroFramework

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Runs on every repaint of PIMG, so it draws nothing when ThumbnailShow is False and the
    ''' control shows only its background.
    ''' </summary>
    Private Sub PIMG_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PIMG.Paint
        ' Any failing statement, such as indexing past the end of a short record, is skipped and
        ' painting continues from the next statement, so the preview can be left partly drawn.
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim Value As Boolean = True
        Dim Positions() As String
        Dim ValueTo() As String
        Dim DataTo As String = ""
        ' Integer conversion of the Double quotient uses banker's rounding. A 120x80 panel gives
        ' w=30, h=20, wMax=61, hMax=41, and a width of 126 gives 31.5, which rounds to w=32.
        Dim w As Integer = (sender.Width / 4)
        Dim h As Integer = (sender.Height / 4)
        Dim wMax As Integer = ((sender.Width / 2) + 1)
        Dim hMax As Integer = ((sender.Height / 2) + 1)
        If ThumbnailShow = True Then
            ' This outer choice matters only when SelectedOf is -1. In that case the composing
            ' entry is drawn if it exists, and nothing is drawn otherwise.
            Select Case UShape1.ComposingBase.Contains(UShape1.ComposingKey)
                Case Value
                    Select Case SelectedOf
                        Case Is = -1
                            ' The composing entry keeps its fields after a "<Value>" marker, so
                            ' only the text that follows it is split on "|". Field 2 is the type
                            ' code and the first comma item of field 10 is the second numeric
                            ' argument.
                            Positions = Strings.Split(CStr(UShape1.ComposingBase(UShape1.ComposingKey)), "<Value>")
                            Positions = Strings.Split(Positions(1), "|")
                            ValueTo = Strings.Split(Positions(10), ",")
                            DataTo = UShape1.ThumbnailShapeStructure(1, CInt(Positions(2)), CInt(ValueTo(0)), w, h, wMax, hMax)

                            UShape1.ThumbnailDraw(sender, e.Graphics, DataTo)
                        Case Else
                            Positions = Strings.Split(ObjectBase.Item(SelectedOf), "|")
                            ValueTo = Strings.Split(Positions(10), ",")
                            ' Codes 700, 1700, 8000, 9000 and 9001 get a fixed icon at (10,10).
                            ' Every other code is drawn as a shape, so an unlisted code always
                            ' goes to ThumbnailDrawShape.
                            Select Case Positions(2)
                                Case "700"
                                    ' For code 700, field 13 picks the icon. Any value other than
                                    ' "0" or "1" draws no icon.
                                    Select Case Positions(13)
                                        Case "0"
                                            Using bmpIcon As Bitmap = My.Resources.IM04A.ToBitmap
                                                e.Graphics.DrawImage(bmpIcon, 10, 10)
                                            End Using
                                        Case "1"
                                            e.Graphics.DrawImage(My.Resources.IM03A.ToBitmap, 10, 10)
                                    End Select
                                Case "1700"
                                    e.Graphics.DrawImage(My.Resources.IM02B.ToBitmap, 10, 10)
                                    If MeasureTextShow = Value Then
                                        ThumbnailShowText(sender, e, mLang.I10730A)
                                    End If
                                Case "8000"
                                    e.Graphics.DrawImage(My.Resources.IM01A.ToBitmap, 10, 10)
                                    ' Field 70 must hold at least two characters before an image
                                    ' is loaded from it. Strings.Len returns 0 for Nothing, so a
                                    ' missing value also skips the load.
                                    Select Case Strings.Len(Positions(70))
                                        Case Is < 2
                                        Case Else
                                            Dim fImg As Image = ImageSetStream(Positions(70), 0, 0, False)
                                            Dim fw As Integer = PercentOf(Positions(6), fImg.Width)
                                            Dim fh As Integer = PercentOf(Positions(7), fImg.Height)
                                            Dim fs As Boolean = False
                                            ' The size overlay appears when either percentage
                                            ' differs from 100. For example, fw=100 and fh=50 set
                                            ' fs and show "w100 h50%", while 100 and 100 show no
                                            ' text.
                                            If fw = 100 Then
                                            Else
                                                fs = True
                                            End If
                                            If fh = 100 Then
                                            Else
                                                fs = True
                                            End If
                                            If fs = Value Then
                                                ThumbnailShowText(sender, e, "w" & CStr(fw) & " h" & CStr(fh) & "%")
                                            End If
                                    End Select
                                Case "9000"
                                    e.Graphics.DrawImage(My.Resources.IM02A.ToBitmap, 10, 10)
                                Case "9001"
                                    e.Graphics.DrawImage(My.Resources.IM05A.ToBitmap, 10, 10)
                                Case Else
                                    DataTo = UShape1.ThumbnailShapeStructure(1, CInt(Positions(2)), CInt(ValueTo(0)), w, h, wMax, hMax)

                                    ' DataTo is reassigned to the selected ObjectBase record, so
                                    ' ThumbnailDrawShape receives that record string rather than
                                    ' the return value of ThumbnailShapeStructure.
                                    DataTo = CStr(ObjectBase.Item(SelectedOf))

                                    UShape1.ThumbnailDrawShape(sender, e.Graphics, DataTo)
                            End Select
                    End Select
                ' Runs when ComposingKey is absent from ComposingBase. Only a real selection is
                ' drawn, using the same per-code branches as above.
                Case Else
                    Select Case SelectedOf
                        Case Is = -1
                        Case Else
                            Positions = Strings.Split(ObjectBase.Item(SelectedOf), "|")
                            ValueTo = Strings.Split(Positions(10), ",")
                            Select Case Positions(2)
                                Case "700"
                                    Select Case Positions(13)
                                        Case "0"
                                            e.Graphics.DrawImage(My.Resources.IM04A.ToBitmap, 10, 10)
                                        Case "1"
                                            e.Graphics.DrawImage(My.Resources.IM03A.ToBitmap, 10, 10)
                                    End Select
                                Case "1700"
                                    e.Graphics.DrawImage(My.Resources.IM02B.ToBitmap, 10, 10)
                                    If MeasureTextShow = Value Then
                                        ThumbnailShowText(sender, e, mLang.I10730A)
                                    End If
                                Case "8000"
                                    e.Graphics.DrawImage(My.Resources.IM01A.ToBitmap, 10, 10)
                                    Select Case Strings.Len(Positions(70))
                                        Case Is < 2
                                        Case Else
                                            Dim fImg As Image = ImageSetStream(Positions(70), 0, 0, False)
                                            Dim fw As Integer = PercentOf(Positions(6), fImg.Width)
                                            Dim fh As Integer = PercentOf(Positions(7), fImg.Height)
                                            Dim fs As Boolean = False
                                            If fw = 100 Then
                                            Else
                                                fs = True
                                            End If
                                            If fh = 100 Then
                                            Else
                                                fs = True
                                            End If
                                            If fs = Value Then
                                                ThumbnailShowText(sender, e, "w" & CStr(fw) & " h" & CStr(fh) & "%")
                                            End If
                                    End Select
                                Case "9000"
                                    e.Graphics.DrawImage(My.Resources.IM02A.ToBitmap, 10, 10)
                                Case "9001"
                                    e.Graphics.DrawImage(My.Resources.IM05A.ToBitmap, 10, 10)
                                Case Else
                                    DataTo = UShape1.ThumbnailShapeStructure(1, CInt(Positions(2)), CInt(ValueTo(0)), w, h, wMax, hMax)

                                    DataTo = CStr(ObjectBase.Item(SelectedOf))

                                    UShape1.ThumbnailDrawShape(sender, e.Graphics, DataTo)
                            End Select
                    End Select
            End Select
        Else
        End If
    End Sub
    ''' <summary>
    ''' Overlays StringOf on the control being painted. Obj is late-bound, so any control with Width
    ''' and Height can be passed.
    ''' </summary>
    Private Sub ThumbnailShowText(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal StringOf As String)
        On Error Resume Next

        Dim nPenShape As Pen = New Pen(Color.FromArgb(180, 255, 255, 255))
        ' Places a 16-pixel band centred vertically. On an 80-pixel-high control, bpy is 32 and
        ' the band covers rows 32 to 47.
        Dim bpy As Integer = (Obj.Height / 2) - 8
        ' The white fill has alpha 180, so the icon or shape drawn earlier stays faintly visible
        ' under the text.
        e.Graphics.FillRectangle(nPenShape.Brush, 0, bpy, Obj.Width, 16)

        Dim penText As Pen = New Pen(Color.FromArgb(0, 0, 0))
        Dim nFont As New Font("Arial", 7.25!, FontStyle.Regular, GraphicsUnit.Point)
        Dim Flags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak

        ' The text is centred in the whole control rather than in the band. It therefore sits on
        ' the band when it fits on one line, while WordBreak and EndEllipsis handle longer
        ' strings.
        TextRenderer.DrawText(e.Graphics, StringOf, nFont, New Rectangle(0, 0, Obj.Width, Obj.Height), penText.Color, Flags)
        nFont.Dispose()
        penText.Dispose()
        nPenShape.Dispose()
    End Sub
    Private Sub TmThumbnail_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmThumbnail.Tick
        On Error Resume Next
        ' Disabling the timer first makes each enable produce a single repaint of PIMG rather than
        ' a repeating one.
        TmThumbnail.Enabled = False
        PIMG.Invalidate()
    End Sub
    ''' <summary>
    ''' Has no As clause, so it returns Object holding a Boolean. The result is False only when
    ''' StateOf is 1700 and TextString is empty, and True in every other state.
    ''' </summary>
    Public Function CheckText()
        On Error Resume Next

        Dim Value As Boolean = True
        Select Case StateOf
            Case Is = 1700
                Select Case TextString
                    Case Is = ""
                        Value = False
                End Select
        End Select
        Return Value
    End Function

    Private Sub CHFM_MouseDown(sender As Object, e As MouseEventArgs) Handles CHFM.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                ' Copies the check state into FillMode before UpdateOf(1) runs, so the update sees
                ' the current FillMode.
                FillMode = CHFM.Checked
                UpdateOf(1)
        End Select
    End Sub

    Private Sub CHSF_MouseDown(sender As Object, e As MouseEventArgs) Handles CHSF.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                ' Runs no work here and instead enables TmTech with a 50 ms interval, so the
                ' effect happens in that timer's Tick handler.
                TmTech.Interval = 50
                TmTech.Enabled = True
        End Select
    End Sub

    Private Sub CHLC_MouseDown(sender As Object, e As MouseEventArgs) Handles CHLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                RoutineLock()
        End Select
    End Sub

    Private Sub CHVP_MouseDown(sender As Object, e As MouseEventArgs) Handles CHVP.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                RoutinePrintVisible()
        End Select
    End Sub

    Private Sub CVIS_MouseDown(sender As Object, e As MouseEventArgs) Handles CVIS.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                RoutineVisibleOf()
        End Select
    End Sub
    Private Sub CHIT_MouseDown(sender As Object, e As MouseEventArgs) Handles CHIT.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left
                ' Calls the same UpdateOf(1) as CHFM but leaves FillMode unchanged.
                UpdateOf(1)
        End Select
    End Sub
End Class
