Imports System.Drawing.Text

''' <summary>
''' "Add Label Columns": adds rows x columns of label cells, rectangles that carry a text label,
''' from the top left of the page's edge frame (or 10,10 without one). The settings are kept in
''' frmMain.ColumnSettings as "rows,columns,width,height,textmode,center,fillmode,R,G,B".
''' Text mode: 0 text in every cell, 1 without text label, 2 only in the first row, 3 only in
''' the first column. Fill mode: 0 no fill, 1 the head row, 2 every row.
''' </summary>
Public Class frmColumn
    ''' <summary>
    ''' The four fields hold the menu choices. SettingsOpen and SettingsDefault set them, the menu
    ''' handlers change them, and SettingsString writes them back. Their starting values match
    ''' SettingsDefault.
    ''' </summary>
    Private TextMode As Integer = 0
    Private CenterVertical As Boolean = True
    Private FillMode As Integer = 1
    Private RowColor As Color = Color.FromArgb(230, 230, 230)

    ''' <summary>
    ''' Every close path, including the one at the end of AddColumns, stores the current boxes and
    ''' menu choices in frmMain.ColumnSettings.
    ''' </summary>
    Private Sub frmColumn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.ColumnSettings = SettingsString()
        frmMain.PreventMouse = True
        ' Disabling before setting Interval restarts the 500 ms countdown even if the timer was
        ' already running.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmColumn_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
        ControlStyles.UserPaint Or _
        ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bColor)
        ToolStripProfessionalOf.ApplyThemeButton(bDefault)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.Resources.XE01C.ToBitmap
        Me.Text = mLang.CO1000A
        Label4.Text = mLang.CO1000A
        Label5.Text = mLang.CO1010A
        FileToolStripMenuItem.Text = mLang.CO1020A
        SettingsToolStripMenuItem.Text = mLang.CO1030A
        CloseToolStripMenuItem.Text = mLang.CO1070A
        WithoutTextToolStripMenuItem.Text = mLang.CO1080A
        TextFirstRowToolStripMenuItem.Text = mLang.CO1090A
        TextFirstColumnToolStripMenuItem.Text = mLang.CO1100A
        CenterVerticalToolStripMenuItem.Text = mLang.CO1110A
        NoFillToolStripMenuItem.Text = mLang.CO1120A
        FillHeadToolStripMenuItem.Text = mLang.CO1130A
        FillAllRowsToolStripMenuItem.Text = mLang.CO1140A
        Label37.Text = mLang.CO1150A
        Label38.Text = mLang.CO1160A
        Label39.Text = mLang.CO1170A
        Label40.Text = mLang.CO1180A
        Label41.Text = mLang.CO1200A
        bColor.Text = mLang.CO1210A
        bAccept.Text = mLang.CO1220A
        bDefault.Text = mLang.CO1230A
        bClose.Text = mLang.CO1070A
        ' Saved settings are applied after the captions are set, so the menu checks and the colour
        ' swatch show the stored choices.
        SettingsOpen(frmMain.ColumnSettings)
        SetAllMenuMenuStrip(MSNU, True)
        ' Opacity is raised to 1 only once the texts and settings are in place.
        Me.Opacity = 1
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' Alpha is forced to 255 so the 6 px top strip is opaque. Starting at -1 with width +2
        ' covers both side edges.
        Dim O As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(O.Brush, -1, -1, Me.Width + 2, 6)
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

