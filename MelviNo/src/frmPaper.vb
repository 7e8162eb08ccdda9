' Lets the user pick a page size and an edge preset for the drawing in frmMain.pDRAW and then
' resizes that drawing. BaseSetup splits mLang.PaperAndEdge into five sorted lists: four paper
' lists keyed by name with values "code|width|height", and BaseEdge with seven-field values.
' Choosing a paper type (COPT) fills the size list (COPS); choosing a size fills
' SizeWidth/SizeHeight and the two text boxes through frmMain.CalculateSize, and may pick a
' matching edge. On load, PaperFindSize and EdgeFindSize reselect whatever matches the current
' drawing. NewPaper clamps the boxes, and PaperUpdate applies the staged edge, resizes pDRAW and
' rebuilds the world.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Text
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices

Public Class frmPaper
    ''' <summary>
    ''' Last chosen size, kept as text in the same units as pDRAW.Width and Height (base list
    ''' values, pDRAW sizes and screen bounds are all stored here). Whenever the unit changes, the
    ''' boxes are refilled from these values, not from what was typed.
    ''' </summary>
    Dim SizeWidth As String = "830" : Dim SizeHeight As String = "1175"
    ''' <summary>
    ''' Unit index from 1 to 4, always one more than the COPW/COPH selection. It is passed as both
    ''' the third and fourth CalculateSize argument.
    ''' </summary>
    Dim RulerNewIndex As Integer = 1
    ''' <summary>
    ''' Each paper list is keyed by display name, with values "code|width|height". Because
    ''' SortedList enumerates in key order, the COPS items come out in that same order, and
    ''' PaperFindSize relies on this to turn a match position into a COPS index.
    ''' </summary>
    Dim BaseInternational As New SortedList
    Dim BaseAmerican As New SortedList
    Dim BaseWeb As New SortedList
    Dim BaseIcon As New SortedList
    ''' <summary>
    ''' Keyed by edge name. Each value holds seven fields, and the first is the code that
    ''' EdgeFindSize compares with PaperSizeKey or with the first field of EdgeName.
    ''' </summary>
    Public BaseEdge As New SortedList
    ''' <summary>
    ''' Code of the selected paper entry, or "None" when the selection has no entry. With cAutoFind
    ''' checked, it picks the edge preset.
    ''' </summary>
    Dim PaperSizeKey As String = "None"
    ''' <summary>
    ''' Edge spec staged by the edge methods; it is applied only when PaperUpdate runs. Both "Blank"
    ''' and "Blank|0|0|0|0|0|0" count as no edge.
    ''' </summary>
    Dim NewEdgeName As String = "Blank"
    '=========================================================================================
    Private Sub frmPaper_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Turning TmRelease off and on again restarts its 500 ms countdown from the moment of
        ' closing, while PreventMouse stays set on the main form.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    '=========================================================================================
    Private Sub frmPaper_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True) : UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bNew)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        ToolStripProfessionalOf.ApplyThemeButton(bWizard)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        '----------------------------------------------------------------------------------------------------------------------
        Me.Text = mLang.PA1000A
        Label2.Text = mLang.PA1010A : Label1.Text = mLang.PA1020A : Label24.Text = mLang.PA1030A : Label8.Text = mLang.PA1040A
        Label3.Text = mLang.PA1050A
        CloseToolStripMenuItem.Text = mLang.PA1060A
        bWizard.Text = mLang.Z10025B
        cByScreen.Text = mLang.PA1070A
        bNew.Text = mLang.PA1090A : bAccept.Text = mLang.PA1080A : bClose.Text = mLang.PA1060A
        Label4.Text = mLang.I10311A
        Label5.Text = mLang.I10320A
        '----------------------------------------------------------------------------------------------------------------------
        If File.Exists(Application.StartupPath & "\Admin.txt") Then
        Else
            ' cAutoFind is shown only when an Admin.txt file exists in the startup folder. When
            ' hidden, its Checked state still decides which rule EdgeFindSize uses.
            cAutoFind.Visible = False
        End If
        ' Must run before any combo is filled, since every list below, and every lookup behind the
        ' combo events, reads these SortedLists.
        BaseSetup()
        '---------------------------------------------------------------------------------------
        COEG.Items.Clear()
        Dim A As IDictionaryEnumerator = BaseEdge.GetEnumerator
        Dim B1 As Object
        Do While A.MoveNext
            B1 = A.Current
            ' COEG is filled from the same sorted enumeration as BaseEdge, so a COEG index equals
            ' the position of the key in BaseEdge. EdgeFindSize depends on that.
            COEG.Items.Add(B1.Key)
        Loop
        COEG.SelectedIndex = 0
        ' Preselects the edge that matches the current EdgeName, or the current paper code when
        ' cAutoFind is checked.
        EdgeFindSize()
        '---------------------------------------------------------------------------------------
        COPW.Items.Clear()
        COPW.Items.Add(mLang.PU1080A)
        COPW.Items.Add(mLang.PU1090A)
        COPW.Items.Add(mLang.PU1100A)
        COPW.Items.Add(mLang.PU1110A)
        ' Index 0 here maps to RulerNewIndex 1, which is the field's starting value, so the boxes
        ' and the unit agree from the start.
        COPW.SelectedIndex = 0
        '---------------------------------------------------------------------------------------
        COPH.Items.Clear()
        COPH.Items.Add(mLang.PU1080A)
        COPH.Items.Add(mLang.PU1090A)
        COPH.Items.Add(mLang.PU1100A)
        COPH.Items.Add(mLang.PU1110A)
        COPH.SelectedIndex = 0
        '---------------------------------------------------------------------------------------
        COPT.Items.Add(mLang.PU1000A)
        COPT.Items.Add(mLang.PU1010A)
        COPT.Items.Add(mLang.PU1020A)
        COPT.Items.Add(mLang.PU1030A)
        COPT.Items.Add(mLang.PU1040A)
        PaperBaseText()
        PaperShowSize() : COPS.SelectedIndex = 2
        '----------------------------------------------------------------------------------------------------------------------
        COPT.SelectedIndex = 1
        PaperFindSize()
        '----------------------------------------------------------------------------------------------------------------------
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        '----------------------------------------------------------------------------------------------------------------------
        Opacity = 1
    End Sub
    '=========================================================================================
    Private Sub frmPaper_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub
    '=========================================================================================
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' The strip colour copies the RGB of frmMain.OU10's background with alpha forced to 255.
        Dim Pn As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim Br As Brush = Pn.Brush
        ' Starting at -1 and 2 pixels wider than the form, the band covers the whole width. With
        ' height 6 from y = -1, rows 0 to 4 are painted.
        e.Graphics.FillRectangle(Br, -1, -1, Me.Width + 2, 6)
        Br.Dispose() : Pn.Dispose()
        ' The logo is drawn by hand at a small offset from the pLogo control's position.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub
    '=========================================================================================
    Private Sub frmPaper_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub
    '=========================================================================================
    Public Sub BaseSetup()
        On Error Resume Next
        ' Clearing first lets BaseSetup run again without the earlier entries causing
        ' duplicate-key errors.
        BaseInternational.Clear() : BaseAmerican.Clear() : BaseWeb.Clear() : BaseIcon.Clear() : BaseEdge.Clear()
        Dim MyArray() As String
        Dim SA As String
        For Each A As String In mLang.PaperAndEdge
            ' Field layout: 0 is the category, 1 is the display name used as key, and 2 to 4 are
            ' code, width and height. Edge rows carry fields 2 to 8.
            MyArray = Split(A, "|")
            SA = MyArray(2) & "|" & MyArray(3) & "|" & MyArray(4)
            ' Rows whose category is none of these five are ignored.
            Select Case MyArray(0)
                Case "International"
                    ' SortedList.Add throws on a duplicate key. Under On Error Resume Next that
                    ' row is skipped, and the first one read keeps the name.
                    BaseInternational.Add(MyArray(1), SA)
                Case "American"
                    BaseAmerican.Add(MyArray(1), SA)
                Case "Web"
                    BaseWeb.Add(MyArray(1), SA)
                Case "Icon"
                    BaseIcon.Add(MyArray(1), SA)
                Case "Edge"
                    SA = MyArray(2) & "|" & MyArray(3) & "|" & MyArray(4) & "|" & MyArray(5) & "|" & MyArray(6) & "|" & MyArray(7) & "|" & MyArray(8)
                    BaseEdge.Add(MyArray(1), SA)
            End Select
        Next
        ' The localized blank entry is added after the data, but it appears in COEG wherever its
        ' key sorts, not last. Its value starts with "Blank", which EdgeBaseText and EdgeFindSize
        ' treat as no edge.
        BaseEdge.Add(mLang.PU1180A, "Blank|0|0|0|0|0|0")
    End Sub
    '=========================================================================================
    Private Sub PaperUpdate()
        On Error Resume Next
        Select Case NewEdgeName
            Case "Blank"
                ' The CHDE tick on the main form follows the staged edge: off for either blank
                ' form, on for any preset.
                frmMain.CHDE.Checked = False
            Case "Blank|0|0|0|0|0|0"
                frmMain.CHDE.Checked = False
            Case Else
                frmMain.CHDE.Checked = True
        End Select
        ' The edge is applied first, and UndoPoint is called next, before pDRAW changes size.
        EdgeSet(NewEdgeName)
        '-----------------------------------------------------------------------------------------------------
        UndoPoint()
        '-----------------------------------------------------------------------------------------------------
        frmMain.pDRAW.Width = frmMain.CalculateSize(LOTC.Text, 0, RulerNewIndex, RulerNewIndex)
        frmMain.pDRAW.Height = frmMain.CalculateSize(LOTD.Text, 0, RulerNewIndex, RulerNewIndex)
        frmMain.PaperUpdate()
        CreateWorld(frmMain.pDRAW, True)
        ' Marks the document as changed, which bNew checks before starting over.
        ChangesOf = True
    End Sub
    '=========================================================================================
    Private Sub LOTC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LOTC.KeyPress
        On Error Resume Next
        ' NumbersOnly decides whether the key is blocked. Enter (13) and Escape (27) are then
        ' always swallowed, whatever it returned.
        e.Handled = NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = ChrW(13) Then e.Handled = True
        If e.KeyChar = ChrW(27) Then e.Handled = True
    End Sub
    '=========================================================================================
    Private Sub LOTC_TextChanged(sender As Object, e As System.EventArgs) Handles LOTC.TextChanged
        On Error Resume Next
        ' Changes made while the form is hidden, such as during setup, are ignored.
        If Visible = False Then Exit Sub
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                    Case Else
                End Select
        End Select
    End Sub
    '=========================================================================================
    Private Sub LOTD_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LOTD.KeyPress
        On Error Resume Next
        e.Handled = NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = ChrW(13) Then e.Handled = True
        If e.KeyChar = ChrW(27) Then e.Handled = True
    End Sub
    '=========================================================================================
    Private Sub LOTD_TextChanged(sender As Object, e As System.EventArgs) Handles LOTD.TextChanged
        On Error Resume Next
        If Visible = False Then Exit Sub
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                    Case Else
                End Select
        End Select
    End Sub
    '=========================================================================================
    Private Sub NewPaper()
        On Error Resume Next
        ' The bounds apply to the text in the chosen unit. For example, "-3" becomes "10" and
        ' "7200" becomes "5000". Val of an empty box is 0, which also becomes "10". A decimal comma
        ' is read as a point, as CalculateSize does, so "0,5" stays.
        Select Case Val(Replace(LOTC.Text, ",", "."))
            Case Is <= 0
                LOTC.Text = "10"
            Case Is > 5000
                LOTC.Text = "5000"
        End Select
        Select Case Val(Replace(LOTD.Text, ",", "."))
            Case Is <= 0
                LOTD.Text = "10"
            Case Is > 5000
                LOTD.Text = "5000"
        End Select
        ' PaperUpdate reads the clamped texts, so pDRAW is never sized from an empty or
        ' out-of-range box.
        PaperUpdate()
    End Sub
    '=========================================================================================
    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub
    '=========================================================================================
    Private Sub COPT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles COPT.SelectedIndexChanged
        On Error Resume Next
        PaperBaseText()
    End Sub
    '=========================================================================================
    Private Sub COPS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles COPS.SelectedIndexChanged
        On Error Resume Next
        PaperShowSize()
    End Sub
    '=========================================================================================
    Private Sub COPW_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles COPW.SelectedIndexChanged
        On Error Resume Next
        If Visible = False Then Exit Sub
        ' Width and height share one unit. Setting the other combo to the same index raises its
        ' change event only when the index differs, so the two handlers stop after one round.
        COPH.SelectedIndex = COPW.SelectedIndex
        '----------------------------------------------------------------------------------------------------------------------
        Select Case COPW.SelectedIndex
            ' For example, choosing the third unit (index 2) sets RulerNewIndex to 3.
            Case 0 : RulerNewIndex = 1
            Case 1 : RulerNewIndex = 2
            Case 2 : RulerNewIndex = 3
            Case 3 : RulerNewIndex = 4
        End Select
        ' Boxes are recomputed from the stored size, so switching units converts the last chosen
        ' size and discards anything typed since.
        LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
        LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
    End Sub
    '=========================================================================================
    Private Sub COPH_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles COPH.SelectedIndexChanged
        On Error Resume Next
        If Visible = False Then Exit Sub
        COPW.SelectedIndex = COPH.SelectedIndex
        '----------------------------------------------------------------------------------------------------------------------
        Select Case COPH.SelectedIndex
            Case 0 : RulerNewIndex = 1
            Case 1 : RulerNewIndex = 2
            Case 2 : RulerNewIndex = 3
            Case 3 : RulerNewIndex = 4
        End Select
        '----------------------------------------------------------------------------------------------------------------------
        LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
        LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
    End Sub
    '=========================================================================================
    Private Sub COEG_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles COEG.SelectedIndexChanged
        On Error Resume Next
        EdgeBaseText()
    End Sub
    '=========================================================================================
    Private Sub PaperBaseText()
        On Error Resume Next
        If Visible = False Then Exit Sub
        Dim A, B As IDictionaryEnumerator, B1, B2 As Object
        '------------------------------------------------------------------------------------------------------------------------------
        COPS.Text = "" : LOTC.Text = "" : LOTD.Text = ""
        COPS.Items.Clear()
        Select Case COPT.SelectedIndex
            Case 0
                A = BaseAmerican.GetEnumerator
                Do While A.MoveNext
                    B1 = A.Current
                    COPS.Items.Add(B1.Key)
                Loop
                ' Selecting an item in the just-cleared COPS changes its index from -1, which
                ' raises PaperShowSize and fills the boxes.
                COPS.SelectedIndex = 0
            Case 1
                B = BaseInternational.GetEnumerator
                Do While B.MoveNext
                    B2 = B.Current
                    COPS.Items.Add(B2.Key)
                Loop
                ' International opens on the third entry in key order rather than the first.
                COPS.SelectedIndex = 2
            Case 2
                ' The custom type has no list. It takes the drawing's current size and only
                ' converts it into the current unit.
                SizeWidth = frmMain.pDRAW.Width : SizeHeight = frmMain.pDRAW.Height
                LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
                LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
                COPS.SelectedIndex = 2
            Case 3
                A = BaseWeb.GetEnumerator
                Do While A.MoveNext
                    B1 = A.Current
                    COPS.Items.Add(B1.Key)
                Loop
                COPS.SelectedIndex = 0
            Case 4
                Dim C As IDictionaryEnumerator = BaseIcon.GetEnumerator
                Dim C1 As Object
                Do While C.MoveNext
                    C1 = C.Current
                    COPS.Items.Add(C1.Key)
                Loop
                COPS.SelectedIndex = 0
        End Select
    End Sub
    '=========================================================================================
    Private Sub PaperShowSize()
        On Error Resume Next
        If Visible = False Then Exit Sub
        ' "None" stays the result when the selected name is not found, for example while COPS is
        ' still empty.
        Dim SK As String = "None"
        Select Case COPT.SelectedIndex
            Case 2
                ' The custom type keeps whatever size the boxes already hold.
                Exit Sub
            Case 0
                Dim A As IDictionaryEnumerator = BaseAmerican.GetEnumerator
                Dim B1 As Object
                Do While A.MoveNext
                    B1 = A.Current
                    ' Lookup is by enumerating and comparing names; the first equal key wins and
                    ' ends the scan.
                    Select Case CStr(B1.Key)
                        Case COPS.SelectedItem
                            SK = B1.Value
                            Exit Do
                    End Select
                Loop
            Case 1
                Dim B As IDictionaryEnumerator = BaseInternational.GetEnumerator
                Dim B2 As Object
                Do While B.MoveNext
                    B2 = B.Current
                    Select Case CStr(B2.Key)
                        Case COPS.SelectedItem
                            SK = B2.Value
                            Exit Do
                    End Select
                Loop
            Case 3
                Dim C As IDictionaryEnumerator = BaseWeb.GetEnumerator
                Dim C1 As Object
                Do While C.MoveNext
                    C1 = C.Current
                    Select Case CStr(C1.Key)
                        Case COPS.SelectedItem
                            SK = C1.Value
                            Exit Do
                    End Select
                Loop
            Case 4
                Dim D As IDictionaryEnumerator = BaseIcon.GetEnumerator
                Dim D1 As Object
                Do While D.MoveNext
                    D1 = D.Current
                    Select Case CStr(D1.Key)
                        Case COPS.SelectedItem
                            SK = D1.Value
                            Exit Do
                    End Select
                Loop
        End Select
        ' Without a matching entry, the boxes and SizeWidth/SizeHeight keep their previous values,
        ' and only the paper code is reset.
        If SK = "None" Then
            PaperSizeKey = "None"
        Else
            Dim MyArray() As String = Split(SK, "|")
            ' Fields 1 and 2 of "code|width|height" become the stored size. Field 0 becomes the
            ' paper code below.
            SizeWidth = MyArray(1) : SizeHeight = MyArray(2)
            LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
            LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
            ' Two codes are renamed before being used as edge keys: a value "A4V|…" yields
            ' PaperSizeKey "AH5", and "A4L|…" yields "AH4". Every other code passes through
            ' unchanged.
            Select Case MyArray(0)
                Case "A4V"
                    PaperSizeKey = "AH5"
                Case "A4L"
                    PaperSizeKey = "AH4"
                Case Else
                    PaperSizeKey = MyArray(0)
            End Select
        End If
        ' With auto-find on, changing the paper size also moves the edge selection to the preset
        ' whose code equals the new PaperSizeKey.
        Select Case cAutoFind.Checked
            Case True
                EdgeFindSize()
        End Select
    End Sub
    '=========================================================================================
    Private Sub PaperFindSize()
        On Error Resume Next
        If Visible = False Then Exit Sub
        ' P1 names the list that matched; Cnt is the matched entry's position in that list. Both
        ' are reset before each next list is searched.
        Dim P1 As String = "None"
        Dim MyArray() As String
        Dim PC As String = "None"
        Dim A1, A2 As Integer
        Dim Cnt As Integer = 0
        Dim Cn As String
        '================================================================================================================
        Dim A As IDictionaryEnumerator = BaseInternational.GetEnumerator
        Dim A1A As Object
        Do While A.MoveNext
            A1A = A.Current
            Cn = A1A.Key
            PC = A1A.Value
            MyArray = Split(PC, "|")
            A1 = CInt(MyArray(1)) : A2 = CInt(MyArray(2))
            ' Both stored width and height must equal pDRAW's current size exactly; a partial
            ' match does not count.
            Select Case A1
                Case frmMain.pDRAW.Width
                    Select Case A2
                        Case frmMain.pDRAW.Height
                            P1 = "International"
                            PC = A1A.Value
                            GoTo Break1
                    End Select
            End Select
            ' Cnt grows only past non-matching entries. If the third International entry matches,
            ' the jump happens with Cnt = 2.
            Cnt += 1
        Loop
        '================================================================================================================
        P1 = "None" : PC = "None" : Cnt = 0
        Dim B As IDictionaryEnumerator = BaseWeb.GetEnumerator
        Dim C1A As Object
        Do While B.MoveNext
            C1A = B.Current
            Cn = C1A.Key
            PC = C1A.Value
            MyArray = Split(PC, "|")
            A1 = CInt(MyArray(1)) : A2 = CInt(MyArray(2))
            Select Case A1
                Case frmMain.pDRAW.Width
                    Select Case A2
                        Case frmMain.pDRAW.Height
                            P1 = "Web"
                            PC = C1A.Value
                            GoTo Break1
                    End Select
            End Select
            Cnt += 1
        Loop
        '================================================================================================================
        P1 = "None" : PC = "None" : Cnt = 0
        Dim C As IDictionaryEnumerator = BaseAmerican.GetEnumerator
        Dim B1A As Object
        Do While C.MoveNext
            B1A = C.Current
            Cn = B1A.Key
            PC = B1A.Value
            MyArray = Split(PC, "|")
            A1 = CInt(MyArray(1)) : A2 = CInt(MyArray(2))
            Select Case A1
                Case frmMain.pDRAW.Width
                    Select Case A2
                        Case frmMain.pDRAW.Height
                            P1 = "American"
                            PC = B1A.Value
                            GoTo Break1
                    End Select
            End Select
            Cnt += 1
        Loop
        '================================================================================================================
        P1 = "None" : PC = "None" : Cnt = 0
        Dim Ea As IDictionaryEnumerator = BaseIcon.GetEnumerator()
        Dim Ea1 As Object
        Do While Ea.MoveNext
            Ea1 = Ea.Current
            Cn = Ea1.Key
            PC = Ea1.Value
            MyArray = Split(PC, "|")
            A1 = CInt(MyArray(1)) : A2 = CInt(MyArray(2))
            Select Case A1
                Case frmMain.pDRAW.Width
                    Select Case A2
                        Case frmMain.pDRAW.Height
                            P1 = "Icon"
                            PC = Ea1.Value
                            ' The Icon list is searched last, so leaving its loop reaches Break1
                            ' without a jump.
                            Exit Do
                    End Select
            End Select
            Cnt += 1
        Loop
