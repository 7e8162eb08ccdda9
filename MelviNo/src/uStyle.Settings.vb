' Merges two pipe-delimited style records of 71 fields into one, and handles the style menu's
' texture and transparent-background items. VariantSettings chooses each field, or each comma
' sub-field, from the original or the source record according to its flags and to the main form's
' CloneSettings, then rejoins the fields in order. The pattern handlers keep
' Guardian.TextureCodeIndex and the six menu checks in step through TextureCodeOf.
' CheckTextureTool reads those checks back before the texture dialog may open. The image-texture
' handler builds a picture texture for the selected object and sets the index to 999.
Imports System.IO
Imports Cratic.Technology

Partial Public Class uStyle
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Starts with fields 18, 45 to 60 and 62 from SourceOf and all other fields from OriginalOf,
    ''' then overrides them in stages: the StyleDisable or KeepPenSize merge, then the clone flags,
    ''' then the text-sheet fields.
    ''' </summary>
    Public Function VariantSettings(ByVal OriginalOf As String, ByVal SourceOf As String, ByVal UseTextSheets As Boolean, ByVal StyleDisable As Boolean, ByVal KeepPenSize As Boolean)
        ' When a field is missing, ElementAt throws and the error is skipped. The variable stays
        ' Nothing, and & turns it into an empty segment in the returned record.
        On Error Resume Next
        Dim OriginalCodes As String() = Split(OriginalOf, "|")
        Dim SourceCodes As String() = Split(SourceOf, "|")
        Dim DCodes As String()
        Dim DataA As String = OriginalCodes.ElementAt(0)
        Dim DataB As String = OriginalCodes.ElementAt(1)
        Dim DataC As String = OriginalCodes.ElementAt(2)
        Dim DataD As String = OriginalCodes.ElementAt(3)
        Dim DataE As String = OriginalCodes.ElementAt(4)
        Dim DataF As String = OriginalCodes.ElementAt(5)
        Dim DataG As String = OriginalCodes.ElementAt(6)
        Dim DataH As String = OriginalCodes.ElementAt(7)
        Dim DataI As String = OriginalCodes.ElementAt(8)
        Dim DataJ As String = OriginalCodes.ElementAt(9)
        Dim DataK As String = OriginalCodes.ElementAt(10)
        Dim DataL As String = OriginalCodes.ElementAt(11)
        Dim DataM As String = OriginalCodes.ElementAt(12)
        Dim DataN As String = OriginalCodes.ElementAt(13)
        Dim DataO As String = OriginalCodes.ElementAt(14)
        Dim DataP As String = OriginalCodes.ElementAt(15)
        Dim DataQ As String = OriginalCodes.ElementAt(16)
        Dim DataR As String = OriginalCodes.ElementAt(17)
        Dim DataS As String = SourceCodes.ElementAt(18)
        Dim DataT As String = OriginalCodes.ElementAt(19)
        Dim DataU As String = OriginalCodes.ElementAt(20)
        Dim DataV As String = OriginalCodes.ElementAt(21)
        Dim DataW As String = OriginalCodes.ElementAt(22)
        Dim DataX As String = OriginalCodes.ElementAt(23)
        Dim DataY As String = OriginalCodes.ElementAt(24)
        Dim DataZ As String = OriginalCodes.ElementAt(25)
        Dim DataAA As String = OriginalCodes.ElementAt(26)
        Dim DataAB As String = OriginalCodes.ElementAt(27)
        Dim DataAC As String = OriginalCodes.ElementAt(28)
        Dim DataAD As String = OriginalCodes.ElementAt(29)
        Dim DataAE As String = OriginalCodes.ElementAt(30)
        Dim DataAF As String = OriginalCodes.ElementAt(31)
        Dim DataAG As String = OriginalCodes.ElementAt(32)
        Dim DataAH As String = OriginalCodes.ElementAt(33)
        Dim DataAI As String = OriginalCodes.ElementAt(34)
        Dim DataAJ As String = OriginalCodes.ElementAt(35)
        Dim DataAK As String = OriginalCodes.ElementAt(36)
        Dim DataAL As String = OriginalCodes.ElementAt(37)
        Dim DataAM As String = OriginalCodes.ElementAt(38)
        Dim DataAN As String = OriginalCodes.ElementAt(39)
        Dim DataAO As String = OriginalCodes.ElementAt(40)
        Dim DataAP As String = OriginalCodes.ElementAt(41)
        Dim DataAQ As String = OriginalCodes.ElementAt(42)
        Dim DataAR As String = OriginalCodes.ElementAt(43)
        Dim DataAS As String = OriginalCodes.ElementAt(44)
        ' Fields 57 and 58 (DataBF, DataBG) and 62 (DataBK) come from the source. No later step
        ' changes them.
        Dim DataAT As String = SourceCodes.ElementAt(45)
        Dim DataAU As String = SourceCodes.ElementAt(46)
        Dim DataAV As String = SourceCodes.ElementAt(47)
        Dim DataAW As String = SourceCodes.ElementAt(48)
        Dim DataAX As String = SourceCodes.ElementAt(49)
        Dim DataAY As String = SourceCodes.ElementAt(50)
        Dim DataAZ As String = SourceCodes.ElementAt(51)
        Dim DataBA As String = SourceCodes.ElementAt(52)
        Dim DataBB As String = SourceCodes.ElementAt(53)
        Dim DataBC As String = SourceCodes.ElementAt(54)
        Dim DataBD As String = SourceCodes.ElementAt(55)
        Dim DataBE As String = SourceCodes.ElementAt(56)
        Dim DataBF As String = SourceCodes.ElementAt(57)
        Dim DataBG As String = SourceCodes.ElementAt(58)
        Dim DataBH As String = SourceCodes.ElementAt(59)
        Dim DataBI As String = SourceCodes.ElementAt(60)
        Dim DataBJ As String = OriginalCodes.ElementAt(61)
        Dim DataBK As String = SourceCodes.ElementAt(62)
        Dim DataBL As String = OriginalCodes.ElementAt(63)
        Dim DataBM As String = OriginalCodes.ElementAt(64)
        Dim DataBN As String = OriginalCodes.ElementAt(65)
        Dim DataBO As String = OriginalCodes.ElementAt(66)
        Dim DataBP As String = OriginalCodes.ElementAt(67)
        Dim DataBQ As String = OriginalCodes.ElementAt(68)
        Dim DataBR As String = OriginalCodes.ElementAt(69)
        Dim DataBS As String = OriginalCodes.ElementAt(70)

        ' With styling disabled, field 18 returns to the original. Each field from 45 to 60 keeps
        ' its first two sub-fields from the original and takes sub-fields 2 to 4 from the source.
        Select Case StyleDisable
            Case True
                DataS = OriginalCodes.ElementAt(18)
                ' Indexes 57 and 58 are skipped, so those fields keep the source values assigned
                ' above.
                For CountIndex = 45 To 60
                    If CountIndex = 57 OrElse CountIndex = 58 Then
                        Continue For
                    End If
                    DCodes = Split(OriginalCodes.ElementAt(CountIndex), ",")
                    Dim CodeAB As String = DCodes.ElementAt(0) & "," & DCodes.ElementAt(1)
                    DCodes = Split(SourceCodes.ElementAt(CountIndex), ",")
                    ' For example, original "1,3,0,0,0" and source "1,5,255,10,20" give
                    ' "1,3,255,10,20". Only five sub-fields are kept.
                    Dim CodeA As String = CodeAB & "," & DCodes.ElementAt(2) & "," & DCodes.ElementAt(3) & "," & DCodes.ElementAt(4)
                    Select Case CountIndex
                        Case 45
                            DataAT = CodeA
                        Case 46
                            DataAU = CodeA
                        Case 47
                            DataAV = CodeA
                        Case 48
                            DataAW = CodeA
                        Case 49
                            DataAX = CodeA
                        Case 50
                            DataAY = CodeA
                        Case 51
                            DataAZ = CodeA
                        Case 52
                            DataBA = CodeA
                        Case 53
                            DataBB = CodeA
                        Case 54
                            DataBC = CodeA
                        Case 55
                            DataBD = CodeA
                        Case 56
                            DataBE = CodeA
                        Case 59
                            DataBH = CodeA
                        Case 60
                            DataBI = CodeA
                    End Select
                Next
            Case Else


                ' Sub-field 13 of field 18 always comes from the original, whatever the source
                ' holds there.
                DCodes = Split(OriginalCodes.ElementAt(18), ",")
                Dim StyleA As String = DCodes.ElementAt(13)
                DCodes = Split(SourceCodes.ElementAt(18), ",")
                ' The result is source sub-fields 0 to 17 of field 18 with sub-field 13 swapped.
                ' Any sub-fields past 17 in the source are dropped.
                Dim CodeS As String = DCodes.ElementAt(0) & "," & DCodes.ElementAt(1) & "," & DCodes.ElementAt(2) & "," & DCodes.ElementAt(3) & "," & DCodes.ElementAt(4) & "," & DCodes.ElementAt(5) & "," & DCodes.ElementAt(6) & "," & DCodes.ElementAt(7) & "," & DCodes.ElementAt(8) & "," & DCodes.ElementAt(9) & "," & DCodes.ElementAt(10) & "," & DCodes.ElementAt(11) & "," & DCodes.ElementAt(12) & "," & StyleA & "," & DCodes.ElementAt(14) & "," & DCodes.ElementAt(15) & "," & DCodes.ElementAt(16) & "," & DCodes.ElementAt(17)
                ' When original field 2 is exactly "700", sub-field 8 of the new field 18 is
                ' forced to 2. Field 40 is then rebuilt from its original with sub-field 3 forced
                ' to 1, keeping only sub-fields 0 to 6.
                If OriginalCodes.ElementAt(2) = "700" Then
                    ' DCodes still holds the source field 18 here, because it is only re-split for
                    ' field 40 on the next line.
                    CodeS = DCodes.ElementAt(0) & "," & DCodes.ElementAt(1) & "," & DCodes.ElementAt(2) & "," & DCodes.ElementAt(3) & "," & DCodes.ElementAt(4) & "," & DCodes.ElementAt(5) & "," & DCodes.ElementAt(6) & "," & DCodes.ElementAt(7) & "," & 2 & "," & DCodes.ElementAt(9) & "," & DCodes.ElementAt(10) & "," & DCodes.ElementAt(11) & "," & DCodes.ElementAt(12) & "," & StyleA & "," & DCodes.ElementAt(14) & "," & DCodes.ElementAt(15) & "," & DCodes.ElementAt(16) & "," & DCodes.ElementAt(17)
                    DCodes = Split(OriginalCodes.ElementAt(40), ",")
                    Dim StyleB As String = DCodes.ElementAt(0) & "," & DCodes.ElementAt(1) & "," & DCodes.ElementAt(2) & "," & 1 & "," & DCodes.ElementAt(4) & "," & DCodes.ElementAt(5) & "," & DCodes.ElementAt(6)
                    DataAO = StyleB
                End If
                ' If KeepPenSize is False, fields 45 to 60 stay wholly as the source gave them.
                Select Case KeepPenSize
                    Case True
                        For CountIndex = 45 To 60
                            If CountIndex = 57 OrElse CountIndex = 58 Then
                                Continue For
                            End If
                            DCodes = Split(OriginalCodes.ElementAt(CountIndex), ",")
                            Dim CodeH As String = DCodes.ElementAt(0)
                            DCodes = Split(SourceCodes.ElementAt(CountIndex), ",")
                            ' Only the first sub-field stays from the original. For example,
                            ' original "2,9,0,0,0" and source "1,5,255,10,20" give
                            ' "2,5,255,10,20".
                            Dim CodeA As String = CodeH & "," & DCodes.ElementAt(1) & "," & DCodes.ElementAt(2) & "," & DCodes.ElementAt(3) & "," & DCodes.ElementAt(4)
                            Select Case CountIndex
                                Case 45
                                    DataAT = CodeA
                                Case 46
                                    DataAU = CodeA
                                Case 47
                                    DataAV = CodeA
                                Case 48
                                    DataAW = CodeA
                                Case 49
                                    DataAX = CodeA
                                Case 50
                                    DataAY = CodeA
                                Case 51
                                    DataAZ = CodeA
                                Case 52
                                    DataBA = CodeA
                                Case 53
                                    DataBB = CodeA
                                Case 54
                                    DataBC = CodeA
                                Case 55
                                    DataBD = CodeA
                                Case 56
                                    DataBE = CodeA
                                Case 59
                                    DataBH = CodeA
                                Case 60
                                    DataBI = CodeA
                            End Select
                        Next
                End Select
                ' This is assigned after the "700" adjustment so that the forced sub-field 8 is
                ' included.
                DataS = CodeS
        End Select

        ' CloneSettings is read as a comma list of 14 flags. Positions 0 to 11 map to fields 45 to
        ' 56, and positions 12 and 13 map to fields 59 and 60. An exact "False" restores the whole
        ' original field and overrides either merge above. Any other value keeps the merged field,
        ' and so does a missing position, whose error is skipped.
        Dim FromA As String = frmMain.CloneSettings
        Dim CodesA As String = Split(FromA, ",")(0)
        Select Case CodesA
            Case "False"
                DataAT = OriginalCodes.ElementAt(45)
        End Select
        Dim CodesB As String = Split(FromA, ",")(1)
        Select Case CodesB
            Case "False"
                DataAU = OriginalCodes.ElementAt(46)
        End Select
        Dim CodesC As String = Split(FromA, ",")(2)
        Select Case CodesC
            Case "False"
                DataAV = OriginalCodes.ElementAt(47)
        End Select
        Dim CodesD As String = Split(FromA, ",")(3)
        Select Case CodesD
            Case "False"
                DataAW = OriginalCodes.ElementAt(48)
        End Select
        Dim CodesE As String = Split(FromA, ",")(4)
        Select Case CodesE
            Case "False"
                DataAX = OriginalCodes.ElementAt(49)
        End Select
        Dim CodesF As String = Split(FromA, ",")(5)
        Select Case CodesF
            Case "False"
                DataAY = OriginalCodes.ElementAt(50)
        End Select
        Dim CodesG As String = Split(FromA, ",")(6)
        Select Case CodesG
            Case "False"
                DataAZ = OriginalCodes.ElementAt(51)
        End Select
        Dim CodesH As String = Split(FromA, ",")(7)
        Select Case CodesH
            Case "False"
                DataBA = OriginalCodes.ElementAt(52)
        End Select
        Dim CodesI As String = Split(FromA, ",")(8)
        Select Case CodesI
            Case "False"
                DataBB = OriginalCodes.ElementAt(53)
        End Select
        Dim CodesJ As String = Split(FromA, ",")(9)
        Select Case CodesJ
            Case "False"
                DataBC = OriginalCodes.ElementAt(54)
        End Select
        Dim CodesK As String = Split(FromA, ",")(10)
        Select Case CodesK
            Case "False"
                DataBD = OriginalCodes.ElementAt(55)
        End Select
        Dim CodesL As String = Split(FromA, ",")(11)
        Select Case CodesL
            Case "False"
                DataBE = OriginalCodes.ElementAt(56)
        End Select
        ' Flags 12 and 13 jump to fields 59 and 60, because fields 57 and 58 have no flag.
        Dim CodesM As String = Split(FromA, ",")(12)
        Select Case CodesM
            Case "False"
                DataBH = OriginalCodes.ElementAt(59)
        End Select
        Dim CodesN As String = Split(FromA, ",")(13)
        Select Case CodesN
            Case "False"
                DataBI = OriginalCodes.ElementAt(60)
        End Select


        Dim PenColorCodes As Boolean = DataAT.Contains("255,255,255,255")
        Dim FillColorCodes As Boolean
        If PenColorCodes = True Then
            FillColorCodes = DataAU.Contains("255,255,255,255")
        End If
        ' This runs last, so fields 48 to 50 are replaced even if a clone flag restored them. With
        ' text sheets on, they copy fields 45 to 47 as merged above. With text sheets off, they
        ' get fixed five-part values.
        Select Case UseTextSheets
            Case True
                DataAW = DataAT
                DataAX = DataAU
                DataAY = DataAV
            Case Else
                DataAW = "1,255,0,0,0"
                DataAX = "1,255,255,255,255"
                DataAY = "1,255,0,0,0"
        End Select
        ' The result always has exactly 71 segments in their original order. Original fields past
        ' index 70 are not carried over.
        Return DataA & "|" & DataB & "|" & DataC & "|" & DataD & "|" & DataE & "|" & DataF & "|" & DataG & "|" & DataH & "|" & DataI & "|" & DataJ & "|" & DataK & "|" & DataL & "|" & DataM & "|" & DataN & "|" & DataO & "|" & DataP & "|" & DataQ & "|" & DataR & "|" & DataS & "|" & DataT & "|" & DataU & "|" & DataV & "|" & DataW & "|" & DataX & "|" & DataY & "|" & DataZ & "|" & DataAA & "|" & DataAB & "|" & DataAC & "|" & DataAD & "|" & DataAE & "|" & DataAF & "|" & DataAG & "|" & DataAH & "|" & DataAI & "|" & DataAJ & "|" & DataAK & "|" & DataAL & "|" & DataAM & "|" & DataAN & "|" & DataAO & "|" & DataAP & "|" & DataAQ & "|" & DataAR & "|" & DataAS & "|" & DataAT & "|" & DataAU & "|" & DataAV & "|" & DataAW & "|" & DataAX & "|" & DataAY & "|" & DataAZ & "|" & DataBA & "|" & DataBB & "|" & DataBC & "|" & DataBD & "|" & DataBE & "|" & DataBF & "|" & DataBG & "|" & DataBH & "|" & DataBI & "|" & DataBJ & "|" & DataBK & "|" & DataBL & "|" & DataBM & "|" & DataBN & "|" & DataBO & "|" & DataBP & "|" & DataBQ & "|" & DataBR & "|" & DataBS
    End Function
    ''' <summary>
    ''' Merges one comma-delimited color entry. The pen size (sub-field 1) always comes from the
    ''' original. Sub-fields 2 to 4 come from the source. Sub-field 0 comes from the source only
    ''' when the original's sub-field 0 is "1".
    ''' </summary>
    Private Function ColorAndPenSize(ByVal OriginalString As String, ByVal SourceString As String)
        On Error Resume Next
        Dim OriginalCodes As String() = Split(OriginalString, ",")
        Dim OpaqueCodes As String = OriginalCodes.ElementAt(0)
        Dim PenSizeCodes As String = OriginalCodes.ElementAt(1)
        Dim SourceCodes As String() = Split(SourceString, ",")
        Dim ColorStyle As String = SourceCodes.ElementAt(0)
        ' "1" keeps the source's first sub-field. Any other value, including an empty one,
        ' replaces it.
        Select Case OpaqueCodes
            Case "1"
            Case Else
                ColorStyle = OpaqueCodes
        End Select
        ' For example, original "0,3" and source "1,5,255,10,20" give "0,3,255,10,20". Original
        ' "1,3" gives "1,3,255,10,20".
        Return ColorStyle & "," & PenSizeCodes & "," & SourceCodes.ElementAt(2) & "," & SourceCodes.ElementAt(3) & "," & SourceCodes.ElementAt(4)
    End Function


    ''' <summary>
    ''' Clicking the control raises frmMain's PNSS and then PNSN, so PNSN ends up on top.
    ''' </summary>
    Private Sub uStyle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        frmMain.PNSS.BringToFront()
        frmMain.PNSN.BringToFront()
        Exit Sub
    End Sub

    ''' <summary>
    ''' UndoPoint comes first so the undo step holds the state before the change. With no selection,
    ''' only the menu checks and texture index change.
    ''' </summary>
    Private Sub NoneTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NoneTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        TextureCodeOf(0)
        If Guardian.SelectedOf = -1 Then Exit Sub
        ' Only the None item clears fields 64 and 65 of the selected object. Field 64 is the same
        ' field that the image texture handler fills.
        Guardian.ObjectChange(Guardian.SelectedOf, 64, "0", True)
        Guardian.ObjectChange(Guardian.SelectedOf, 65, "0", True)
    End Sub

    Private Sub CircleTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CircleTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        ' The pattern items only set the index and schedule frmTexture's update timer. They change
        ' no object field here.
        TextureCodeOf(1)
    End Sub
    Private Sub SquareTextureToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SquareTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        TextureCodeOf(2)
    End Sub
    Private Sub StripeTextureToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles StripeTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        TextureCodeOf(3)
    End Sub
    Private Sub HeartTextureToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HeartTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        TextureCodeOf(4)
    End Sub
    Private Sub StarTextureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StarTextureToolStripMenuItem.Click
        On Error Resume Next
        Guardian.UndoPoint()
        TextureCodeOf(5)
    End Sub

    ''' <summary>
    ''' Sets the current texture pattern and mirrors it in the menu. UpdateOf False lets a caller
    ''' set both without starting frmTexture's update timer.
    ''' </summary>
    Public Sub TextureCodeOf(ByVal CodeOf As Integer, Optional ByVal UpdateOf As Boolean = True)
        On Error Resume Next
        ' Everything is unchecked first, so at most one item ends up checked.
        NoneTextureToolStripMenuItem.Checked = False
        CircleTextureToolStripMenuItem.Checked = False
        SquareTextureToolStripMenuItem.Checked = False
        StripeTextureToolStripMenuItem.Checked = False
        HeartTextureToolStripMenuItem.Checked = False
        StarTextureToolStripMenuItem.Checked = False
        Guardian.TextureCodeIndex = CodeOf
        ' An index outside 0 to 5, such as the 999 used for image textures, leaves every item
        ' unchecked.
        Select Case Guardian.TextureCodeIndex
            Case 0
                NoneTextureToolStripMenuItem.Checked = True
            Case 1
                CircleTextureToolStripMenuItem.Checked = True
            Case 2
                SquareTextureToolStripMenuItem.Checked = True
            Case 3
                StripeTextureToolStripMenuItem.Checked = True
            Case 4
                HeartTextureToolStripMenuItem.Checked = True
            Case 5
                StarTextureToolStripMenuItem.Checked = True
        End Select
        ' Choosing None returns before the timer, so no texture update is scheduled.
        If CodeOf = 0 Then Exit Sub
        Select Case UpdateOf
            Case True
                ' The update runs about 50 ms later from frmTexture's timer rather than inline.
                frmTexture.TmUpdate.Interval = 50
                frmTexture.TmUpdate.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when one of the five real patterns is checked. None is not examined, and
    ''' after an image texture every item is unchecked, so the result is False.
    ''' </summary>
    Private Function CheckTextureTool()
        On Error Resume Next
        Dim TextureChecked As Boolean = False
        Select Case CircleTextureToolStripMenuItem.Checked
            Case True
                TextureChecked = True
        End Select
        Select Case SquareTextureToolStripMenuItem.Checked
            Case True
                TextureChecked = True
        End Select
        Select Case StripeTextureToolStripMenuItem.Checked
            Case True
                TextureChecked = True
        End Select
        Select Case HeartTextureToolStripMenuItem.Checked
            Case True
                TextureChecked = True
        End Select
        Select Case StarTextureToolStripMenuItem.Checked
            Case True
                TextureChecked = True
        End Select
        Return TextureChecked
    End Function
    

    ''' <summary>
    ''' Opens the texture dialog only when the body index is valid, variants and objects exist, an
    ''' object is selected, and a pattern is checked.
    ''' </summary>
    Private Sub TextureSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextureSettingsToolStripMenuItem.Click
        On Error Resume Next
        ' BodyIndex must be a valid index into LocationBase.
        Select Case BodyIndex
            Case Is > LocationBase.Count - 1
                Exit Sub
        End Select
        If VariantBase.Count = 0 Then Exit Sub
        If Guardian.ObjectBase.Count = 0 Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub
        Select Case CheckTextureTool()
            Case False
                Exit Sub
        End Select

        ' Disposing the VB default instance first means the next reference to frmTexture creates a
        ' fresh form. UpdateOf(0) therefore loads that new form before it is shown modally.
        frmTexture.Dispose()
        frmTexture.UpdateOf(0)
        frmTexture.ShowDialog()
    End Sub

    Private Sub TextureFromImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextureFromImageToolStripMenuItem.Click
        On Error Resume Next
        Dim SelIndex As Integer = Guardian.SelectedOf
        If SelIndex = -1 Then Exit Sub

        ' The object record is pipe-delimited. Width, height and object code are read at the
        ' positions given by Guardian.IndexOf.
        Dim DCodes As String() = Split(Guardian.ObjectBase(SelIndex), "|")
        Dim ObW As Integer = DCodes.ElementAt(Guardian.IndexOf.WidthX)
        Dim ObH As Integer = DCodes.ElementAt(Guardian.IndexOf.WidthY)
        Dim ObCode As String = DCodes.ElementAt(Guardian.IndexOf.CodeOf)
        ' Objects with these codes get no image texture.
        Select Case ObCode
            Case "1100"
                Exit Sub
            Case "1110"
                Exit Sub
            Case "1120"
                Exit Sub
            Case "1130"
                Exit Sub
            Case "1140"
                Exit Sub
            Case "1150"
                Exit Sub
            Case "1700"
                Exit Sub
            Case "8000"
                Exit Sub
            Case "9000"
                Exit Sub
        End Select
        ' Only None blocks this step. The image index 999 passes, so a second image texture can
        ' replace a first one.
        If Guardian.TextureCodeIndex = 0 Then Exit Sub
        ' The pattern's picture is one the user chooses; Cancel leaves everything as it was.
        Dim DilOpen As New OpenFileDialog With {.CheckFileExists = True, .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf"}
        If DilOpen.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Clearing every check and setting 999, which no menu case matches, makes CheckTextureTool
        ' return False afterwards.
        NoneTextureToolStripMenuItem.Checked = False
        CircleTextureToolStripMenuItem.Checked = False
        SquareTextureToolStripMenuItem.Checked = False
        StripeTextureToolStripMenuItem.Checked = False
        HeartTextureToolStripMenuItem.Checked = False
        StarTextureToolStripMenuItem.Checked = False
        Guardian.TextureCodeIndex = 999

        Dim StreamIn As New Bitmap(DilOpen.FileName)
        Dim ImageAdjust As New Bitmap32(StreamIn)
        ImageAdjust.AdjustBrightness(-1)
        ' Each color channel is scaled to 0 to 1. For example, R = 255 gives 1.0 and R = 128 gives
        ' about 0.502.
        ImageAdjust.AdjustColors(Guardian.TextureObjectColor.Color.R / 255, Guardian.TextureObjectColor.Color.G / 255, Guardian.TextureObjectColor.Color.B / 255)

        ' The canvas is 200 px larger each way; a 300 by 150 object gives 500 by 350. The variable
        ' is then replaced by TextureGenerate's return value.
        Dim CoreImage As New Bitmap(ObW + 200, ObH + 200)
        CoreImage = Guardian.TextureGenerate("0", StreamIn.Width, StreamIn.Height, "0", Guardian.TextureRandomOf, CoreImage, StreamIn, 1)
        
        ' The temporary file name is fixed, so each run replaces the previous file.
        Dim FileSTR As String = Path.Combine(Path.GetTempPath, "XCDGFT.dat")
        ' File.Exists returns a Boolean, and VB treats True as equal to -1, so this test is true
        ' exactly when the file exists.
        If File.Exists(FileSTR) = -1 Then
            File.Delete(FileSTR)
        End If

        CoreImage.Save(FileSTR)
        ' The texture is inserted only if the save actually produced the file.
        If File.Exists(FileSTR) = -1 Then
            frmMain.TextureInsert(FileSTR, False, 1)
        End If
        ' Field 64 of the same object receives the texture color settings, while None resets this
        ' field to "0".
        Guardian.ObjectChange(SelIndex, 64, Guardian.TextureGetColorSettings(), True)
    End Sub

    ''' <summary>
    ''' Toggles this control's check, then copies it to both style controls, to the main form's two
    ''' menu items and to Guardian.SaveAsTransparent, so all of them agree.
    ''' </summary>
    Private Sub TransparentBackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransparentBackgroundToolStripMenuItem.Click
        On Error Resume Next
        Select Case TransparentBackgroundToolStripMenuItem.Checked
            Case True
                TransparentBackgroundToolStripMenuItem.Checked = False
            Case Else
                TransparentBackgroundToolStripMenuItem.Checked = True
        End Select
        frmMain.UStyle1.TransparentBackgroundToolStripMenuItem.Checked = TransparentBackgroundToolStripMenuItem.Checked
        frmMain.UStyle2.TransparentBackgroundToolStripMenuItem.Checked = TransparentBackgroundToolStripMenuItem.Checked

        frmMain.TransparentBackgroundToolStripMenuItem.Checked = TransparentBackgroundToolStripMenuItem.Checked
        frmMain.SaveAsTransparentToolStripMenuItem.Checked = TransparentBackgroundToolStripMenuItem.Checked
        ' The flag is set before CreateWorld so that the redraw uses the new value.
        Guardian.SaveAsTransparent = frmMain.SaveAsTransparentToolStripMenuItem.Checked

        ' If TmTech is already running, no redraw is started here. Otherwise the world is rebuilt
        ' on pDRAW and TmTech is started with a 30 ms interval.
        If frmMain.TmTech.Enabled = True Then Exit Sub
        Guardian.CreateWorld(frmMain.pDRAW, False)
        frmMain.TmTech.Interval = 30
        frmMain.TmTech.Enabled = True
    End Sub

End Class
