' Handles the shape and text items on the uShape control's menus. It picks a template from
' ComposingBase and either adds it as a new record in ObjectBase or restyles the current
' selection. It also copies the selected record as generated Visual Basic text and inserts date
' strings or calendars. Records are pipe-delimited strings, with field 0 an identity and field 2 a
' type code, and they are shared with frmMain through SelectedOf, CheckString and frmMain.StateOf.
' AddItem calls ItemClick first, so frmMain's drawing state is loaded from the template before
' SetSettings composes the new record, and then it takes the last index as the selection. Every
' procedure runs under On Error Resume Next, so a failing step is passed over and the rest still
' runs.
Imports MelviNo.Guardian
Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Adds a new shape from template IndexOf. The guards run first, then ItemClick loads the
    ''' template into frmMain, and SetSettings gets a fresh identity, a 10,10 origin and 60,60 as
    ''' its last two arguments. The last record in ObjectBase then becomes the selection and gets
    ''' type-specific fields. The method ends by leaving frmMain in state 0 and restarting TmTech at
    ''' 50 ms.
    ''' </summary>
    Private Sub AddItem(ByVal IndexOf As Integer, ByVal ViewText As String)
        On Error Resume Next
        ' With SP01 checked, template 1 adds nothing; frmMain.ArrowCursorsState is called instead
        ' and the method stops.
        If SP01ToolStripMenuItem.Checked = True Then
            If IndexOf = 1 Then frmMain.ArrowCursorsState() : Exit Sub
        End If
        ' Nothing is added while frmMain is in state 8.
        If frmMain.StateOf = 8 Then Exit Sub
        Select Case IndexOf
            ' An index of -1 means no template is chosen, and the user is shown message I10220A.
            Case -1
                MsgBox(mLang.I10220A, MsgBoxStyle.Information, ApplicationTitle)
                Exit Sub
        End Select
        'Check
        If SelectedOf <> -1 Then
            ' If field 37 of the selected record reads as True, adding is blocked. Because this
            ' check comes before ItemClick, ItemClick's Yes/No prompt for the same field is never
            ' reached from here.
            Select Case Split(ObjectBase.Item(SelectedOf), "|")(37)
                Case True
                    Exit Sub
            End Select
        End If
        'Selector
        ItemClick(IndexOf, ViewText)
        'Compose
        Dim StringOf As String = GenerateIdentity()
        ' ItemClick has already set frmMain.StateOf from the template, so the new record takes the
        ' template's type code. GapOf 50 gives 60 and 60 as the last two arguments.
        Dim GapOf As Integer = 50
        frmMain.SetSettings(True, StringOf, frmMain.StateOf, 10, 10, GapOf + 10, GapOf + 10)
        ' The newly composed record is taken to be the last one. If ObjectBase is still empty this
        ' yields -1 and every later step that needs a selection is skipped.
        SelectedOf = ObjectBase.Count - 1
        ' With stroke drawing checked, field 1 of the new record is set to 0, which matches the
        ' DrawCode 0 that ItemClick chooses for the same option.
        If DrawStrokeShapeToolStripMenuItem.Checked = True Then
            If SelectedOf = -1 Then GoTo OnOutpaint
            ObjectChange(SelectedOf, 1, 0)
        End If
OnOutpaint:
        If SelectedOf <> -1 Then
            Dim Concept As String() = Split(ObjectBase.Item(SelectedOf), "|")
            ' Type-specific defaults, chosen by field 2. Codes 1100, 1120 and 1140 get field 47
            ' set to 1,255,0,0,0 and field 6 set to 1. Codes 1110, 1130 and 1150 get the same
            ' field 47 value and field 7 set to 1. Code 1700 gets 300 in field 6 and 20 in field
            ' 7, and codes 8000 and 8001 get 300 in field 6. Other codes are left as composed.
            Select Case Concept(2)
                Case "1100"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 6, 1)
                Case "1110"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 7, 1)
                Case "1120"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 6, 1)
                Case "1130"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 7, 1)
                Case "1140"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 6, 1)
                Case "1150"
                    ObjectChange(SelectedOf, 47, "1,255,0,0,0")
                    ObjectChange(SelectedOf, 7, 1)
                Case "1700"
                    ObjectChange(SelectedOf, 6, 300)
                    ObjectChange(SelectedOf, 7, 20)
                Case "8000"
                    ObjectChange(SelectedOf, 6, 300)
                Case "8001"
                    ObjectChange(SelectedOf, 6, 300)
            End Select
        End If
        frmMain.StateOf = 0
        frmMain.TmTech.Interval = 50
        frmMain.TmTech.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads template ItemIndex into frmMain's drawing settings and, when something is selected,
    ''' reapplies it to each record named in CheckString. Templates are ComposingBase entries whose
    ''' text after the &lt;Value&gt; marker is a pipe record laid out like an ObjectBase record.
    ''' </summary>
    Private Sub ItemClick(ByVal ItemIndex As Integer, ByVal ViewText As String)
        On Error Resume Next
        If SP01ToolStripMenuItem.Checked = True Then
            If ItemIndex = 1 Then frmMain.ArrowCursorsState() : Exit Sub
        End If
        ' PNSD is brought to the front before the state-8 and -1 checks, so this happens even when
        ' the method stops there.
        frmMain.PNSD.BringToFront()
        If frmMain.StateOf = 8 Then Exit Sub
        If ItemIndex = -1 Then Exit Sub
        Dim Composable As String
        If SelectedOf <> -1 Then
            ' A selected record with field 37 True needs confirmation. Yes continues and sets
            ' PreventMouse, which later restarts TmRelease; No leaves everything unchanged.
            Select Case Split(ObjectBase.Item(SelectedOf), "|")(37)
                Case True
                    Select Case MsgBox(mLang.I10530A, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, ApplicationTitle)
                        Case MsgBoxResult.Yes
                            frmMain.PreventMouse = True
                        Case MsgBoxResult.No
                            Exit Sub
                    End Select
            End Select
        End If
        frmMain.DrawingFreehand(3, 0, 0)
        frmMain.GraphicsUpdate()
        ' Takes the text between the first and any second <Value> marker. For example,
        ' abc<Value>1|2|1100 gives 1|2|1100.
        Composable = Split(ComposingBase.Item(ItemIndex), "<Value>")(1)
        ComposingSet(Composable)
        Dim Compose As String() = Split(Composable, "|")
        ' Field 2 becomes frmMain.StateOf, and only the first comma part of field 10 becomes
        ' FigureOf; for example, a field 10 of 5,a,b sets FigureOf to 5.
        frmMain.StateOf = Compose(2)
        Dim CodeOf As String() = Split(Compose(10), ",")
        frmMain.FigureOf = CodeOf(0)
        frmMain.TextString = ViewText
        frmMain.DrawingMouseString = Compose(12)
        frmMain.DrawingLockCode = Compose(13)
        ' DrawCode is 0 when stroke drawing is checked and 1 otherwise, and it is written to field
        ' 1 of each restyled record below.
        Select Case DrawStrokeShapeToolStripMenuItem.Checked
            Case True
                frmMain.DrawCode = 0
            Case False
                frmMain.DrawCode = 1
        End Select
        ' With no selection, only frmMain's state is prepared. The jump skips the restyling, the
        ' TmTech restart and the SelectedOf restore.
        If SelectedOf = -1 Then
            GoTo Finishing
        End If
        Dim KeepIndex As Integer = SelectedOf
        Compose = Split(ObjectBase.Item(SelectedOf), "|")
        ' Records of type 700, 8000, 9000 or 9001 are not restyled; control jumps past the loop
        ' and the TmTech restart.
        Select Case Compose(2)
            Case 700, 8000, 9000, 9001
                GoTo Restoring
        End Select
        ' A CheckString without a comma counts as a single selection and is replaced by the
        ' selected record's identity from field 0. A CheckString with a comma is kept as the list
        ' of identities to restyle.
        If CheckString.Contains(",") = False Then Compose = Split(ObjectBase.Item(SelectedOf), "|") : CheckString = Compose(0)
        ' A record is restyled when its identity occurs in CheckString and its field 68 is "0".
        ' The membership test is substring containment on CheckString, not an exact match against
        ' a split list.
        For EnumOf As Integer = 0 To ObjectBase.Count - 1
            Compose = Split(ObjectBase.Item(EnumOf), "|")
            Dim ArrayOf As String = Compose(0)
            If CheckString.Contains(ArrayOf) = False Then Continue For
            If Compose(68) <> "0" Then Continue For
            ObjectChange(EnumOf, 1, frmMain.DrawCode)
            ObjectChange(EnumOf, 2, frmMain.StateOf)
            ' Field 10 gets frmMain.RoutineCommand applied to the new FigureOf, not the template's
            ' field 10 text.
            ObjectChange(EnumOf, 10, frmMain.RoutineCommand(frmMain.FigureOf))
            ObjectChange(EnumOf, 12, frmMain.DrawingMouseString)
            ' Compose still holds the record as it was before the writes above, so the choice here
            ' follows the record's previous type code. Codes 1100, 1120 and 1140 set field 6 to 1,
            ' and codes 1110, 1130 and 1150 set field 7 to 1.
            Select Case Compose(2)
                Case 1100
                    ObjectChange(EnumOf, 6, 1)
                Case 1110
                    ObjectChange(EnumOf, 7, 1)
                Case 1120
                    ObjectChange(EnumOf, 6, 1)
                Case 1130
                    ObjectChange(EnumOf, 7, 1)
                Case 1140
                    ObjectChange(EnumOf, 6, 1)
                Case 1150
                    ObjectChange(EnumOf, 7, 1)
            End Select
        Next
        frmMain.TmTech.Interval = 50
        frmMain.TmTech.Enabled = True