Break1:
        ' With no match in any list, the custom type is selected and the boxes show the drawing's
        ' own size.
        If P1 = "None" Then
            COPT.SelectedIndex = 2
            COPT.SelectionLength = 0 : COPT.SelectionStart = 0
            SizeWidth = frmMain.pDRAW.Width : SizeHeight = frmMain.pDRAW.Height
            LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
            LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
        Else
            ' Changing COPT refills COPS through PaperBaseText and selects that type's default
            ' entry.
            Select Case P1
                Case "American"
                    COPT.SelectedIndex = 0
                Case "International"
                    COPT.SelectedIndex = 1
                Case "Web"
                    COPT.SelectedIndex = 3
                Case "Icon"
                    COPT.SelectedIndex = 4
            End Select
            COPT.SelectionLength = 0 : COPT.SelectionStart = 0
            ' Cnt lines up with COPS because both come from the same sorted enumeration. Selecting
            ' it runs PaperShowSize for the matched entry, unless that entry is already the
            ' default.
            COPS.SelectedIndex = Cnt
            COPS.SelectionLength = 0 : COPS.SelectionStart = 0
        End If
    End Sub
    '=========================================================================================
    Private Sub EdgeBaseText()
        On Error Resume Next
        If Visible = False Then Exit Sub
        ' Only stages the edge for the selected COEG name; nothing is drawn until PaperUpdate
        ' runs.
        Dim B As IDictionaryEnumerator = BaseEdge.GetEnumerator
        Dim B1 As Object, B2 As String
        Dim FC As String = "None"
        Do While B.MoveNext
            B1 = B.Current
            B2 = B1.Key
            Select Case B2
                Case COEG.SelectedItem
                    FC = B1.Value
                    Exit Do
            End Select
        Loop
        ' A name that is not found and the blank entry both reduce to the same all-zero blank
        ' spec.
        If FC = "None" Then
            NewEdgeName = "Blank|0|0|0|0|0|0"
        Else
            Dim MyArray() As String = Split(FC, "|")
            Select Case MyArray(0)
                Case "Blank"
                    NewEdgeName = "Blank|0|0|0|0|0|0"
                Case Else
                    ' Only the first seven fields are rebuilt into the staged spec, the same shape
                    ' BaseSetup stored.
                    Dim SA As String = MyArray(0) & "|" & MyArray(1) & "|" & MyArray(2) & "|" & MyArray(3) & "|" & MyArray(4) & "|" & MyArray(5) & "|" & MyArray(6)
                    NewEdgeName = SA
            End Select
        End If
    End Sub
    '=========================================================================================
    Private Sub EdgeFindSize()
        On Error Resume Next
        If Visible = False Then Exit Sub
        ' Even when EdgeName is "Blank", the search below still runs. Its first field "Blank" then
        ' matches the blank entry and selects it in COEG.
        Select Case EdgeName
            Case "Blank"
                NewEdgeName = "Blank|0|0|0|0|0|0"
            Case Else
        End Select
        Dim SC As String = "None"
        Dim SN As Integer = 0
        ' EN1 is the code of the edge currently in use: the first field of EdgeName.
        Dim MyArray() As String = Split(EdgeName, "|")
        Dim EN1 As String = MyArray(0)
        Dim B As IDictionaryEnumerator = BaseEdge.GetEnumerator
        Dim B1 As Object
        Do While B.MoveNext
            B1 = B.Current
            Dim SA As String = B1.Value
            MyArray = Split(SA, "|")
            ' Auto-find matches edges by the paper code; otherwise it reselects the edge already
            ' in use. With auto-find on and PaperSizeKey "None", nothing matches unless an edge
            ' carries that code.
            Select Case cAutoFind.Checked
                Case True
                    Select Case MyArray(0)
                        Case PaperSizeKey
                            SC = B1.Value
                            GoTo DW54
                    End Select
                Case Else
                    Select Case MyArray(0)
                        Case EN1
                            SC = B1.Value
                            GoTo DW54
                    End Select
            End Select
            ' SN counts entries passed, so at the jump it is the matching key's position in
            ' BaseEdge and therefore in COEG.
            SN += 1
        Loop
