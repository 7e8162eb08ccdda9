' Draws a PictureBox as a text label that fades its text colour on hover. Paint fills the back
' colour, then draws the stored title with one of three colours: silver when disabled, TitleColor
' while FadeColor's alpha is 0, and FadeColor otherwise. Moving the mouse starts TmIn and leaving
' starts TmOut. Each tick moves AlphaOf by 30 within 0–255, rebuilds both pens with opposite
' alphas and invalidates. The only shared state is AlphaOf and the two pens, and each timer turns
' itself off at its end value.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Public Class pLabel
    Inherits System.Windows.Forms.PictureBox
    Dim TitleOf As String = ""
    Dim AlphaOf As Integer = 0
    ''' <summary>
    ''' 1 centres the text, 2 right-aligns it, and 0 or any other value keeps the centred default
    ''' chosen in Paint.
    ''' </summary>
    Public AlignOf As Integer = 1
    Dim TitleColor As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 11, 11, 11))
    ''' <summary>
    ''' The RGB here is the hover colour and the alpha is the fade level; ColorSetupOf replaces it.
    ''' </summary>
    Dim FadeColor As New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 41, 99))
    Dim TitleFont As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
    Private Sub pLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        ' The colour is rebuilt from RGB only, so the fill is always opaque whatever alpha
        ' BackColor has.
        Dim BackColor As New System.Drawing.Pen(System.Drawing.Color.FromArgb(CInt(Me.BackColor.R), CInt(Me.BackColor.G), CInt(Me.BackColor.B)))
        Dim BackBrush As System.Drawing.Brush = BackColor.Brush
        e.Graphics.FillRectangle(BackBrush, 0, 0, Me.Width, Me.Height)
        BackBrush.Dispose()
        BackColor.Dispose()
        ' This is the default for AlignOf 0 and for any value the Select does not match.
        Dim MyAlignment As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.WordBreak
        Select Case AlignOf
            Case 1
                MyAlignment = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.WordBreak
            Case 2
                MyAlignment = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.Right Or TextFormatFlags.WordBreak
            Case 0
        End Select
        If Me.Enabled = False Then
            ' A disabled label ignores the fade state and returns early.
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, TitleOf, TitleFont, New System.Drawing.Rectangle(0, 2, Me.Width, Me.Height), System.Drawing.Color.Silver, MyAlignment)
            Return
        Else
            ' Alpha 0 means no fade is under way, so the normal title colour is used; any fade
            ' step above 0 switches the text to FadeColor.
            Select Case FadeColor.Color.A
                Case 0
                    System.Windows.Forms.TextRenderer.DrawText(e.Graphics, TitleOf, TitleFont, New System.Drawing.Rectangle(0, 2, Me.Width, Me.Height), TitleColor.Color, MyAlignment)
                Case Else
                    System.Windows.Forms.TextRenderer.DrawText(e.Graphics, TitleOf, TitleFont, New System.Drawing.Rectangle(0, 2, Me.Width, Me.Height), FadeColor.Color, MyAlignment)
            End Select
        End If
    End Sub

    Private Sub pLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
    End Sub

    Private Sub pLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        On Error Resume Next
    End Sub

    Private Sub pLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        On Error Resume Next
        ' A fade-in starts only when neither timer is running, so movement during a fade-out is
        ' ignored until TmOut stops itself at 0.
        If TmOut.Enabled = True Then
        Else
            If TmIn.Enabled = True Then
            Else
                TmOut.Enabled = False
                TmIn.Interval = 15
                TmIn.Enabled = True
            End If
        End If
    End Sub

    Private Sub pLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        On Error Resume Next
        ' Leaving cuts a fade-in short and fades back from the current AlphaOf, at a slower 80 ms
        ' per step than the 15 ms fade-in.
        If TmOut.Enabled = True Then
        Else
            TmIn.Enabled = False
            TmOut.Interval = 80
            TmOut.Enabled = True
        End If
    End Sub

    Private Sub TmIn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmIn.Tick
        On Error Resume Next
        If TmOut.Enabled = True Then
        Else
            ' From 0 the steps run 30, 60 … 210, 240; at 240 the "> 225" branch clamps to 255, and
            ' the next tick sees 255 and stops the timer.
            Select Case AlphaOf
                Case 255
                    TmIn.Enabled = False
                    Return
                Case Else
                    Select Case AlphaOf
                        Case Is > 225
                            TitleColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, CInt(TitleColor.Color.R), CInt(TitleColor.Color.G), CInt(TitleColor.Color.B)))
                            FadeColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, CInt(FadeColor.Color.R), CInt(FadeColor.Color.G), CInt(FadeColor.Color.B)))
                            AlphaOf = 255
                        Case Else
                            AlphaOf += 30
                            FadeColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(AlphaOf, CInt(FadeColor.Color.R), CInt(FadeColor.Color.G), CInt(FadeColor.Color.B)))
                            TitleColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255 - AlphaOf, CInt(TitleColor.Color.R), CInt(TitleColor.Color.G), CInt(TitleColor.Color.B)))
                    End Select
                    Me.Invalidate()
            End Select
        End If
    End Sub

    Private Sub TmOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmOut.Tick
        On Error Resume Next
        ' From 255 the steps run 225, 195 … 45, 15; at 15 the "< 31" branch clamps to 0 and
        ' restores the opaque title colour, and the next tick stops the timer.
        Select Case AlphaOf
            Case 0
                TmOut.Enabled = False
                Return
            Case Else
                Select Case AlphaOf
                    Case Is < 31
                        TitleColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, CInt(TitleColor.Color.R), CInt(TitleColor.Color.G), CInt(TitleColor.Color.B)))
                        FadeColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, CInt(FadeColor.Color.R), CInt(FadeColor.Color.G), CInt(FadeColor.Color.B)))
                        AlphaOf = 0
                    Case Else
                        AlphaOf -= 30
                        FadeColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(AlphaOf, CInt(FadeColor.Color.R), CInt(FadeColor.Color.G), CInt(FadeColor.Color.B)))
                        TitleColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255 - AlphaOf, CInt(TitleColor.Color.R), CInt(TitleColor.Color.G), CInt(TitleColor.Color.B)))
                End Select
                Me.Invalidate()
        End Select
    End Sub

    Property Title() As String
        Get
            Return TitleOf
        End Get
        Set(ByVal Value As String)
            TitleOf = Value
            ' Colons and semicolons are removed only from the drawn title, while Text keeps the
            ' raw value.
            TitleOf = Replace(TitleOf, ":", "")
            TitleOf = Replace(TitleOf, ";", "")
            Me.Text = Value
            Me.Invalidate()
        End Set
    End Property

    Property AlignAt() As String
        Get
            Return CStr(AlignOf)
        End Get
        Set(ByVal Value As String)
            ' CInt on a non-numeric string throws here, because this setter has no error handler.
            AlignOf = CInt(Value)
            Me.Invalidate()
        End Set
    End Property

    Sub ColorSetupOf(ByVal ColorOf As System.Drawing.Pen)
        On Error Resume Next
        ' Only the RGB of the given pen is kept; alpha 0 resets the text to the title colour until
        ' the next hover.
        FadeColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, CInt(ColorOf.Color.R), CInt(ColorOf.Color.G), CInt(ColorOf.Color.B)))
    End Sub

End Class
