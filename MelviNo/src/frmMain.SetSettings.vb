' Turns the form's current drawing-tool settings and a rectangle into one "|"-delimited object
' record. SetSettings first fixes the rectangle from the caller's geometry and the tool state in
' StateOf, then reads dozens of form-level fields and controls into string fields. It then applies
' per-code overrides and joins the fields in a fixed order. The shared flag SettingsWorking keeps
' a second call from running while one is in progress. With AddOf True the record is also handed
' to ObjectAdd, and for states 9000 and 9001 it goes to FormControlsHandle.
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports MetroFramework
Imports WIA

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region " Dec "

#End Region

#Region " Functions Devices "

    ''' <summary>
    ''' Builds one "|"-delimited record from the current tool settings and the given geometry and
    ''' returns it. It returns "Error" when busy or when the size is under 1 (the straight lines
    ''' 1100 to 1150 excepted). With AddOf True it also adds the record to the drawing.
    ''' </summary>
    Public Function SetSettings(AddOf As Boolean, SubjectOf As String, CodeOf As Integer, xOf As Integer, yOf As Integer, wOf As Integer, hOf As Integer) As Object
        ' Any failing step, such as CInt on a non-numeric measure result, is skipped and the next
        ' statement runs, so control still reaches the flag reset and the return at the end.
        On Error Resume Next
        ' A nested call made while this one runs returns "Error" at once and leaves the flag set
        ' for the outer call to clear.
        If SettingsWorking = True Then
            SetSettings = "Error"
            Exit Function
        End If
        SettingsWorking = True
        Dim NewRectangle As Rectangle
        ' With AddOf False, wOf and hOf are a width and a height. With AddOf True they are the
        ' opposite corner, and the rectangle is normalized. For example, xOf 50 and wOf 10 give X
        ' 10 and Width 40.
        NewRectangle = New Rectangle(xOf, yOf, wOf, hOf)
        If AddOf = True Then
            NewRectangle = New Rectangle(Math.Min(xOf, wOf), Math.Min(yOf, hOf), Math.Abs(xOf - wOf), Math.Abs(yOf - hOf))
        End If
        ' StateOf picks the tool that sizes the rectangle. State 1700 with auto-measure takes
        ' width and height from the first two "|" fields of the measured text. The straight-line
        ' states keep the rectangle as it is. Every other state may force a square once, because
        ' SquareShape is cleared after use.
        Select Case StateOf
            Case 1700
                If TextAutoMeasure = True Then
                    Dim TextArray() As String = Split(CStr(GraphicsTextMeasure(TextString, TextName, TextSize, TextStyle)), "|")
                    NewRectangle.Width = CInt(TextArray(0))
                    NewRectangle.Height = CInt(TextArray(1))
                End If
            Case 1100 : Case 1110 : Case 1120 : Case 1130 : Case 1140 : Case 1150
            Case Else
                If SquareShape = True Then
                    NewRectangle.Height = NewRectangle.Width
                    SquareShape = False
                End If
        End Select
        ' Sizes are capped at 2999. There is no lower bound here; the check near the end turns
        ' sizes under 1 into "Error", but for the straight lines.
        Select Case NewRectangle.Width
            Case Is > 2999 : NewRectangle.Width = 2999
        End Select
        Select Case NewRectangle.Height
            Case Is > 2999 : NewRectangle.Height = 2999
        End Select
        ' ResetAll runs only when adding and before any settings are read, so every field below
        ' sees the state it leaves behind.
        If AddOf = True Then
            ResetAll()
        End If
        Dim SubjectString As String = SubjectOf
        Dim DrawString As String = CStr(DrawCode)
        Dim CodeString As String = CStr(CodeOf)
        Dim XString As String = CStr(NewRectangle.X)
        Dim YString As String = CStr(NewRectangle.Y)
        ' The Reserved fields are always "0" and only hold their slots, so later fields keep fixed
        ' positions in the record.
        Dim Reserved1 As String = "0"
        Dim WidthString As String = CStr(NewRectangle.Width)
        Dim HeightString As String = CStr(NewRectangle.Height)
        Dim Reserved2 As String = "0"
        Dim FlowString As String = CStr(FlowStyle)
        Dim FigureString As String = RoutineCommand(FigureOf)
        Dim RotateString As String = CStr(RotateObject)
        Dim MouseString As String = DrawingMouseString
        Dim LockCodeString As String = CStr(DrawingLockCode)
        Dim DrawSettingsString As String = CStr(DrawingDrawSettings())
        Dim CalculateString As String = CalculateCode
        Dim CheckBoxString As String = CStr(CheckBoxCode)
        Dim TextCommandString As String = TextCommand()
        ' Eighteen comma-separated style values, with a final "0", travel as one "|" field.
        Dim StyleString As String = GradientStyle & "," & DashOfStyle & "," & EdgeStyle & "," & EdgeWidth & "," & FlattenStyle & "," & BlendStyle & "," & ShadowStyle & "," & ShadowWidth & "," & ShadowCode & "," & SigmaBellOf & "," & SmoothStyle & "," & SmoothCode & "," & SmoothBell & "," & AlignmentOf & "," & GlowStyle & "," & GlowValue & "," & RotateStyle & "," & "0"
        Dim ShadowsString As String = SurroundShadows
        Dim PrintString As String = CStr(VisibleInPrint)
        Dim BorderString As String = CStr(ControlBorderCode)
        Dim TextCenterString As String = CStr(TextCenterOf)
        Dim TextAlignString As String = CStr(TextAlignOf)
        Dim TextRotateString As String = CStr(TextRotateOf)
        Dim FontNameString As String = TextName
        Dim FontStyleString As String = CStr(TextStyle)
        Dim FontSizeString As String = CStr(TextSize)
        Dim TextValue As String = TextString
        Dim TextMethodsString As String = CStr(TextMethods)
        Dim TextXString As String = TXXC.Text
        Dim TextYString As String = TXYC.Text
        Dim InsertString As String = CStr(InsertOf)
        Dim ArenaString As String = CStr(TextArena)
        Dim AutoMeasureString As String = CStr(TextAutoMeasure)
        Dim TextFillString As String = CStr(TextFillObject)
        Dim FillModeString As String = CStr(FillMode)
        Dim LockString As String = CStr(LockObject)
        Dim LinkString As String = LinkObject
        Dim VisibleString As String = CStr(VisibleOf)
        ' The first three reflection values come straight from the text of form controls, so they
        ' are written in whatever form the user typed.
        Dim ReflectionString As String = LCRX.Text & "," & LCRY.Text & "," & LCRF.Text & "," & ReflectionCode & "," & ReflectionOwn & "," & RotateStyle & "," & "0"
        Dim ShearString As String = ShearValueX & "," & ShearValueY
        Dim HideString As String = HideObject
        Dim ShapeNameString As String = CustomShapeName
        Dim CloneValue As String = CloneString
        ' Each color is written as pen width, alpha, red, green and blue, separated by commas.
        Dim ColorA As String = aColor.Width & "," & aColor.Color.A & "," & aColor.Color.R & "," & aColor.Color.G & "," & aColor.Color.B
        Dim ColorB As String = bColor.Width & "," & bColor.Color.A & "," & bColor.Color.R & "," & bColor.Color.G & "," & bColor.Color.B
        Dim ColorC As String = cColor.Width & "," & cColor.Color.A & "," & cColor.Color.R & "," & cColor.Color.G & "," & cColor.Color.B
        Dim ColorD As String = dColor.Width & "," & dColor.Color.A & "," & dColor.Color.R & "," & dColor.Color.G & "," & dColor.Color.B
        Dim ColorE As String = eColor.Width & "," & eColor.Color.A & "," & eColor.Color.R & "," & eColor.Color.G & "," & eColor.Color.B
        Dim ColorF As String = fColor.Width & "," & fColor.Color.A & "," & fColor.Color.R & "," & fColor.Color.G & "," & fColor.Color.B
        Dim ColorG As String = gColor.Width & "," & gColor.Color.A & "," & gColor.Color.R & "," & gColor.Color.G & "," & gColor.Color.B
        Dim ColorH As String = hColor.Width & "," & hColor.Color.A & "," & hColor.Color.R & "," & hColor.Color.G & "," & hColor.Color.B
        Dim ColorI As String = iColor.Width & "," & iColor.Color.A & "," & iColor.Color.R & "," & iColor.Color.G & "," & iColor.Color.B
        Dim ColorJ As String = jColor.Width & "," & jColor.Color.A & "," & jColor.Color.R & "," & jColor.Color.G & "," & jColor.Color.B
        Dim ColorK As String = kColor.Width & "," & kColor.Color.A & "," & kColor.Color.R & "," & kColor.Color.G & "," & kColor.Color.B
        Dim ColorL As String = lColor.Width & "," & lColor.Color.A & "," & lColor.Color.R & "," & lColor.Color.G & "," & lColor.Color.B
        Dim Reserved3 As String = "0"
        Dim Reserved4 As String = "0"
        Dim ColorM As String = mColor.Width & "," & mColor.Color.A & "," & mColor.Color.R & "," & mColor.Color.G & "," & mColor.Color.B
        Dim ColorN As String = nColor.Width & "," & nColor.Color.A & "," & nColor.Color.R & "," & nColor.Color.G & "," & nColor.Color.B
        Dim Reserved5 As String = "0"
        Dim HatchString As String = HatchBrushCode
        Dim Reserved6 As String = "0"
        Dim TextureColorString As String = CStr(TextureGetColorSettings())
        Dim TextureString As String = TextureObject
        Dim TextureCodeString As String = CStr(TextureCode)
        Dim Reserved7 As String = "0"
        Dim CalendarString As String = CalendarSettings
        Dim Reserved8 As String = "0"
        Dim ImageString As String = ImageObject
        ' Square-ratio mode rescales the height by the same percentage as the width, compared with
        ' the selected object's width at field 6 of its record. With height 80 and Percentage 50,
        ' the height becomes 80 / 100 * 50 = 40. A result under 1 becomes 1. Nothing is changed
        ' when no object is selected (SelectedOf -1).
        Select Case StateOf
            Case 1100 : Case 1110 : Case 1120 : Case 1130 : Case 1140 : Case 1150 : Case 1700
            Case Else
                If SquareRatioToolStripMenuItem.Checked = True Then
                    If SelectedOf = -1 Then
                        Exit Select
                    End If
                    Dim SelectedFields() As String = Split(CStr(ObjectBase(SelectedOf)), "|")
                    Dim Percentage As Integer = PercentOf(CLng(WidthString), CLng(SelectedFields(6)))
                    Dim PercentageX As Integer = CInt(CDbl(HeightString) / 100 * Percentage)
                    HeightString = CStr(PercentageX)
                    Select Case PercentageX
                        Case Is < 1 : HeightString = CStr(1)
                    End Select
                End If
        End Select
        ' This test uses CodeOf, not StateOf. For the line codes it sets the thickness field to 1
        ' in the record only, and NewRectangle keeps its size.
        Select Case CodeString
            Case "1100" : WidthString = CStr(1)
            Case "1110" : HeightString = CStr(1)
            Case "1120" : WidthString = CStr(1)
            Case "1130" : HeightString = CStr(1)
            Case "1140" : WidthString = CStr(1)
            Case "1150" : HeightString = CStr(1)
        End Select
        ' Only code 700 keeps the mouse and lock-code fields. Every other code writes "0" for
        ' both.
        Select Case CodeString
            Case "700"
            Case Else
                MouseString = "0"
                LockCodeString = "0"
        End Select
        Select Case CodeString
            ' When codes 9000 and 9001 are added, they get fixed defaults that replace the user's
            ' width, font size, text and twelve colors. Code 9001 also gets the "CheckBox" text
            ' and its own ColorC. For either code, added or not, a height under 19 is raised to
            ' 20: 15 becomes 20, while 19 stays.
            Case "9000", "9001"
                If AddOf = True Then
                    WidthString = "150"
                    FontSizeString = "8"
                    TextValue = ""
                    ColorA = "1,255,255,255,255"
                    ColorB = "1,255,255,255,255"
                    ColorC = "1,255,216,217,224"
                    ColorD = "1,255,0,0,0"
                    ColorE = "1,255,255,255,255"
                    ColorF = "1,255,255,255,255"
                    ColorG = "1,255,255,255,255"
                    ColorH = "1,255,255,255,255"
                    ColorI = "1,255,255,255,255"
                    ColorJ = "1,255,255,255,255"
                    ColorK = "1,255,255,255,255"
                    ColorL = "1,255,255,255,255"
                    If CodeString = "9001" Then
                        TextValue = "CheckBox"
                        ColorC = "1,255,206,207,214"
                    End If
                End If
                Select Case Val(HeightString)
                    Case Is < 19
                        HeightString = "20"
                End Select
        End Select
        ' "|" is removed from the text value so it cannot split into extra fields. Other string
        ' values are written as they come.
        TextValue = Replace(TextValue, "|", "")
        ' Zero-based field order matters to readers of the record. Index 6 is the width, as read
        ' back above for the selected object.
        Dim Complete As String = SubjectString & "|" & DrawString & "|" & CodeString & "|" & XString & "|" & YString & "|" & Reserved1 & "|" & WidthString & "|" & HeightString & "|" & Reserved2 & "|" & FlowString & "|" & FigureString & "|" & RotateString & "|" & MouseString & "|" & LockCodeString & "|" & DrawSettingsString & "|" & CalculateString & "|" & CheckBoxString & "|" & TextCommandString & "|" & StyleString & "|" & ShadowsString & "|" & PrintString & "|" & BorderString & "|" & TextCenterString & "|" & TextAlignString & "|" & TextRotateString & "|" & FontNameString & "|" & FontStyleString & "|" & FontSizeString & "|" & TextValue & "|" & TextMethodsString & "|" & TextXString & "|" & TextYString & "|" & InsertString & "|" & ArenaString & "|" & AutoMeasureString & "|" & TextFillString & "|" & FillModeString & "|" & LockString & "|" & LinkString & "|" & VisibleString & "|" & ReflectionString & "|" & ShearString & "|" & HideString & "|" & ShapeNameString & "|" & CloneValue & "|" & ColorA & "|" & ColorB & "|" & ColorC & "|" & ColorD & "|" & ColorE & "|" & ColorF & "|" & ColorG & "|" & ColorH & "|" & ColorI & "|" & ColorJ & "|" & ColorK & "|" & ColorL & "|" & Reserved3 & "|" & Reserved4 & "|" & ColorM & "|" & ColorN & "|" & Reserved5 & "|" & HatchString & "|" & Reserved6 & "|" & TextureColorString & "|" & TextureString & "|" & TextureCodeString & "|" & Reserved7 & "|" & CalendarString & "|" & Reserved8 & "|" & ImageString
        ' FormControlsHandle receives the record before the size check below, so it gets the full
        ' record even when the caller is then given "Error".
        Select Case StateOf
            Case 9000 : FormControlsHandle(Complete, True) : Case 9001 : FormControlsHandle(Complete, True)
        End Select
        ' Any size under 1 replaces the whole record with "Error", except for the straight lines
        ' 1100 to 1150, which a drag along the line gives no width or no height. When AddOf is
        ' True, that value is still passed to ObjectAdd, which does not store it.
        Select Case CodeOf
            Case 1100 : Case 1110 : Case 1120 : Case 1130 : Case 1140 : Case 1150
            Case Else
                Select Case NewRectangle.Width
                    Case Is < 1 : Complete = "Error"
                End Select
                Select Case NewRectangle.Height
                    Case Is < 1 : Complete = "Error"
                End Select
        End Select
        If AddOf = True Then
            ObjectAdd(Complete, True)
        End If
        ' The flag is cleared just before returning, so the next call can run.
        SettingsWorking = False
        SetSettings = Complete
    End Function

#End Region

End Class
