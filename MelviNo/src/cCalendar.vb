' Draws a one-month calendar grid into a Bitmap whose layout, fonts, colours and visible parts
' come from the public fields. CreateCalendar loads the localized names, stores the year, then
' calls GoToMonth, which calls GetFirstMonday and GetWeekDate to find the day of the month that is
' the first Monday. CalendarPaint then uses that shared state (CalendarYear, CalendarMonth,
' CalendarFirstMonday) to lay out the background, title, weekday header, date cells and week
' numbers, which come from the fixed table in CalendarWeeks. Every method starts with On Error
' Resume Next, so a failing statement is skipped and the next one runs.
Imports System.IO

Public Class cCalendar

    ''' <summary>
    ''' These defaults are overwritten from mLang on every CreateCalendar call. The weekday names
    ''' are cut to three characters there.
    ''' </summary>
    Private WeekLabel As String = "Week"
    Private MondayName As String = "Monday"
    Private TuesdayName As String = "Tuesday"
    Private WednesdayName As String = "Wednesday"
    Private ThursdayName As String = "Thursday"
    Private FridayName As String = "Friday"
    Private SaturdayName As String = "Saturday"
    Private SundayName As String = "Sunday"
    Private JanuaryName As String = "January"
    Private FebruaryName As String = "February"
    Private MarchName As String = "March"
    Private AprilName As String = "April"
    Private MayName As String = "May"
    Private JuneName As String = "June"
    Private JulyName As String = "July"
    Private AugustName As String = "August"
    Private SeptemberName As String = "September"
    Private OctoberName As String = "October"
    Private NovemberName As String = "November"
    Private DecemberName As String = "December"
    ''' <summary>
    ''' Per-call state. CreateCalendar and GoToMonth set these, and CalendarPaint reads them.
    ''' </summary>
    Private CalendarYear As Integer = 2010
    Private CalendarMonth As Integer = 1
    Private CalendarWeek As Integer = 1
    ''' <summary>
    ''' After GetFirstMonday this holds 1 to 7, the day of the month that falls on the first Monday.
    ''' At its initial 0, CalendarPaint's offset switch matches no case, which gives the same layout
    ''' as 1.
    ''' </summary>
    Private CalendarFirstMonday As Integer = 0
    ''' <summary>
    ''' A '|'-separated layout string. When it is empty and the calendar is not transparent, a plain
    ''' CalendarBackColor rectangle is drawn. Otherwise the string is rewritten by
    ''' CalendarLayoutChange and passed to Guardian.DrawObject.
    ''' </summary>
    Public CalendarBoardStyle As String = ""
    Public CalendarRowWidth As Integer = 28
    Public CalendarRowHeight As Integer = 28
    Public CalendarWidth As Integer = 200
    Public CalendarHeight As Integer = 200
    ''' <summary>
    ''' CreateCalendar replaces CalendarYearStyle with the CalendarTextStyle face and style at 2
    ''' points larger, so setting CalendarYearStyle directly has no effect through CreateCalendar.
    ''' </summary>
    Public CalendarTextStyle As New Font("Segoe Condensed", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
    Public CalendarYearStyle As New Font("Segoe Condensed", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
    ''' <summary>
    ''' Drawing uses only each pen's Brush, for fills and text, so only the colour of these pens
    ''' matters.
    ''' </summary>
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
    ''' <summary>
    ''' A background picture. It is drawn only when File.Exists is true for this path, so the empty
    ''' default draws none.
    ''' </summary>
    Public CalendarImagePath As String = ""
    Public CalendarTransparent As Boolean = False
    ''' <summary>
    ''' CreateCalendar clears this flag whenever CalendarRoundBloks is set, so only one block shape
    ''' is drawn per cell.
    ''' </summary>
    Public CalendarSquadBloks As Boolean = False
    Public CalendarRoundBloks As Boolean = True
#Region ""
    ''' <summary>
    ''' Builds the grid image from the current state, which CreateCalendar sets first. The grid is
    ''' 49 cells, 7 columns by 7 rows: row 1 is the weekday header and rows 2 to 7 hold dates, with
    ''' a left margin of one third of CalendarRowWidth for week numbers.
    ''' </summary>
    Private Function CalendarPaint() As Bitmap
        On Error Resume Next
        ' The bitmap is 30 pixels wider and taller than CalendarWidth and CalendarHeight. The
        ' fields themselves are left as set.
        Dim BitmapWidth As Integer = CalendarWidth + 30
        Dim BitmapHeight As Integer = CalendarHeight + 30
        Dim Picture As New Bitmap(BitmapWidth, BitmapHeight)
        Dim Canvas As Graphics = Graphics.FromImage(Picture)
        Canvas.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Canvas.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' In transparent mode the canvas is cleared to pure white, and CreateCalendar then turns
        ' every exactly-white pixel transparent. That includes text drawn with the default white
        ' CalendarYearColor.
        Select Case CalendarTransparent
            Case True
                Canvas.Clear(Color.White)
            Case Else
                Select Case CalendarBoardStyle
                    ' The fill starts at -2 and is 4 pixels larger than the bitmap, so the edges
                    ' are fully covered despite anti-aliasing.
                    Case "" : Canvas.FillRectangle(CalendarBackColor.Brush, -2, -2, Picture.Width + 4, Picture.Height + 4)
                    Case Else
                        ' The board shape is placed 10 pixels outside the bitmap on every side,
                        ' for example -10,-10 with size 250x250 for the default 230x230 bitmap.
                        Dim BoardStyle As String = CalendarLayoutChange(CalendarBoardStyle, -10, -10, Picture.Width + 20, Picture.Height + 20)
                        Guardian.DrawObject(Canvas, BoardStyle, False, True)
                End Select
        End Select
        ' The image is drawn after the board and stretched to the whole bitmap, so an opaque image
        ' hides the board.
        Select Case File.Exists(CalendarImagePath)
            Case True
                Dim BackImage As New Bitmap(CalendarImagePath)
                Canvas.DrawImage(BackImage, 0, 0, BitmapWidth, BitmapHeight)
                BackImage.Dispose()
        End Select
        ' The first column's x sits after the week-number margin. With the default width of 28
        ' this is CInt(28 + 9.33) = 37.
        Dim CellX As Integer = CInt((CalendarRowWidth) + (CalendarRowWidth / 3))
        ' The header row starts at y = 18 + CalendarRowHeight (46 by default), leaving room for
        ' the title drawn at y 10.
        Dim CellY As Integer = 18 + CalendarRowHeight
        ' The day counter is kept as a string and incremented through VB's implicit numeric
        ' conversion, so the padded " 1" converts back to 1 and becomes 2.
        Dim DayText As String = "0"
        Dim WeekIndex As Integer = 0
        Dim PreviousWeek As String = ""
        Dim TextFormat As New StringFormat()
        TextFormat.FormatFlags = StringFormatFlags.NoWrap
        ' Title choices: year and month gives "<month> <sep> <year>", year only gives the year,
        ' month only gives the month name, and neither gives an empty string.
        Dim Title As String = Guardian.GetMonthName(CalendarMonth)
        Select Case CalendarShowYear
            Case True
                Title = Guardian.GetMonthName(CalendarMonth) & " " & Chr(149) & " " & CalendarYear
                Select Case CalendarShowMonth
                    Case True
                    Case Else : Title = CalendarYear
                End Select
            Case Else
                Select Case CalendarShowMonth
                    Case True
                    Case Else : Title = ""
                End Select
        End Select
        Canvas.DrawString(Title, CalendarYearStyle, CalendarYearColor.Brush, CalendarRowWidth / 3, 10.0!, TextFormat)
        ' Cells are numbered 1 to 49 row by row. Column = ((Cell - 1) Mod 7) + 1, where column 1
        ' is Monday and column 7 is Sunday.
        For Cell As Integer = 1 To 49
            Select Case Cell
                Case 1 : Canvas.DrawString(MondayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 2 : Canvas.DrawString(" " & TuesdayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 3 : Canvas.DrawString(WednesdayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 4 : Canvas.DrawString(ThursdayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 5 : Canvas.DrawString(FridayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 6 : Canvas.DrawString(SaturdayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                Case 7 : Canvas.DrawString(SundayName, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                    ' The Sunday header closes the header row. The extra 5 pixels separate it from
                    ' the first date row.
                    CellY += 5
            End Select
            ' Offset is the number of blank cells before day 1 in the first date row. For example,
            ' if the first Monday is the 3rd, the 1st is a Saturday, so Offset = 5 and day 1 lands
            ' in column 6.
            Dim Offset As Integer = 0
            Select Case CalendarFirstMonday
                Case 1 : Offset = 0
                Case 2 : Offset = 6
                Case 3 : Offset = 5
                Case 4 : Offset = 4
                Case 5 : Offset = 3
                Case 6 : Offset = 2
                Case 7 : Offset = 1
            End Select
            ' Adding 7 skips the header row. In the example above Offset becomes 12, so day 1 is
            ' cell 13 and day N is cell N + 12.
            Offset += 7
            Dim SundayColumn As Boolean = False
            ' Multiples of 7 are the Sunday column. Those dates use CalendarDayColor, the same
            ' brush as the header, and weekdays use CalendarDateColor.
            If Cell Mod 7 = 0 Then SundayColumn = True
            Select Case Cell
                ' Dates fill cells Offset + 1 through Offset + DaysInMonth. This range also takes cell
                ' Offset itself, and the inner Case 1 To Offset drops it again. Cell index minus the
                ' offset is the day number.
                Case Offset To System.DateTime.DaysInMonth(CalendarYear, CalendarMonth) + Offset
                    Select Case Cell
                        Case 1 To Offset
                        Case Else
                            DayText = DayText + 1.0#
                            If Len(DayText) = 1 Then DayText = " " & DayText
                            Select Case Cell
                                ' This case matches only today's cell. It is taken only when the
                                ' shown year and month are the current ones; otherwise -1 matches
                                ' no cell. Today's cell never gets a block background, which makes
                                ' it stand out.
                                Case If(CalendarYear = System.DateTime.Now.Year AndAlso CalendarMonth = System.DateTime.Now.Month, System.DateTime.Now.Day + Offset, -1)
                                    ' With CalendarShowToday set, today is drawn in
                                    ' CalendarDayColor in any column. Otherwise it keeps the
                                    ' colour its column would normally use.
                                    Select Case CalendarShowToday
                                        Case True
                                            Canvas.DrawString(" " & DayText, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                                        Case Else
                                            Select Case SundayColumn
                                                Case True
                                                    Select Case SundayColumn
                                                        Case True : Canvas.DrawString(" " & DayText, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                                                        Case Else : Exit Select
                                                    End Select
                                                Case Else : Canvas.DrawString(" " & DayText, CalendarTextStyle, CalendarDateColor.Brush, CellX, CellY, TextFormat)
                                            End Select
                                    End Select
                                Case Else
                                    ' The block is shifted up and left by 1/12 of the cell size
                                    ' (CInt(28 / 12) = 2 by default) and is 2 pixels smaller than
                                    ' the cell, for example 26x26.
                                    Select Case CalendarSquadBloks
                                        Case True
                                            Dim SquareShiftX As Integer = CInt(CalendarRowWidth / 12)
                                            Dim SquareShiftY As Integer = CInt(CalendarRowHeight / 12)
                                            Canvas.FillRectangle(CalendarBlockColor.Brush, CellX - SquareShiftX, CellY - SquareShiftY, CalendarRowWidth - 2, CalendarRowHeight - 2)
                                    End Select
                                    Select Case CalendarRoundBloks
                                        Case True
                                            Dim RoundShiftX As Integer = CInt(CalendarRowWidth / 12)
                                            Dim RoundShiftY As Integer = CInt(CalendarRowHeight / 12)
                                            Canvas.FillEllipse(CalendarBlockColor.Brush, CellX - RoundShiftX, CellY - RoundShiftY, CalendarRowWidth - 2, CalendarRowHeight - 2)
                                    End Select
                                    ' The text is prefixed with a space, so with the one-digit
                                    ' padding, days 1 to 9 line up with two-digit days.
                                    Select Case SundayColumn
                                        Case True
                                            Canvas.DrawString(" " & DayText, CalendarTextStyle, CalendarDayColor.Brush, CellX, CellY, TextFormat)
                                        Case Else
                                            Canvas.DrawString(" " & DayText, CalendarTextStyle, CalendarDateColor.Brush, CellX, CellY, TextFormat)
                                    End Select
                            End Select
                    End Select
            End Select
            ' Moving right by one cell width, the x position is reset to the first column at each
            ' row end below.
            CellX += CalendarRowWidth
            ' At the end of each row, the week number for the next row is drawn at that row's y
            ' (CellY + CalendarRowHeight), because CellY still holds the finished row. The
            ' header row ends at cell 7, so list entry 0 belongs to the first date row.
            Select Case Cell Mod 7
                Case 0
                    Select Case CalendarShowWeek
                        Case True
                            ' The list for the shown year and month is split on commas; entry k is
                            ' the week label for date row k + 1. Years the table lacks give only
                            ' empty entries, so no week numbers appear.
                            Dim WeekNumbers As String() = Split(CalendarWeeks(CalendarYear, CalendarMonth), ",")
                            ' A label equal to the one drawn for the row before is skipped. This
                            ' also suppresses runs of empty entries, and an empty first entry,
                            ' because PreviousWeek starts empty.
                            Select Case PreviousWeek
                                Case WeekNumbers(WeekIndex)
                                Case Else
                                    Dim WeekText As String = WeekNumbers(WeekIndex)
                                    Select Case Len(WeekText)
                                        Case 1 : WeekText = " " & WeekText
                                    End Select
                                    ' Single-digit week numbers get a leading space so they align
                                    ' with two-digit ones in the left margin.
                                    Canvas.DrawString(WeekText, CalendarTextStyle, CalendarYearColor.Brush, CalendarRowWidth / 3, CellY + CalendarRowHeight, TextFormat)
                            End Select
                            PreviousWeek = WeekNumbers(WeekIndex)
                            WeekIndex = WeekIndex + 1
                    End Select
                    ' The row advance comes after the week label is drawn, which is why that label
                    ' uses CellY + CalendarRowHeight.
                    CellY += CalendarRowHeight
                    CellX = CInt((CalendarRowWidth) + (CalendarRowWidth / 3))
            End Select
        Next
        ' Only the Graphics object is released. The bitmap is returned to CreateCalendar, which
        ' copies it and disposes this one.
        Canvas.Dispose()
        Return Picture
    End Function
    ''' <summary>
    ''' Takes a '|'-separated layout string and replaces field 3 with x, 4 with y, 6 with width and
    ''' 7 with height. All other fields pass through unchanged.
    ''' </summary>
    Private Function CalendarLayoutChange(ByVal TextOf As String, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer)
        On Error Resume Next
        Dim Changed As String = ""
        ' With fewer than eight fields only the positions present are replaced. For example
        ' "a|b|c|d" becomes "a|b|c|x|" before CorrectString.
        Dim Fields As String() = Split(TextOf, "|")
        ' Every field, the last included, is followed by '|'. So "a|b|c|d|e|f|g|h" with
        ' -10,-10,250,250 becomes "a|b|c|-10|-10|f|250|250|" before Guardian.CorrectString.
        For FieldIndex As Long = 0 To UBound(Fields)
            Dim FieldText As String = Fields(FieldIndex)
            Select Case FieldIndex
                Case 3 : FieldText = xOf
                Case 4 : FieldText = yOf
                Case 6 : FieldText = wOf
                Case 7 : FieldText = hOf
            End Select
            Changed += FieldText & "|"
        Next
        Changed = Guardian.CorrectString(Changed)
        Return Changed
    End Function
    ''////////////////////////////////////////////////////////CreateCalendar function
    ' Description: Create simple calendar image        
    ' Parameters: MonthOf           Month number
    '             YearOf            Year number
    ' Return: Bitmap
    Public Function CreateCalendar(ByVal MonthOf As Integer, ByVal YearOf As Integer) As Bitmap
        ' Public entry point. It refreshes the localized texts, fixes the font and block options,
        ' sets the year and month, paints, and returns a bitmap the caller owns.
        On Error Resume Next
        WeekLabel = mLang.CA1000A
        ' Weekday names are cut to their first three characters to fit a cell. The month fields
        ' below keep the full text.
        MondayName = Left(mLang.CA1010A, 3)
        TuesdayName = Left(mLang.CA1020A, 3)
        WednesdayName = Left(mLang.CA1030A, 3)
        ThursdayName = Left(mLang.CA1040A, 3)
        FridayName = Left(mLang.CA1050A, 3)
        SaturdayName = Left(mLang.CA1060A, 3)
        SundayName = Left(mLang.CA1070A, 3)
        JanuaryName = mLang.CA1080A
        FebruaryName = mLang.CA1090A
        MarchName = mLang.CA1100A
        AprilName = mLang.CA1110A
        MayName = mLang.CA1120A
        JuneName = mLang.CA1130A
        JulyName = mLang.CA1140A
        AugustName = mLang.CA1150A
        SeptemberName = mLang.CA1160A
        OctoberName = mLang.CA1170A
        NovemberName = mLang.CA1180A
        DecemberName = mLang.CA1190A
        ' CalendarYearStyle is rebuilt from CalendarTextStyle on each call: same face and style,
        ' size + 2. With the default 8.25 pt text it becomes 10.25 pt.
        CalendarYearStyle = New Font(CalendarTextStyle.Name, CalendarTextStyle.Size + 2.0!, CalendarTextStyle.Style, GraphicsUnit.Point)
        ' Round blocks take priority. If both flags were set, square blocks are switched off here.
        Select Case CalendarRoundBloks
            Case True
                CalendarSquadBloks = False
        End Select
        ' CalendarPaint adds 30 pixels to the width and height for the bitmap only, so they do not
        ' carry over into later calls on the same instance.
        CalendarYear = YearOf
        ' CalendarYear must be set before this call, because GetFirstMonday reads it to find the
        ' first Monday.
        GoToMonth(MonthOf)
        Dim Painted As Bitmap = CalendarPaint()
        ' The returned image is a new Bitmap copied from the painted one, and the painted original
        ' is disposed at once.
        Dim Picture As New Bitmap(Painted)
        Painted.Dispose()
        ' MakeTransparent turns every pure white pixel transparent, matching the white clear done
        ' in CalendarPaint.
        Select Case CalendarTransparent
            Case True
                Picture.MakeTransparent(Color.White)
        End Select
        Return Picture
    End Function
#End Region
#Region "Import Calculator"
    ''' <summary>
    ''' Returns a comma-separated list of week numbers, one per date row, from a fixed table keyed
    ''' by month and year. Any other year or month returns ",,,,," (six empty entries).
    ''' </summary>
    Private Function CalendarWeeks(ByVal YearOf As Integer, ByVal MonthOf As Integer)
        On Error Resume Next
        ' The default gives six empty fields after Split, so CalendarPaint's indexing of the first
        ' six rows still finds entries.
        Dim Weeks As String = ",,,,,"
        Select Case MonthOf
            Case 1
                Select Case YearOf
                    Case 2009 : Weeks = "1,2,3,4,5,"
                    Case 2010 : Weeks = "53,1,2,3,4,"
                    Case 2011 : Weeks = "52,1,2,3,4,5"
                    Case 2012 : Weeks = "52,1,2,3,4,5"
                    Case 2013 : Weeks = "1,2,3,4,5,"
                    Case 2014 : Weeks = "1,2,3,4,5,"
                    Case 2015 : Weeks = "1,2,3,4,5,"
                    Case 2017 : Weeks = "52,1,2,3,4,5"
                End Select
            Case 2
                Select Case YearOf
                    Case 2009 : Weeks = "5,6,7,8,9,"
                    Case 2010 : Weeks = "5,6,7,8,,"
                    Case 2011 : Weeks = "5,6,7,8,9,"
                    Case 2012 : Weeks = "5,6,7,8,9,"
                    Case 2013 : Weeks = "5,6,7,8,9,"
                    Case 2014 : Weeks = "5,6,7,8,9,"
                    Case 2015 : Weeks = "5,6,7,8,9,"
                    Case 2017 : Weeks = "5,6,7,8,9,"
                End Select
            Case 3
                Select Case YearOf
                    Case 2009 : Weeks = "9,10,11,12,13,14"
                    Case 2010 : Weeks = "9,10,11,12,13,"
                    Case 2011 : Weeks = "9,10,11,12,13,"
                    Case 2012 : Weeks = "9,10,11,12,13,"
                    Case 2013 : Weeks = "9,10,11,12,13,"
                    Case 2014 : Weeks = "9,10,11,12,13,14"
                    Case 2015 : Weeks = "9,10,11,12,13,14"
                    Case 2017 : Weeks = "9,10,11,12,13,"
                End Select
            Case 4
                Select Case YearOf
                    Case 2009 : Weeks = "14,15,16,17,18,"
                    Case 2010 : Weeks = "13,14,15,16,17,"
                    Case 2011 : Weeks = "13,14,15,16,17,"
                    Case 2012 : Weeks = "13,14,15,16,17,18"
                    Case 2013 : Weeks = "14,15,16,17,18,"
                    Case 2014 : Weeks = "14,15,16,17,18,"
                    Case 2015 : Weeks = "14,15,16,17,18,"
                    Case 2017 : Weeks = "13,14,15,16,17,"
                End Select
            Case 5
                Select Case YearOf
                    Case 2009 : Weeks = "18,19,20,21,22,"
                    Case 2010 : Weeks = "17,18,19,20,21,22"
                    Case 2011 : Weeks = "17,18,19,20,21,22"
                    Case 2012 : Weeks = "18,19,20,21,22,"
                    Case 2013 : Weeks = "18,19,20,21,22,"
                    Case 2014 : Weeks = "18,19,20,21,22,"
                    Case 2015 : Weeks = "18,19,20,21,22,"
                    Case 2017 : Weeks = "18,19,20,21,22,"
                End Select
            Case 6
                Select Case YearOf
                    Case 2009 : Weeks = "23,24,25,26,27,"
                    Case 2010 : Weeks = "22,23,24,25,26,"
                    Case 2011 : Weeks = "22,23,24,25,26,"
                    Case 2012 : Weeks = "22,23,24,25,26,"
                    Case 2013 : Weeks = "22,23,24,25,26,"
                    Case 2014 : Weeks = "22,23,24,25,26,27"
                    Case 2015 : Weeks = "23,24,25,26,27,"
                    Case 2017 : Weeks = "22,23,24,25,26,"
                End Select
            Case 7
                Select Case YearOf
                    Case 2009 : Weeks = "27,28,29,30,31,"
                    Case 2010 : Weeks = "26,27,28,29,30,,"
                    Case 2011 : Weeks = "26,27,28,29,30,,"
                    Case 2012 : Weeks = "26,27,28,29,30,31"
                    Case 2013 : Weeks = "27,28,29,30,31,"
                    Case 2014 : Weeks = "27,28,29,30,31,"
                    Case 2015 : Weeks = "27,28,29,30,31,"
                    Case 2017 : Weeks = "26,27,28,29,30,31,"
                End Select
            Case 8
                Select Case YearOf
                    Case 2009 : Weeks = "31,32,33,34,35,36"
                    Case 2010 : Weeks = "30,31,32,33,34,35"
                    Case 2011 : Weeks = "31,32,33,34,35,"
                    Case 2012 : Weeks = "31,32,33,34,35,"
                    Case 2013 : Weeks = "31,32,33,34,35,"
                    Case 2014 : Weeks = "31,32,33,34,35,"
                    Case 2015 : Weeks = "31,32,33,34,35,36"
                    Case 2017 : Weeks = "31,32,33,34,35,"
                End Select
            Case 9
                Select Case YearOf
                    Case 2009 : Weeks = "36,37,38,39,40,"
                    Case 2010 : Weeks = "35,36,37,38,39,"
                    Case 2011 : Weeks = "35,36,37,38,39,"
                    Case 2012 : Weeks = "35,36,37,38,39,"
                    Case 2013 : Weeks = "35,36,37,38,39,40"
                    Case 2014 : Weeks = "36,37,38,39,40,"
                    Case 2015 : Weeks = "36,37,38,39,40,"
                    Case 2017 : Weeks = "35,36,37,38,39,"
                End Select
            Case 10
                Select Case YearOf
                    Case 2009 : Weeks = "40,41,42,43,44,"
                    Case 2010 : Weeks = "39,40,41,42,43,"
                    Case 2011 : Weeks = "39,40,41,42,43,44"
                    Case 2012 : Weeks = "40,41,42,43,44,"
                    Case 2013 : Weeks = "40,41,42,43,44,"
                    Case 2014 : Weeks = "40,41,42,43,44,"
                    Case 2015 : Weeks = "40,41,42,43,44,"
                    Case 2017 : Weeks = "39,40,41,42,43,44"
                End Select
            Case 11
                Select Case YearOf
                    Case 2009 : Weeks = "44,45,46,47,48,49"
                    Case 2010 : Weeks = "44,45,46,47,48,"
                    Case 2011 : Weeks = "44,45,46,47,48,"
                    Case 2012 : Weeks = "44,45,46,47,48,"
                    Case 2013 : Weeks = "44,45,46,47,48,"
                    Case 2014 : Weeks = "44,45,46,47,48,"
                    Case 2015 : Weeks = "44,45,46,47,48,49"
                    Case 2017 : Weeks = "44,45,46,47,48,"
                End Select
            Case 12
                Select Case YearOf
                    Case 2009 : Weeks = "49,50,51,52,53,"
                    Case 2010 : Weeks = "48,49,50,51,52,"
                    Case 2011 : Weeks = "48,49,50,51,52,"
                    Case 2012 : Weeks = "48,49,50,51,52,1"
                    Case 2013 : Weeks = "48,49,50,51,52,1"
                    Case 2014 : Weeks = "49,50,51,52,1,"
                    Case 2015 : Weeks = "49,50,51,52,53,"
                    Case 2017 : Weeks = "48,49,50,51,52,"
                End Select
        End Select
        Return Weeks
    End Function
    ''/////////////////////////////////////////////////////////GoToMonth function
    ' Description: Set the month to draw and find its first Monday
    ' Parameters: MonthOf     Month number
    Private Sub GoToMonth(ByVal MonthOf As Integer)
        ' Sets CalendarMonth and CalendarFirstMonday. Any month below 1 or above 12 falls back to
        ' January of the current CalendarYear.
        On Error Resume Next
        Select Case MonthOf
            Case Is < 1 : MonthOf = 1
            Case Is > 12 : MonthOf = 1
        End Select
        CalendarMonth = MonthOf
        Select Case CalendarMonth
            Case 0 : CalendarMonth = 12 : CalendarYear -= 1
        End Select
        Guardian.GetMonthName(CalendarMonth)
        ' This call is what sets CalendarFirstMonday. Without it CalendarPaint would use the
        ' previous month's offset.
        GetFirstMonday(CalendarYear, CalendarMonth)
    End Sub
    ''' <summary>
    ''' Scans days 1 to 8 and stores the first one that GetWeekDate reports as a Monday. Within any
    ''' 7 consecutive days there is one Monday, so the result is 1 to 7.
    ''' </summary>
    Private Sub GetFirstMonday(ByVal XIYear As Integer, ByVal XIMonth As Integer)
        On Error Resume Next
        Dim DayOf As Integer
        ' If no day matches, the loop ends without assigning, and CalendarFirstMonday keeps its
        ' previous value.
        For DayOf = 1 To 8
            Select Case GetWeekDate(DayOf, XIMonth, XIYear)
                Case True
                    CalendarFirstMonday = DayOf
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
        ' Only the date part affects DayOfWeek, so the 17:17:17 time does not change the result.
        Dim DateOf As Date = New Date(year, month, myDay, 17, 17, 17)
        Select Case DateOf.DayOfWeek
            Case DayOfWeek.Monday : GetWeekDate = True
            Case Else : GetWeekDate = False
        End Select
    End Function
#End Region
End Class