#Region "Settings"
    Private Function SettingsString() As String
        ' Val reads the leading number of each box, so "12abc" gives 12 and an empty box gives 0.
        ' CStr of the Boolean gives "True" or "False". The defaults produce
        ' "5,3,150,30,0,True,1,230,230,230".
        Return Val(TXRO.Text) & "," & Val(TXCO.Text) & "," & Val(TXRW.Text) & "," & Val(TXRH.Text) & "," & TextMode & "," & CStr(CenterVertical) & "," & FillMode & "," & RowColor.R & "," & RowColor.G & "," & RowColor.B
    End Function
    ''' <summary>
    ''' Shows a settings string. An empty or short one (the first run) gives the defaults.
    ''' </summary>
    Private Sub SettingsOpen(ByVal StringOf As String)
        On Error Resume Next
        Dim Part() As String = Split(StringOf, ",")
        ' Split of an empty string yields one empty part, so UBound is 0 and the defaults apply.
        ' Any string with fewer than ten parts is treated the same way, and parts beyond the tenth
        ' are ignored.
        If UBound(Part) < 9 Then
            SettingsDefault()
            Exit Sub
        End If
        TXRO.Text = Part(0)
        TXCO.Text = Part(1)
        TXRW.Text = Part(2)
        TXRH.Text = Part(3)
        ' Part(4) to Part(9) are converted implicitly. Under Resume Next, an entry that does not
        ' convert, or a colour channel outside 0..255, leaves that field at its previous value.
        TextMode = Part(4)
        CenterVertical = Part(5)
        FillMode = Part(6)
        RowColor = Color.FromArgb(Part(7), Part(8), Part(9))
        MenuUpdate()
    End Sub
    Private Sub SettingsDefault()
        On Error Resume Next
        TXRO.Text = "5"
        TXCO.Text = "3"
        TXRW.Text = "150"
        TXRH.Text = "30"
        TextMode = 0
        CenterVertical = True
        FillMode = 1
        RowColor = Color.FromArgb(230, 230, 230)
        MenuUpdate()
    End Sub
    Private Sub MenuUpdate()
        On Error Resume Next
        ' TextMode 0 leaves all three text items unchecked. For FillMode 0..2, exactly one fill
        ' item is checked.
        WithoutTextToolStripMenuItem.Checked = (TextMode = 1)
        TextFirstRowToolStripMenuItem.Checked = (TextMode = 2)
        TextFirstColumnToolStripMenuItem.Checked = (TextMode = 3)
        CenterVerticalToolStripMenuItem.Checked = CenterVertical
        NoFillToolStripMenuItem.Checked = (FillMode = 0)
        FillHeadToolStripMenuItem.Checked = (FillMode = 1)
        FillAllRowsToolStripMenuItem.Checked = (FillMode = 2)
        PCOL.BackColor = RowColor
    End Sub
    ''' <summary>
    ''' The three text items exclude each other; clicking the checked one again puts text back in
    ''' every cell.
    ''' </summary>
    Private Sub TextModeOf(ByVal ModeOf As Integer)
        On Error Resume Next
        ' Clicking the mode already in use returns to 0. For example, with TextMode 2, clicking
        ' "first row" gives 0 and clicking "first column" gives 3.
        Select Case TextMode
            Case ModeOf : TextMode = 0
            Case Else : TextMode = ModeOf
        End Select
        MenuUpdate()
    End Sub
#End Region

#Region "Columns"
    ''' <summary>
    ''' Adds the cells row by row. Each is a rectangle (1300, figure 1030) added through
    ''' SetSettings like any new shape, then placed and given its label, fill and text through
    ''' ObjectChange on the record fields: 1 draw (0 outline, 1 fill), 3/4 place, 6/7 size, 10 figure, 22
    ''' vertical centring, 23 alignment, 28 text, 32 text in shape, 45 fill colour.
    ''' </summary>
    Private Sub AddColumns()
        On Error Resume Next
        ' Val returns a Double, which is rounded when it is stored in these Integer variables.
        ' Empty boxes give 0.
        Dim RowsOf As Integer = Val(TXRO.Text), ColumnsOf As Integer = Val(TXCO.Text)
        Dim WidthOf As Integer = Val(TXRW.Text), HeightOf As Integer = Val(TXRH.Text)
        ' A count or size below 1 adds nothing, creates no undo point and leaves the form open.
        If RowsOf < 1 Or ColumnsOf < 1 Or WidthOf < 1 Or HeightOf < 1 Then Exit Sub
        Dim LeftOf As Integer = 10, TopOf As Integer = 10
        ' With an edge frame the cells start at its top left corner.
        Select Case EdgeName
            Case "", "Blank"
            Case Else
                If EdgeColumnW1 <> 0 And EdgeColumnH1 <> 0 Then
                    LeftOf = EdgeColumnX1
                    TopOf = EdgeColumnY1
                End If
        End Select
        ' UndoPoint is called once, before any cell is added, not once per cell.
        UndoPoint()
        ' RowColor always has alpha 255 here, since every assignment builds it from three channels
        ' or forces 255. The default gives "1,255,230,230,230".
        Dim FillOf As String = "1," & RowColor.A & "," & RowColor.R & "," & RowColor.G & "," & RowColor.B
        For RowOf As Integer = 0 To RowsOf - 1
            For ColumnOf As Integer = 0 To ColumnsOf - 1
                ' StateOf is 1300 only while SetSettings runs and is reset to 0 straight after.
                frmMain.StateOf = 1300
                frmMain.SetSettings(True, GenerateIdentity(), 1300, 0, 0, WidthOf, HeightOf)
                ' Keeps successive GenerateIdentity calls at least 10 ms apart.
                Threading.Thread.Sleep(10)
                frmMain.StateOf = 0
                ' The last entry of ObjectBase is taken as the cell just added by SetSettings.
                Dim IndexOf As Integer = ObjectBase.Count - 1
                ObjectChange(IndexOf, 10, "1030,0,0,0,0,0,0,0,0", False)
                ' Cells are laid edge to edge with no gap. With origin 10,10 and size 150 by 30,
                ' the cell in row 1, column 2 is placed at 310,40.
                ObjectChange(IndexOf, 3, LeftOf + (ColumnOf * WidthOf), False)
                ObjectChange(IndexOf, 4, TopOf + (RowOf * HeightOf), False)
                ObjectChange(IndexOf, 6, WidthOf, False)
                ObjectChange(IndexOf, 7, HeightOf, False)
                ' Mode 2 fills every row, mode 1 fills only row 0, and mode 0 fills none. Unfilled
                ' cells get draw mode 0.
                Dim FilledOf As Boolean = (FillMode = 2) Or (FillMode = 1 And RowOf = 0)
                Select Case FilledOf
                    Case True
                        ObjectChange(IndexOf, 1, "1", False)
                        ObjectChange(IndexOf, 45, FillOf, False)
                    Case Else
                        ObjectChange(IndexOf, 1, "0", False)
                End Select
                Dim TextOf As Boolean
                ' Any value other than 1, 2 or 3, including an unexpected saved value, puts text
                ' in every cell.
                Select Case TextMode
                    Case 1 : TextOf = False
                    Case 2 : TextOf = (RowOf = 0)
                    Case 3 : TextOf = (ColumnOf = 0)
                    Case Else : TextOf = True
                End Select
                Select Case TextOf
                    Case True
                        ' Labelled cells get the text mLang.I10240A, alignment 3, and vertical
                        ' centring 1 or 0 from the menu.
                        ObjectChange(IndexOf, 28, mLang.I10240A, False)
                        ObjectChange(IndexOf, 32, "True", False)
                        ObjectChange(IndexOf, 23, 3, False)
                        ObjectChange(IndexOf, 22, IIf(CenterVertical, 1, 0), False)
                    Case Else
                        ObjectChange(IndexOf, 32, "False", False)
                End Select
            Next
        Next
        ' After the loop the selection is cleared, the document is marked changed, both views are
        ' redrawn and TmTech fires after 50 ms.
        SelectedOf = -1
        ChangesOf = True
        frmMain.UView1.UpdateView()
        frmMain.GraphicsUpdate()
        frmMain.TmTech.Interval = 50
        frmMain.TmTech.Enabled = True
        ' Closing here runs FormClosing, so the settings just used are saved.
        Me.Close()
    End Sub
#End Region

#Region "Handles"
    Private Sub TXRO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXRO.KeyPress, TXCO.KeyPress, TXRW.KeyPress, TXRH.KeyPress
        On Error Resume Next
        ' NumbersOnly decides whether the typed key is rejected.
        e.Handled = NumbersOnly(e.KeyChar, sender)
        ' Enter in any of the four boxes adds the grid. Handled is then set to True whatever
        ' NumbersOnly returned.
        If e.KeyChar = vbCr Then
            AddColumns()
            e.Handled = True
        End If
    End Sub
    Private Sub WithoutTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WithoutTextToolStripMenuItem.Click
        On Error Resume Next
        TextModeOf(1)
    End Sub
    Private Sub TextFirstRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextFirstRowToolStripMenuItem.Click
        On Error Resume Next
        TextModeOf(2)
    End Sub
    Private Sub TextFirstColumnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextFirstColumnToolStripMenuItem.Click
        On Error Resume Next
        TextModeOf(3)
    End Sub
    Private Sub CenterVerticalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterVerticalToolStripMenuItem.Click
        On Error Resume Next
        ' Vertical centring is a plain toggle, used only for cells that get text.
        CenterVertical = Not CenterVertical
        MenuUpdate()
    End Sub
    Private Sub NoFillToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoFillToolStripMenuItem.Click
        On Error Resume Next
        ' Unlike the text items, clicking a fill item that is already checked leaves it selected.
        FillMode = 0
        MenuUpdate()
    End Sub
    Private Sub FillHeadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FillHeadToolStripMenuItem.Click
        On Error Resume Next
        FillMode = 1
        MenuUpdate()
    End Sub
    Private Sub FillAllRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FillAllRowsToolStripMenuItem.Click
        On Error Resume Next
        FillMode = 2
        MenuUpdate()
    End Sub
    Private Sub bColor_Click(sender As Object, e As EventArgs) Handles bColor.Click
        On Error Resume Next
        Dim ColorOf As New ColorDialog
        ColorOf.Color = RowColor
        ColorOf.FullOpen = True
        If ColorOf.ShowDialog() = DialogResult.OK Then
            ' Any alpha from the dialog is dropped, so the fill is always opaque.
            RowColor = Color.FromArgb(255, ColorOf.Color.R, ColorOf.Color.G, ColorOf.Color.B)
            MenuUpdate()
        End If
    End Sub
    Private Sub bDefault_Click(sender As Object, e As EventArgs) Handles bDefault.Click
        On Error Resume Next
        ' The defaults only update the form; frmMain.ColumnSettings changes when the form closes.
        SettingsDefault()
    End Sub
    Private Sub bAccept_Click(sender As Object, e As EventArgs) Handles bAccept.Click
        On Error Resume Next
        AddColumns()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
#End Region
End Class
