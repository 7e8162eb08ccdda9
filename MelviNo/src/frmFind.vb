' A find-and-replace dialog that hands its search and replacement text to frmText.SearchOfText.
' Callers set TextFind and TextReplace before showing it, and Load copies them into the two boxes
' after applying the theme and localized captions. Enter in either box and the two buttons all
' follow one path: copy both strings into frmText's fields, call SearchOfText with a third
' argument of False for find or True for replace, then read frmText.TextAnswer. When that is True,
' a message quoting the search text is shown.
Option Strict On
#Region "frmFind"

Imports System.Drawing
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Windows
 
Public Class frmFind
    ''' <summary>
    ''' Starting search text, read only in Load, so it must be assigned before the form is shown.
    ''' TextReplace works the same way for the second box.
    ''' </summary>
    Public TextFind As String = ""
    Public TextReplace As String = ""
    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, a failing theme or language call skips to the next step
        ' instead of aborting the load.
        On Error Resume Next
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bFind)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bReplace)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)
        TopMost = True
        Me.Text = mLang.TD1230A
        Me.Label37.Text = mLang.TD1230A : Me.bFind.Text = mLang.TD1240A : Me.Label1.Text = mLang.TD1250A : Me.bReplace.Text = mLang.TD1260A : Me.bClose.Text = mLang.TD1110A
        Me.CloseToolStripMenuItem.Text = mLang.TD1110A
        TXSA.Text = TextFind
        TXSB.Text = TextReplace
        ' No selection and the caret after the last character, so typing extends the prefilled
        ' term instead of replacing it.
        TXSA.SelectionLength = 0
        TXSA.SelectionStart = Len(TXSA.Text)
        TXSA.Focus()
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub

    Private Sub frmFind_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
    End Sub

    Private Sub frmFind_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim P As System.Drawing.Pen
        ' The strip colour copies frmMain.OU10's background with alpha forced to 255, so it is
        ' always opaque.
        P = New System.Drawing.Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        ' Covers y from -1 to 5 and one pixel past each side edge, leaving no unpainted gap along
        ' the top border.
        e.Graphics.FillRectangle(P.Brush, -1, -1, Me.Width + 2, 6)
        P.Dispose()
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    Private Sub TXSA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXSA.KeyPress
        ' ANSWER only holds True for comparison with frmText.TextAnswer after the search.
        Dim ANSWER As Boolean = True
        On Error Resume Next
        ' Enter runs a find (third argument False), and Handled stops the key from being processed
        ' further by the box.
        If e.KeyChar = ChrW(Keys.Enter) Then

            frmText.TextFind = TXSA.Text
            frmText.TextReplace = TXSB.Text
            Call frmText.SearchOfText(TXSA.Text, TXSB.Text, False, False)

            If frmText.TextAnswer = ANSWER Then
                ' TopMost is lowered while the modal message is open so the box is not hidden
                ' behind this dialog, then restored.
                Me.TopMost = False
                MsgBox(Chr(34) & TXSA.Text & Chr(34) & " " & mLang.I10720A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
                Me.TopMost = True
            End If

            e.Handled = True

        End If
        ' Escape is swallowed here and does not close the form.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TXSB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXSB.KeyPress
        Dim ANSWER As Boolean = True
        On Error Resume Next
        If e.KeyChar = ChrW(Keys.Enter) Then

            frmText.TextFind = TXSA.Text
            frmText.TextReplace = TXSB.Text
            ' Same as the TXSA handler except the third argument is True, requesting a replace.
            Call frmText.SearchOfText(TXSA.Text, TXSB.Text, True, False)

            If frmText.TextAnswer = ANSWER Then
                Me.TopMost = False
                MsgBox(Chr(34) & TXSA.Text & Chr(34) & " " & mLang.I10720A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
                Me.TopMost = True
            End If

            e.Handled = True

        End If
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Identical to pressing Enter in the search box.
    ''' </summary>
    Private Sub bFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFind.Click
        Dim ANSWER As Boolean = True
        On Error Resume Next
        frmText.TextFind = TXSA.Text
        frmText.TextReplace = TXSB.Text
        Call frmText.SearchOfText(TXSA.Text, TXSB.Text, False, False)
        If frmText.TextAnswer = ANSWER Then
            Me.TopMost = False
            MsgBox(Chr(34) & TXSA.Text & Chr(34) & " " & mLang.I10720A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
            Me.TopMost = True
        End If

    End Sub

    ''' <summary>
    ''' Identical to pressing Enter in the replacement box.
    ''' </summary>
    Private Sub bReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bReplace.Click
        Dim ANSWER As Boolean = True
        On Error Resume Next
        frmText.TextFind = TXSA.Text
        frmText.TextReplace = TXSB.Text
        Call frmText.SearchOfText(TXSA.Text, TXSB.Text, True, False)
        If frmText.TextAnswer = ANSWER Then
            Me.TopMost = False
            MsgBox(Chr(34) & TXSA.Text & Chr(34) & " " & mLang.I10720A, MsgBoxStyle.Information, Guardian.ApplicationTitle)
            Me.TopMost = True
        End If
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the dialog exactly as bClose does.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

End Class
#End Region
