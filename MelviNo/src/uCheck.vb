' Draws a round check box: an 11-pixel ring, a filled dot when checked, and a title to its right.
' Clicking anywhere on the control toggles Checked, and the setter repaints. The ring colour is
' taken from frmMain.LineColor on every paint. Changing ForeColor recolours the title and also
' switches it to a smaller semibold bold font.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Public Class uCheck
    Dim CheckedOf As Boolean = False
    Dim TitleOf As String = "CheckBox"
    ''' <summary>
    ''' 0 left-aligns, 1 centres and 2 right-aligns the title; other values keep whichever flags
    ''' were last set.
    ''' </summary>
    Dim AlignStyleOf As Integer = 0
    Dim TitleColor As New System.Drawing.Pen(System.Drawing.Color.FromArgb(51, 51, 51))
    Dim TitleFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
    Dim TitleFont As Font = New Font("Segoe UI", 8.25, FontStyle.Regular, GraphicsUnit.Point)
    Private Sub uCheck_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        On Error Resume Next
        TitleColor = New System.Drawing.Pen(System.Drawing.Color.FromArgb(CInt(Me.ForeColor.R), CInt(Me.ForeColor.G), CInt(Me.ForeColor.B)))
        TitleFont = New Font("Segoe UI Semibold", 7.25, FontStyle.Bold, GraphicsUnit.Point)
    End Sub

    Private Sub uCheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' Double buffering with all painting done in Paint keeps the ring and text from flickering
        ' when toggled.
        Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
    End Sub

    Private Sub uCheck_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub

    Private Sub uCheck_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        ' The toggle goes through the Checked property, whose setter already invalidates.
        Select Case Checked
            Case True
                Checked = False
            Case Else
                Checked = True
        End Select
        Me.Invalidate()

    End Sub

    Private Sub uCheck_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim RingSize As Integer = 11

        ' Each channel is darkened by 40, e.g. (120,130,140) becomes (80,90,100); a channel below
        ' 40 makes FromArgb throw, and On Error Resume Next then skips the ring.
        Dim LineColor As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(CInt(frmMain.LineColor.Color.R) - 40, CInt(frmMain.LineColor.Color.G) - 40, CInt(frmMain.LineColor.Color.B) - 40))
        Dim CheckHi As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(51, 51, 51))
        e.Graphics.DrawEllipse(LineColor, 0, 0, RingSize, RingSize)
        Select Case Checked
            Case True
                ' The dot is inset 2 pixels inside the 11-pixel ring, giving a 7-pixel fill.
                e.Graphics.FillEllipse(CheckHi.Brush, 2, 2, RingSize - 4, RingSize - 4)
        End Select
        Select Case AlignStyleOf
            Case 0
                TitleFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
            Case 1
                TitleFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
            Case 2
                TitleFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.Right Or TextFormatFlags.VerticalCenter
        End Select
        ' The text box starts at x 13, just past the ring, and is 15 pixels narrower than the
        ' control.
        System.Windows.Forms.TextRenderer.DrawText(e.Graphics, TitleOf, TitleFont, New Rectangle(13, -1, Me.Width - 15, Me.Height - 0), TitleColor.Color, TitleFlags)
        LineColor.Dispose()
        CheckHi.Dispose()

    End Sub

    Property Checked() As Boolean
        Get
            Return CheckedOf
        End Get
        Set(ByVal Value As Boolean)
            CheckedOf = Value
            Me.Invalidate()
        End Set
    End Property

    Property Title() As String
        Get
            Return TitleOf
        End Get
        Set(ByVal Value As String)
            TitleOf = Value
            ' Colons and semicolons are stripped before storing, so Title returns the cleaned
            ' text.
            TitleOf = Replace(TitleOf, ":", "")
            TitleOf = Replace(TitleOf, ";", "")
            Me.Invalidate()
        End Set
    End Property

    Property AlignCode() As Integer
        Get
            Return AlignStyleOf
        End Get
        Set(ByVal Value As Integer)
            AlignStyleOf = Value
            Me.Invalidate()
        End Set
    End Property
End Class