DW54:
        ' With no match, the blank spec is staged and COEG keeps its current selection.
        If SC = "None" Then
            NewEdgeName = "Blank|0|0|0|0|0|0"
        Else
            ' Changing the COEG index also runs EdgeBaseText; NewEdgeName is set directly below
            ' either way.
            COEG.SelectedIndex = SN
            COEG.SelectionLength = 0 : COEG.SelectionStart = 0
            MyArray = Split(SC, "|")
            Dim SA As String = MyArray(0) & "|" & MyArray(1) & "|" & MyArray(2) & "|" & MyArray(3) & "|" & MyArray(4) & "|" & MyArray(5) & "|" & MyArray(6)
            NewEdgeName = SA
        End If
    End Sub
    '=========================================================================================
    Private Sub bNew_Click(sender As System.Object, e As System.EventArgs) Handles bNew.Click
        On Error Resume Next
        ' Unsaved changes prompt Yes/No/Cancel. Yes runs CommandOf(3, "None") first, No continues
        ' without it, and Cancel leaves everything as it was.
        Select Case ChangesOf
            Case True
                Dim A As Integer = MsgBox(mLang.I10090A, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, ApplicationTitle)
                Select Case A
                    Case MsgBoxResult.Yes
                        frmMain.CommandOf(3, "None")
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
        End Select
        ' ResetAsNew runs before NewPaper, so the new paper is applied after the reset.
        ResetAsNew()
        NewPaper()
    End Sub
    '=========================================================================================
    Private Sub bAccept_Click(sender As System.Object, e As System.EventArgs) Handles bAccept.Click
        On Error Resume Next
        ' Accept keeps the current document and applies only the new size and edge.
        NewPaper()
    End Sub
    '=========================================================================================
    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    '=========================================================================================
    Private Sub cByScreen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cByScreen.CheckedChanged
        On Error Resume Next
        Select Case cByScreen.Checked
            Case True
                ' Selecting the custom type runs PaperBaseText, which loads pDRAW's size. The
                ' screen size set below then overwrites it, so this order matters.
                COPT.SelectedIndex = 2
                COPT.SelectionLength = 0 : COPT.SelectionStart = 0
                ' My.Computer.Screen is the primary screen, so only its bounds are used on a
                ' multi-monitor setup.
                Dim A As Integer = My.Computer.Screen.Bounds.Width
                Dim B As Integer = My.Computer.Screen.Bounds.Height
                SizeWidth = A : SizeHeight = B
                LOTC.Text = frmMain.CalculateSize(SizeWidth, 1, RulerNewIndex, RulerNewIndex)
                LOTD.Text = frmMain.CalculateSize(SizeHeight, 1, RulerNewIndex, RulerNewIndex)
            Case Else
                ' Unticking returns to the International list. PaperBaseText then selects its
                ' third entry again.
                COPS.SelectedIndex = 2 : COPT.SelectedIndex = 1
        End Select
    End Sub
    '=========================================================================================
    Private Sub PSCL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PSCL.MouseDown
        On Error Resume Next
        ' Only the left button clears the edge; every other button is ignored.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Else
                Exit Sub
        End Select
        ' Clears the edge at once rather than staging it: the main form's tick, the applied edge
        ' and EdgeName are all reset to blank.
        frmMain.CHDE.Checked = False
        NewEdgeName = "Blank|0|0|0|0|0|0"
        EdgeSet(NewEdgeName)
        EdgeName = "Blank|0|0|0|0|0|0"
        ' EdgeBaseText restages from the current COEG choice. EdgeFindSize then finds the blank
        ' entry by its "Blank" code when auto-find is off, or the paper's edge when it is on.
        EdgeBaseText()
        EdgeFindSize()
        CreateWorld(frmMain.pDRAW, True)
        ChangesOf = True
        '-----------------------------------------------------------------------------------------------------
        frmMain.TmTech.Interval = 10
        frmMain.TmTech.Enabled = True
    End Sub
    '=========================================================================================
    Private Sub PSCL_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PSCL.Paint
        On Error Resume Next
        Dim Ic As Icon = My.Resources.XI13R
        Dim Bm As Bitmap = Ic.ToBitmap
        e.Graphics.DrawImage(Bm, 0, 4)
        ' Both the icon and the bitmap made from it are disposed after each paint.
        Bm.Dispose() : Ic.Dispose()
    End Sub
    '=========================================================================================
    Private Sub cAutoFind_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cAutoFind.CheckedChanged
        On Error Resume Next
        ' Ticking or unticking auto-find re-runs the edge search under the other matching rule.
        EdgeFindSize()
    End Sub
    '=========================================================================================
    Private Sub bWizard_Click(sender As System.Object, e As System.EventArgs) Handles bWizard.Click
        On Error Resume Next
        ' This form is made invisible by opacity rather than hidden or closed.
        Opacity = 0
        frmMain.TopMost = True
        SyncWait(100)
        frmMain.TopMost = False
        ' Disposing the default frmWizard instance first means the next reference creates a fresh
        ' form, so the wizard opens in its initial state each time, modally.
        frmWizard.Dispose() : frmWizard.ShowDialog()
    End Sub
End Class