Restoring:
        ' Puts back the selection index saved before the loop.
        SelectedOf = KeepIndex
Finishing:
        ' Every path that passes the guards ends here. It marks changes and repaints PIMG, and if
        ' the field 37 prompt was confirmed it restarts TmRelease at 500 ms; disabling the timer
        ' first resets its countdown.
        ChangesOf = True
        frmMain.PIMG.Invalidate()
        If frmMain.PreventMouse <> True Then Exit Sub
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds Visual Basic source text from the selected record, one Dim Ann As String line per
    ''' field from 8 on, and places it on the clipboard, replacing what was there. Nothing happens
    ''' when ObjectBase is empty or nothing is selected.
    ''' </summary>
    Private Sub CopyCode()
        On Error Resume Next
        If ObjectBase.Count = 0 Then Exit Sub
        Dim Code As String
        Dim Compose As String()
        Dim FieldNumber As String
        Select Case SelectedOf
            Case -1
                Exit Sub
            Case Else
                Code = ""
                FieldNumber = "0"
                Compose = Split(ObjectBase.Item(SelectedOf), "|")
                For EnumOf As Integer = 0 To UBound(Compose)
                    FieldNumber = EnumOf
                    ' Field numbers are padded to two digits, so field 9 gives A09 and field 10
                    ' gives A10.
                    If Len(FieldNumber) = 1 Then FieldNumber = "0" & EnumOf
                    Dim Composite As String = Compose(EnumOf)
                    Select Case EnumOf
                        ' Fields 0 through 7 produce no line.
                        Case 0, 1, 2, 3, 4, 5, 6, 7 'Step
                            Continue For
                        Case 10
                            ' Field 10 is rebuilt as an expression that starts from ShapeOf: its
                            ' first comma part is dropped and its third is replaced by 4. For
                            ' example, a,b,c,d,e,f,g,h,i yields Dim A10 As String = ShapeOf &
                            ' ",b,4,d,e,f,g,h,i".
                            Dim FigureCodes As String() = Split(Composite, ",")
                            Code = Code & "Dim A" & FieldNumber & " As String = ShapeOf & " & Chr(34) & "," & FigureCodes(1) & "," & 4 & "," & FigureCodes(3) & "," & FigureCodes(4) & "," & FigureCodes(5) & "," & FigureCodes(6) & "," & FigureCodes(7) & "," & FigureCodes(8) & Chr(34) & vbCrLf
                            Continue For
                        Case 11
                            ' Fields 11, 20, 25, 28, 29 and 34 emit fixed quoted values whatever
                            ' the record holds, and field 27 emits the unquoted expression hOf -
                            ' 2.
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "180" & Chr(34) & vbCrLf
                            Continue For
                        Case 20
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "3" & Chr(34) & vbCrLf
                            Continue For
                        Case 25
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "Arial" & Chr(34) & vbCrLf
                            Continue For
                        Case 27
                            Code = Code & "Dim A" & FieldNumber & " As String = hOf - 2" & vbCrLf
                            Continue For
                        Case 28
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "A" & Chr(34) & vbCrLf
                            Continue For
                        Case 29
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "3" & Chr(34) & vbCrLf
                            Continue For
                        Case 34
                            Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & "True" & Chr(34) & vbCrLf
                            Continue For
                        ' Field 26 has an empty case, so it reaches the general line below like
                        ' any unlisted field.
                        Case 26
                        Case Else
                    End Select
                    ' Any other field is emitted as its own text in quotes; for example, field 9
                    ' holding abc gives Dim A09 As String = "abc".
                    Code = Code & "Dim A" & FieldNumber & " As String = " & Chr(34) & Composite & Chr(34) & vbCrLf
                Next
        End Select
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(Code)
    End Sub

    'Internal
    Private Sub DrawStrokeShapeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawStrokeShapeToolStripMenuItem.Click
        On Error Resume Next
        ' Toggles the check mark, which AddItem and ItemClick read to choose field 1 and DrawCode.
        Select Case DrawStrokeShapeToolStripMenuItem.Checked
            Case True : DrawStrokeShapeToolStripMenuItem.Checked = False
            Case Else : DrawStrokeShapeToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub CopyCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCodeToolStripMenuItem.Click
        On Error Resume Next
        CopyCode()
    End Sub

    Private Sub AddShapeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddShapeToolStripMenuItem.Click
        On Error Resume Next
        ' Adds the current ComposingIndex template, with the localized text I10240A as its view
        ' text.
        AddItem(ComposingIndex, mLang.I10240A)
    End Sub

    Private Sub SP01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP01ToolStripMenuItem.Click
        ' SP01 through SP19 each pass their own number to ComposingSetup. While SP01 is checked,
        ' AddItem and ItemClick hand template 1 to frmMain.ArrowCursorsState instead.
        On Error Resume Next : ComposingSetup(1)
    End Sub

    Private Sub SP02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP02ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(2)
    End Sub

    Private Sub SP03ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP03ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(3)
    End Sub

    Private Sub SP04ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP04ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(4)
    End Sub

    Private Sub SP05ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP05ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(5)
    End Sub

    Private Sub SP06ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP06ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(6)
    End Sub

    Private Sub SP07ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP07ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(7)
    End Sub

    Private Sub SP08ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP08ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(8)
    End Sub

    Private Sub SP09ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP09ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(9)
    End Sub

    Private Sub SP10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP10ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(10)
    End Sub

    Private Sub SP11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP11ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(11)
    End Sub

    Private Sub SP12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP12ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(12)
    End Sub

    Private Sub SP13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP13ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(13)
    End Sub

    Private Sub SP14ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP14ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(14)
    End Sub

    Private Sub SP15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP15ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(15)
    End Sub

    Private Sub SP16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP16ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(16)
    End Sub

    Private Sub SP17ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP17ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(17)
    End Sub

    Private Sub SP18ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP18ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(18)
    End Sub

    Private Sub SP19ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP19ToolStripMenuItem.Click
        On Error Resume Next : ComposingSetup(19)
    End Sub

    ''' <summary>
    ''' Puts the text StringOf on the canvas as a type 1700 item. With no selection, or with a
    ''' selected record of another type, frmMain is reset, a new 1700 record is composed at 10,10
    ''' with 310,30, and it is selected and given to UView1. A selected 1700 record instead has its
    ''' field 28 text and field 34 replaced in place.
    ''' </summary>
    Private Sub AddOfDate(ByVal StringOf As String)
        On Error Resume Next
        Select Case SelectedOf
            Case -1
                frmMain.ResetAll()
                frmMain.TextString = StringOf
                frmMain.StateOf = 1700
                frmMain.TextAutoMeasure = True
                ' TextString, StateOf 1700 and TextAutoMeasure are set before SetSettings composes
                ' the record, and frmMain's state returns to 0 afterwards.
                frmMain.SetSettings(True, GenerateIdentity(), frmMain.StateOf, 10, 10, 310, 30)
                SelectedOf = ObjectBase.Count - 1
                ' Field 28 takes the text and field 34 takes the auto-measure flag, which is True
                ' here.
                ObjectChange(SelectedOf, 28, StringOf, True)
                ObjectChange(SelectedOf, 34, frmMain.TextAutoMeasure, True)
                frmMain.StateOf = 0
                frmMain.GraphicsUpdate()
                frmMain.UView1.BodyIndex = SelectedOf
            Case Else
                Dim Compose As String() = Split(ObjectBase.Item(SelectedOf), "|")
                Select Case Compose(2)
                    Case 1700
                        frmMain.TextAutoMeasure = True
                        ObjectChange(SelectedOf, 28, StringOf, True)
                        ObjectChange(SelectedOf, 34, frmMain.TextAutoMeasure, True)
                    Case Else
                        frmMain.ResetAll()
                        frmMain.TextString = StringOf
                        frmMain.StateOf = 1700
                        frmMain.TextAutoMeasure = True
                        frmMain.SetSettings(True, GenerateIdentity(), frmMain.StateOf, 10, 10, 310, 30)
                        SelectedOf = ObjectBase.Count - 1
                        frmMain.StateOf = 0
                        frmMain.GraphicsUpdate()
                        frmMain.UView1.BodyIndex = SelectedOf
                End Select
        End Select
    End Sub

    Private Sub SN01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN01ToolStripMenuItem.Click
        On Error Resume Next
        ' Builds Day MonthName Year from the current date, with the month name from GetMonthName;
        ' the trailing empty string adds nothing.
        Dim MonthNameOf As String = GetMonthName(Date.Now.Month)
        AddOfDate(Date.Now.Day & " " & MonthNameOf & " " & Date.Now.Year & "")
    End Sub

    Private Sub SN02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN02ToolStripMenuItem.Click
        On Error Resume Next
        Dim MonthNameOf As String = GetMonthName(Date.Now.Month)
        ' Builds MonthName Day. Year, with a period after the day.
        AddOfDate(MonthNameOf & " " & Date.Now.Day & ". " & Date.Now.Year & "")
    End Sub

    Private Sub SN03ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN03ToolStripMenuItem.Click
        On Error Resume Next
        Dim MonthNameOf As String = GetMonthName(Date.Now.Month)
        ' Builds Year MonthName Day.
        AddOfDate(Date.Now.Year & " " & MonthNameOf & " " & Date.Now.Day & "")
    End Sub

    Private Sub SN04ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN04ToolStripMenuItem.Click
        On Error Resume Next
        ' Inserts the localized text I10240A through the same path as the date items.
        AddOfDate(mLang.I10240A)
    End Sub

    Private Sub SN05ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN05ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.InsertTextbox()
    End Sub

    Private Sub SN06ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SN06ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.InsertCheckbox()
    End Sub

    Private Sub CalendarSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarSettingsToolStripMenuItem.Click
        On Error Resume Next
        ' Disposing first makes the frmCalendar default instance get created anew on the next
        ' access, so the dialog opens freshly initialized.
        frmCalendar.Dispose()
        frmCalendar.ShowDialog()
    End Sub

    Private Sub ThisMonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThisMonthToolStripMenuItem.Click
        On Error Resume Next
        ' Uses the current year and month, then calls CalendarAdd with True and the current
        ' selection index.
        CalendarTextYear = Date.Now.Year
        CalendarMonthMumber = Date.Now.Month
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddJanuaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddJanuaryToolStripMenuItem.Click
        On Error Resume Next
        ' Only the month is set here; the year stays whatever CalendarTextYear already holds, such
        ' as the year set by This Month.
        CalendarMonthMumber = 1
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddFebruaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFebruaryToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 2
        CalendarAdd(True, SelectedOf)
    End Sub

    Private Sub AddMarchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMarchToolStripMenuItem.Click
        On Error Resume Next
        CalendarMonthMumber = 3
        CalendarAdd(True, SelectedOf)
    End Sub

End Class
