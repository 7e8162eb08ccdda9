Imports System.IO

Public Class cCalendar

    Private XI00WN0 As String = "Week"
    Private XI01WN0 As String = "Monday"
    Private XI02WN0 As String = "Tuesday"
    Private XI03WN0 As String = "Wednesday"
    Private XI04WN0 As String = "Thursday"
    Private XI05WN0 As String = "Friday"
    Private XI06WN0 As String = "Saturday"
    Private XI07WN0 As String = "Sunday"
    Private XI01MN0 As String = "January"
    Private XI02MN0 As String = "February"
    Private XI03MN0 As String = "March"
    Private XI04MN0 As String = "April"
    Private XI05MN0 As String = "May"
    Private XI06MN0 As String = "June"
    Private XI07MN0 As String = "July"
    Private XI08MN0 As String = "August"
    Private XI09MN0 As String = "September"
    Private XI10MN0 As String = "October"
    Private XI11MN0 As String = "November"
    Private XI12MN0 As String = "December"
    Private CalendarYear As Integer = 2010
    Private CalendarMonth As Integer = 1
    Private CalendarWeek As Integer = 1
    Private CalendarFirstMonday As Integer = 0
    Public CalendarBoardStyle As String = ""
    Public CalendarRowWidth As Integer = 28
    Public CalendarRowHeight As Integer = 28
    Public CalendarWidth As Integer = 200
    Public CalendarHeight As Integer = 200
    Public CalendarTextStyle As New Font("Segoe Condensed", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
    Public CalendarYearStyle As New Font("Segoe Condensed", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
    Public CalendarBackColor As New Pen(Color.FromArgb(255, 55, 55, 55))
    Public CalendarYearColor As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public CalendarDayColor As New Pen(Color.FromArgb(255, 55, 55, 55))
    Public CalendarDateColor As New Pen(Color.FromArgb(255, 55, 55, 55))
    Public CalendarPointColor As New Pen(Color.FromArgb(255, 180, 99, 104), 2)
    Public CalendarBlockColor As New Pen(Color.FromArgb(255, 245, 245, 245))
    Public CalendarShowWeek As Boolean = True
    Public CalendarShowToday As Boolean = True
    Public CalendarShowYear As Boolean = True
    Public CalendarShowMonth As Boolean = True
    Public CalendarImagePath As String = ""
    Public CalendarTransparent As Boolean = False
    Public CalendarSquadBloks As Boolean = False
    Public CalendarRoundBloks As Boolean = True
#Region ""
    Private Function CalendarPaint() As Bitmap
        ' Errors are skipped statement by statement, so a failed drawing step leaves that part
        ' blank and painting continues.
        On Error Resume Next
        Dim XI00RM0 As Integer = CalendarWidth
        Dim XI01RM0 As Integer = CalendarHeight
        Dim XI00OBJECT As New Bitmap(XI00RM0, XI01RM0)
        Dim XI00CANVAS As Graphics = Graphics.FromImage(XI00OBJECT)
        XI00CANVAS.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        XI00CANVAS.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Transparent mode skips the fill and the style and clears to white, which CreateCalendar
        ' later keys out. Anything drawn afterwards in pure white, including the default
        ' CalendarYearColor, becomes transparent with it.
        Select Case CalendarTransparent
            Case True
                XI00CANVAS.Clear(Color.White)
            Case Else
                Select Case CalendarBoardStyle
                    ' The fill overshoots every edge by 2 pixels so it covers the whole bitmap.
                    Case "" : XI00CANVAS.FillRectangle(CalendarBackColor.Brush, -2, -2, XI00OBJECT.Width + 4, XI00OBJECT.Height + 4)
                    Case Else
                        ' The style is drawn 10 pixels beyond every edge of the bitmap by
                        ' rewriting its position and size fields.
                        Dim XI01ST5 As String = CalendarLayoutChange(CalendarBoardStyle, -10, -10, XI00OBJECT.Width + 20, XI00OBJECT.Height + 20)
                        Guardian.DrawObject(XI00CANVAS, XI01ST5, False, True)
                End Select
        End Select
        ' An empty or missing path fails File.Exists, so no image is drawn. An existing image is
        ' stretched to the full bitmap, above the background and below all text.
        Select Case File.Exists(CalendarImagePath)
            Case True
                Dim XI02OBJECT As New Bitmap(CalendarImagePath)
                XI00CANVAS.DrawImage(XI02OBJECT, 0, 0, XI00RM0, XI01RM0)
                XI02OBJECT.Dispose()
        End Select
        ' Date columns start one column and a third in from the left, which leaves room for the
        ' week numbers and the title at x = CalendarRowWidth / 3. Example: a width of 28 gives 28
        ' + 9.33, which CInt rounds to 37.
        Dim XI01rm3 As Integer = CInt((CalendarRowWidth) + (CalendarRowWidth / 3))
        ' The header row starts 18 pixels plus one row height down, below the title drawn at y 10.
        Dim XI01RM4 As Integer = 18 + CalendarRowHeight
        Dim XI00LR8 As String = "0"
        Dim XI02LN0 As Integer = 0
        Dim XI00lr9 As String = ""
        Dim XI00SF0 As New StringFormat()
        XI00SF0.FormatFlags = StringFormatFlags.NoWrap
        Dim XI00ST0 As String = Guardian.GetMonthName(CalendarMonth)
        ' The title shows month and year joined by Chr(149) when both are shown, only the year or
        ' only the month name when one is shown, and an empty string when neither is.
        Select Case CalendarShowYear
            Case True
                XI00ST0 = Guardian.GetMonthName(CalendarMonth) & " " & Chr(149) & " " & CalendarYear
                Select Case CalendarShowMonth
                    Case True
                    Case Else : XI00ST0 = CalendarYear
                End Select
            Case Else
                Select Case CalendarShowMonth
                    Case True
                    Case Else : XI00ST0 = ""
                End Select
        End Select
        XI00CANVAS.DrawString(XI00ST0, CalendarYearStyle, CalendarYearColor.Brush, CalendarRowWidth / 3, 10.0!, XI00SF0)
        ' The 49 cells make a 7 by 7 grid. Cells 1 to 7 are the weekday headers, Monday first, and
        ' the six rows after them hold the dates.
        For XI01LN0 As Integer = 1 To 49
            Select Case XI01LN0
                Case 1 : XI00CANVAS.DrawString(XI01WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 2 : XI00CANVAS.DrawString(" " & XI02WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 3 : XI00CANVAS.DrawString(XI03WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 4 : XI00CANVAS.DrawString(XI04WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 5 : XI00CANVAS.DrawString(XI05WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 6 : XI00CANVAS.DrawString(XI06WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                Case 7 : XI00CANVAS.DrawString(XI07WN0, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                    ' This adds an extra 5-pixel gap after the header row. It is added at the
                    ' Sunday header, before the normal row advance below.
                    XI01RM4 += 5
            End Select
            Dim XI00VL0 As Integer = 0
            ' CalendarFirstMonday holds the day of month (1 to 7) of the month's first Monday. The
            ' offset is the number of days before it, so day 1 lands in its weekday column.
            ' Example: a first Monday on the 3rd gives 5, plus the 7 header cells makes 12, so day
            ' 1 is cell 13, column 6 (Saturday).
            Select Case CalendarFirstMonday
                Case 1 : XI00VL0 = 0
                Case 2 : XI00VL0 = 6
                Case 3 : XI00VL0 = 5
                Case 4 : XI00VL0 = 4
                Case 5 : XI00VL0 = 3
                Case 6 : XI00VL0 = 2
                Case 7 : XI00VL0 = 1
            End Select
            XI00VL0 += 7
            Dim XI00BO0 As Boolean = False
            ' Cells whose index is a multiple of 7 form the Sunday column. Their dates use
            ' CalendarDayColor, the header color, and all other dates use CalendarDateColor.
            If XI01LN0 Mod 7 = 0 Then XI00BO0 = True
            Select Case XI01LN0
                ' Dates fill cells VL0 + 1 through VL0 + DaysInMonth. This range also takes cell
                ' VL0 itself, and the inner Case 1 To XI00VL0 drops it again. Cell index minus the
                ' offset is the day number.
                Case XI00VL0 To System.DateTime.DaysInMonth(CalendarYear, CalendarMonth) + XI00VL0
                    Select Case XI01LN0
                        Case 1 To XI00VL0
                        Case Else
                            ' The day counter is kept as a string. Adding 1.0 turns it into a
                            ' number and back. Single digits get a leading space so one- and
                            ' two-digit days line up.
                            XI00LR8 = XI00LR8 + 1.0#
                            Dim XI01VL0 As Integer = Len(XI00LR8)
                            If XI01VL0 = 1 Then XI00LR8 = " " & XI00LR8
                            ' The cell with today's day number takes this branch. Blocks are drawn
                            ' only in the Case Else branch below, so this cell is drawn as text
                            ' only.
                            Select Case XI01LN0
                                Case If(CalendarYear = System.DateTime.Now.Year AndAlso CalendarMonth = System.DateTime.Now.Month, System.DateTime.Now.Day + XI00VL0, -1)
                                    Select Case CalendarYear
                                        Case System.DateTime.Now.Year
                                            Select Case CalendarMonth
                                                Case System.DateTime.Now.Month
                                                    ' With CalendarShowToday set, today's number is
                                                    ' drawn in CalendarDayColor and without a block,
                                                    ' which sets it apart from the blocked dates.
                                                    Select Case CalendarShowToday
                                                        Case True
                                                            XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                                        Case Else
                                                            Select Case XI00BO0
                                                                Case True
                                                                    Select Case XI00BO0
                                                                        Case True : XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                                                        Case Else : Exit Select
                                                                    End Select
                                                                Case Else : XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDateColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                                            End Select
                                                    End Select
                                                Case Else : XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDateColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                            End Select
                                        Case Else
                                            Select Case XI00BO0
                                                Case True
                                                    Select Case XI00BO0
                                                        Case True : XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                                        Case Else : Exit Select
                                                    End Select
                                                Case Else : XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDateColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                            End Select
                                    End Select
                                Case Else
                                    Select Case CalendarSquadBloks
                                        Case True
                                            ' Blocks are drawn before the text so the number sits
                                            ' on top. Each block is shifted up and left by a
                                            ' twelfth of the cell and is 2 pixels smaller than the
                                            ' cell. Example: 28 x 28 cells give a 26 x 26 block at
                                            ' (x - 2, y - 2).
                                            Dim XI00VN0 As Integer = CInt(CalendarRowWidth / 12)
                                            Dim XI01VN0 As Integer = CInt(CalendarRowHeight / 12)
                                            XI00CANVAS.FillRectangle(CalendarBlockColor.Brush, XI01rm3 - XI00VN0, XI01RM4 - XI01VN0, CalendarRowWidth - 2, CalendarRowHeight - 2)
                                    End Select
                                    Select Case CalendarRoundBloks
                                        Case True
                                            Dim XI02VN0 As Integer = CInt(CalendarRowWidth / 12)
                                            Dim XI03VN0 As Integer = CInt(CalendarRowHeight / 12)
                                            XI00CANVAS.FillEllipse(CalendarBlockColor.Brush, XI01rm3 - XI02VN0, XI01RM4 - XI03VN0, CalendarRowWidth - 2, CalendarRowHeight - 2)
                                    End Select
                                    Select Case XI00BO0
                                        Case True
                                            XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDayColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                        Case Else
                                            XI00CANVAS.DrawString(" " & XI00LR8, CalendarTextStyle, CalendarDateColor.Brush, XI01rm3, XI01RM4, XI00SF0)
                                    End Select
                            End Select
                    End Select
            End Select
            XI01rm3 += CalendarRowWidth
            ' At the end of each row, the week number for the next row is drawn at that row's y
            ' (XI01RM4 + CalendarRowHeight), because XI01RM4 still holds the finished row. The
            ' header row ends at cell 7, so list entry 0 belongs to the first date row.
            Select Case XI01LN0 Mod 7
                Case 0
                    Select Case CalendarShowWeek
                        Case True
                            Dim XI00ST6 As String() = Split(CalendarWeeks(CalendarYear, CalendarMonth), ",")
                            ' A week number equal to the one just drawn is skipped, so a repeated
                            ' entry leaves that row's label blank. Empty entries draw nothing.
                            Select Case XI00lr9
                                Case XI00ST6(XI02LN0)
                                Case Else
                                    Dim XI00RM9 As String = XI00ST6(XI02LN0)
                                    Select Case Len(XI00RM9)
                                        Case 1 : XI00RM9 = " " & XI00RM9
                                    End Select
                                    XI00CANVAS.DrawString(XI00RM9, CalendarTextStyle, CalendarYearColor.Brush, CalendarRowWidth / 3, XI01RM4 + CalendarRowHeight, XI00SF0)
                            End Select
                            XI00lr9 = XI00ST6(XI02LN0)
                            XI02LN0 = XI02LN0 + 1
                    End Select
                    XI01RM4 += CalendarRowHeight
                    ' At the start of a new row, x returns to the first date column.
                    XI01rm3 = CInt((CalendarRowWidth) + (CalendarRowWidth / 3))
            End Select
        Next
        XI00CANVAS.Dispose()
        Return XI00OBJECT
    End Function
    ''' <summary>
    ''' Rewrites a "|"-separated style string. Fields 3 and 4 become x and y, fields 6 and 7 become
    ''' width and height, and all other fields stay in place. Every field, the last one included, is
    ''' followed by "|" before Guardian.CorrectString is applied.
    ''' </summary>
    Private Function CalendarLayoutChange(ByVal TextOf As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer)
        On Error Resume Next
        Dim XI00CN0 As String = ""
        Dim XI00ST7 As String() = Split(TextOf, "|")
        For XI01LN0 As Long = 0 To UBound(XI00ST7)
            Dim XI00RE7 As String = XI00ST7(XI01LN0)
            Select Case XI01LN0
                Case 3 : XI00RE7 = xOf
                Case 4 : XI00RE7 = yOf
                Case 6 : XI00RE7 = wOf
                Case 7 : XI00RE7 = hOf
            End Select
            XI00CN0 += XI00RE7 & "|"
        Next
        XI00CN0 = Guardian.CorrectString(XI00CN0)
        Return XI00CN0
    End Function
    ''////////////////////////////////////////////////////////CreateCalendar function
    ' Description: Create simple calendar image        
    ' Parameters: MonthOf           Month number
    '             YearOf            Year number
    ' Return: Bitmap
    Public Function CreateCalendar(ByVal MonthOf As Integer, ByVal YearOf As Integer) As Bitmap
        On Error Resume Next
        ' Weekday headers are cut to their first three characters. The week label and the month
        ' names are kept whole.
        XI00WN0 = mLang.CA1000A
        XI01WN0 = Left(mLang.CA1010A, 3)
        XI02WN0 = Left(mLang.CA1020A, 3)
        XI03WN0 = Left(mLang.CA1030A, 3)
        XI04WN0 = Left(mLang.CA1040A, 3)
        XI05WN0 = Left(mLang.CA1050A, 3)
        XI06WN0 = Left(mLang.CA1060A, 3)
        XI07WN0 = Left(mLang.CA1070A, 3)
        XI01MN0 = mLang.CA1080A
        XI02MN0 = mLang.CA1090A
        XI03MN0 = mLang.CA1100A
        XI04MN0 = mLang.CA1110A
        XI05MN0 = mLang.CA1120A
        XI06MN0 = mLang.CA1130A
        XI07MN0 = mLang.CA1140A
        XI08MN0 = mLang.CA1150A
        XI09MN0 = mLang.CA1160A
        XI10MN0 = mLang.CA1170A
        XI11MN0 = mLang.CA1180A
        XI12MN0 = mLang.CA1190A
        ' The title font is the date font made 2 points larger, so any value set in
        ' CalendarYearStyle beforehand is replaced.
        CalendarYearStyle = New Font(CalendarTextStyle.Name, CalendarTextStyle.Size + 2.0!, CalendarTextStyle.Style, GraphicsUnit.Point)
        ' Round blocks take precedence: when both are set, square blocks are turned off, and they
        ' stay off after this call.
        Select Case CalendarRoundBloks
            Case True
                CalendarSquadBloks = False
        End Select
        ' The 30 pixels are added to the public fields, not to a local copy, and are taken off
        ' again after painting, so they do not carry over into later calls on the same instance.
        CalendarWidth += 30
        CalendarHeight += 30
        CalendarYear = YearOf
        GoToMonth(MonthOf)
        Dim XI01OBJECT As Bitmap = CalendarPaint()
        CalendarWidth -= 30
        CalendarHeight -= 30
        Dim XI00OBJECT As New Bitmap(XI01OBJECT)
        XI01OBJECT.Dispose()
        ' White, the color CalendarPaint clears to in transparent mode, is keyed out here on a
        ' copy of the painted bitmap.
        Select Case CalendarTransparent
            Case True
                XI00OBJECT.MakeTransparent(Color.White)
        End Select
        Return XI00OBJECT
    End Function
#End Region
#Region "Import Calculator"
    ''' <summary>
    ''' Week numbers come from a fixed table with one comma-separated entry per date row of the
    ''' month grid. A year or month not listed returns six empty entries, so no week numbers are
    ''' shown for it.
    ''' </summary>
    Private Function CalendarWeeks(ByVal YearOf As Integer, ByVal MonthOf As Integer)
        On Error Resume Next
        Dim XI00ST0 As String = ",,,,,"
        Select Case MonthOf
            Case 1
                Select Case YearOf
                    Case 2009 : XI00ST0 = "1,2,3,4,5,"
                    Case 2010 : XI00ST0 = "53,1,2,3,4,"
                    Case 2011 : XI00ST0 = "52,1,2,3,4,5"
                    Case 2012 : XI00ST0 = "52,1,2,3,4,5"
                    Case 2013 : XI00ST0 = "1,2,3,4,5,"
                    Case 2014 : XI00ST0 = "1,2,3,4,5,"
                    Case 2015 : XI00ST0 = "1,2,3,4,5,"
                    Case 2017 : XI00ST0 = "52,1,2,3,4,5"
                End Select
            Case 2
                Select Case YearOf
                    Case 2009 : XI00ST0 = "5,6,7,8,9,"
                    Case 2010 : XI00ST0 = "5,6,7,8,,"
                    Case 2011 : XI00ST0 = "5,6,7,8,9,"
                    Case 2012 : XI00ST0 = "5,6,7,8,9,"
                    Case 2013 : XI00ST0 = "5,6,7,8,9,"
                    Case 2014 : XI00ST0 = "5,6,7,8,9,"
                    Case 2015 : XI00ST0 = "5,6,7,8,9,"
                    Case 2017 : XI00ST0 = "5,6,7,8,9,"
                End Select
            Case 3
                Select Case YearOf
                    Case 2009 : XI00ST0 = "9,10,11,12,13,14"
                    Case 2010 : XI00ST0 = "9,10,11,12,13,"
                    Case 2011 : XI00ST0 = "9,10,11,12,13,"
                    Case 2012 : XI00ST0 = "9,10,11,12,13,"
                    Case 2013 : XI00ST0 = "9,10,11,12,13,"
                    Case 2014 : XI00ST0 = "9,10,11,12,13,14"
                    Case 2015 : XI00ST0 = "9,10,11,12,13,14"
                    Case 2017 : XI00ST0 = "9,10,11,12,13,"
                End Select
            Case 4
                Select Case YearOf
                    Case 2009 : XI00ST0 = "14,15,16,17,18,"
                    Case 2010 : XI00ST0 = "13,14,15,16,17,"
                    Case 2011 : XI00ST0 = "13,14,15,16,17,"
                    Case 2012 : XI00ST0 = "13,14,15,16,17,18"
                    Case 2013 : XI00ST0 = "14,15,16,17,18,"
                    Case 2014 : XI00ST0 = "14,15,16,17,18,"
                    Case 2015 : XI00ST0 = "14,15,16,17,18,"
                    Case 2017 : XI00ST0 = "13,14,15,16,17,"
                End Select
            Case 5
                Select Case YearOf
                    Case 2009 : XI00ST0 = "18,19,20,21,22,"
                    Case 2010 : XI00ST0 = "17,18,19,20,21,22"
                    Case 2011 : XI00ST0 = "17,18,19,20,21,22"
                    Case 2012 : XI00ST0 = "18,19,20,21,22,"
                    Case 2013 : XI00ST0 = "18,19,20,21,22,"
                    Case 2014 : XI00ST0 = "18,19,20,21,22,"
                    Case 2015 : XI00ST0 = "18,19,20,21,22,"
                    Case 2017 : XI00ST0 = "18,19,20,21,22,"
                End Select
            Case 6
                Select Case YearOf
                    Case 2009 : XI00ST0 = "23,24,25,26,27,"
                    Case 2010 : XI00ST0 = "22,23,24,25,26,"
                    Case 2011 : XI00ST0 = "22,23,24,25,26,"
                    Case 2012 : XI00ST0 = "22,23,24,25,26,"
                    Case 2013 : XI00ST0 = "22,23,24,25,26,"
                    Case 2014 : XI00ST0 = "22,23,24,25,26,27"
                    Case 2015 : XI00ST0 = "23,24,25,26,27,"
                    Case 2017 : XI00ST0 = "22,23,24,25,26,"
                End Select
            Case 7
                Select Case YearOf
                    Case 2009 : XI00ST0 = "27,28,29,30,31,"
                    Case 2010 : XI00ST0 = "26,27,28,29,30,,"
                    Case 2011 : XI00ST0 = "26,27,28,29,30,,"
                    Case 2012 : XI00ST0 = "26,27,28,29,30,31"
                    Case 2013 : XI00ST0 = "27,28,29,30,31,"
                    Case 2014 : XI00ST0 = "27,28,29,30,31,"
                    Case 2015 : XI00ST0 = "27,28,29,30,31,"
                    Case 2017 : XI00ST0 = "26,27,28,29,30,31,"
                End Select
            Case 8
                Select Case YearOf
                    Case 2009 : XI00ST0 = "31,32,33,34,35,36"
                    Case 2010 : XI00ST0 = "30,31,32,33,34,35"
                    Case 2011 : XI00ST0 = "31,32,33,34,35,"
                    Case 2012 : XI00ST0 = "31,32,33,34,35,"
                    Case 2013 : XI00ST0 = "31,32,33,34,35,"
                    Case 2014 : XI00ST0 = "31,32,33,34,35,"
                    Case 2015 : XI00ST0 = "31,32,33,34,35,36"
                    Case 2017 : XI00ST0 = "31,32,33,34,35,"
                End Select
            Case 9
                Select Case YearOf
                    Case 2009 : XI00ST0 = "36,37,38,39,40,"
                    Case 2010 : XI00ST0 = "35,36,37,38,39,"
                    Case 2011 : XI00ST0 = "35,36,37,38,39,"
                    Case 2012 : XI00ST0 = "35,36,37,38,39,"
                    Case 2013 : XI00ST0 = "35,36,37,38,39,40"
                    Case 2014 : XI00ST0 = "36,37,38,39,40,"
                    Case 2015 : XI00ST0 = "36,37,38,39,40,"
                    Case 2017 : XI00ST0 = "35,36,37,38,39,"
                End Select
            Case 10
                Select Case YearOf
                    Case 2009 : XI00ST0 = "40,41,42,43,44,"
                    Case 2010 : XI00ST0 = "39,40,41,42,43,"
                    Case 2011 : XI00ST0 = "39,40,41,42,43,44"
                    Case 2012 : XI00ST0 = "40,41,42,43,44,"
                    Case 2013 : XI00ST0 = "40,41,42,43,44,"
                    Case 2014 : XI00ST0 = "40,41,42,43,44,"
                    Case 2015 : XI00ST0 = "40,41,42,43,44,"
                    Case 2017 : XI00ST0 = "39,40,41,42,43,44"
                End Select
            Case 11
                Select Case YearOf
                    Case 2009 : XI00ST0 = "44,45,46,47,48,49"
                    Case 2010 : XI00ST0 = "44,45,46,47,48,"
                    Case 2011 : XI00ST0 = "44,45,46,47,48,"
                    Case 2012 : XI00ST0 = "44,45,46,47,48,"
                    Case 2013 : XI00ST0 = "44,45,46,47,48,"
                    Case 2014 : XI00ST0 = "44,45,46,47,48,"
                    Case 2015 : XI00ST0 = "44,45,46,47,48,49"
                    Case 2017 : XI00ST0 = "44,45,46,47,48,"
                End Select
            Case 12
                Select Case YearOf
                    Case 2009 : XI00ST0 = "49,50,51,52,53,"
                    Case 2010 : XI00ST0 = "48,49,50,51,52,"
                    Case 2011 : XI00ST0 = "48,49,50,51,52,"
                    Case 2012 : XI00ST0 = "48,49,50,51,52,1"
                    Case 2013 : XI00ST0 = "48,49,50,51,52,1"
                    Case 2014 : XI00ST0 = "49,50,51,52,1,"
                    Case 2015 : XI00ST0 = "49,50,51,52,53,"
                    Case 2017 : XI00ST0 = "48,49,50,51,52,"
                End Select
        End Select
        Return XI00ST0
    End Function
    ''/////////////////////////////////////////////////////////GoToMonth function
    ' Description: Set the month to draw and find its first Monday
    ' Parameters: MonthOf     Month number
    Private Sub GoToMonth(ByVal MonthOf As Integer)
        On Error Resume Next
        ' Any month outside 1 to 12 falls back to January, and CalendarYear is left unchanged.
        Select Case MonthOf
            Case Is < 1 : MonthOf = 1
            Case Is > 12 : MonthOf = 1
        End Select
        CalendarMonth = MonthOf
        Select Case CalendarMonth
            Case 0 : CalendarMonth = 12 : CalendarYear -= 1
        End Select
        Guardian.GetMonthName(CalendarMonth)
        GetFirstMonday(CalendarYear, CalendarMonth)
    End Sub
    ''' <summary>
    ''' Sets CalendarFirstMonday to the day of month of the first Monday. One of days 1 to 7 is
    ''' always a Monday, so the loop exits by day 7.
    ''' </summary>
    Private Sub GetFirstMonday(ByVal XIYear As Integer, ByVal XIMonth As Integer)
        On Error Resume Next
        Dim XI00LN0 As Integer
        For XI00LN0 = 1 To 8
            Select Case GetWeekDate(XI00LN0, XIMonth, XIYear)
                Case True
                    CalendarFirstMonday = XI00LN0
                    Exit For
            End Select
        Next
    End Sub
    ''//////////////////////////////////////////////////GetWeekDate function
    ' Description: Check whether a date falls on a Monday
    ' Parameters: myDay             Day of the month
    '             month             Month
    '             Year              Year
    ' Return: Boolean
    Private Function GetWeekDate(ByVal myDay As Integer, ByVal month As Integer, ByVal year As Integer) As Boolean
        On Error Resume Next
        ' The time part does not affect DayOfWeek. If the date is invalid, it raises an error, and
        ' under On Error Resume Next the function then returns False.
        Dim XI00TM0 As Date = New Date(year, month, myDay, 17, 17, 17)
        Select Case XI00TM0.DayOfWeek
            Case DayOfWeek.Monday : GetWeekDate = True
            Case Else : GetWeekDate = False
        End Select
    End Function
#End Region
End Class
