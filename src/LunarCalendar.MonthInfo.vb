' Converts a Gregorian date into lunar-calendar values using a table of per-month data lines,
' indexed by months counted from January 1882. ComputeMonthInfo and FormatLunarDate each parse the
' rows for the previous, current and next Gregorian month through ParseDataLine. That call
' overwrites the shared DataValues and DataTermName, so each row's fields must be copied into
' locals before the next row is parsed. ComputeMonthInfo writes its results into shared fields of
' CalendarTables and AlmanacRules, FormatLunarDate repeats its month and day placement with locals
' and returns text, and GetLunarMansion counts a day's mansion from the month's first-day mansion.
Option Explicit On

Partial Module LunarCalendar

    ''' <summary>
    ''' Fills the shared calendar fields for one date and time, and callers read them from
    ''' CalendarTables and AlmanacRules after it returns. Hour and minute matter only when the day
    ''' equals the current month's term day, since every time comparison is guarded by that
    ''' equality.
    ''' </summary>
    Public Sub ComputeMonthInfo(ByVal year As Short, ByVal month As Short, ByVal day As Short, ByVal hour As Short, ByVal minute As Short)
        Dim termDay(3) As Short '节气日期
        Dim termHour(3) As Short
        Dim termMinute(3) As Short
        Dim isLeap(3) As Boolean
        Dim leapFlag As Short '是否闰月
        Dim borrowed As Short
        Dim afterStart As Short
        Dim beforeStart As Short
        Dim years(3) As Short '农历年号
        Dim months(3) As Short '农历月份
        Dim indexes(3) As Short '月索引号
        ' Neighbouring Gregorian months wrap across years. For January 2000 the rows used are
        ' December 1999, January 2000 and February 2000.
        months(1) = month - 1
        months(2) = month
        months(3) = month + 1
        years(1) = year
        years(2) = year
        years(3) = year
        If months(1) = 0 Then
            months(1) = 12
            years(1) = years(1) - 1
        End If
        If months(3) = 13 Then
            months(3) = 1
            years(3) = years(3) + 1
        End If
        indexes(1) = MonthIndex(years(1), months(1)) '获得公历月对应的月索引号
        indexes(2) = MonthIndex(years(2), months(2))
        indexes(3) = MonthIndex(years(3), months(3))

        Call ParseDataLine(indexes(1)) '关键代码。取得农历XXXX年的数据

        ' From the previous month's row, the month length in field 11 and the leap flag in field
        ' 13 feed the borrowing step below. A field 13 value of 1 marks a row as leap.
        termDay(0) = DataValues(3) : termHour(0) = DataValues(6) : termMinute(0) = DataValues(7)
        Dim prevMonthDays As Short
        prevMonthDays = DataValues(11) '取得上月大小日数
        If DataValues(13) = 1 Then isLeap(0) = True Else isLeap(0) = False

        Call ParseDataLine(indexes(2))  '关键代码。取得农历XXXX年的数据
        termDay(1) = DataValues(3) '节气日
        Dim startMonth As Short
        startMonth = DataValues(4)   '起始月份
        Dim startOffset As Short
        ' At day = termDay(1) the lunar day computed below equals startOffset, so this is the
        ' lunar day number on the term day. Adding day minus termDay(1) gives the lunar day for
        ' any date in this Gregorian month.
        startOffset = DataValues(5)
        termHour(1) = DataValues(6) '节气时
        termMinute(1) = DataValues(7) '节气分
        Dim midTermDay As Short
        Dim midTermMinute As Short
        Dim midTermHour As Short
        midTermDay = DataValues(8) '中气日
        midTermMinute = DataValues(9) '中气分
        midTermHour = DataValues(10) '中气时
        Dim monthDays As Short
        monthDays = DataValues(11) '月大小日数
        Dim altMonthDays As Short
        ' When nonzero, altMonthDays replaces prevMonthDays as the length used for dates that fall
        ' before the lunar month starting in this row.
        altMonthDays = DataValues(12)
        If DataValues(13) = 1 Then isLeap(1) = True Else isLeap(1) = False

        Dim termName As String '节气名
        ' DataTermName is overwritten by every ParseDataLine call, so the current month's term name
        ' has to be copied before the next-month row is parsed.
        termName = DataTermName
        AlmanacRules.LunarMonthDays = monthDays
        CalendarTables.TermDay = termDay(1)

        Call ParseDataLine(indexes(3))
        termDay(2) = DataValues(3)
        termHour(2) = DataValues(6)
        termMinute(2) = DataValues(7)
        If DataValues(13) = 1 Then isLeap(2) = True Else isLeap(2) = False

        ' The term and mid-term names are looked up by the Gregorian month number.
        CalendarTables.DayNote1 = "节气:" & CalendarTables.MonthTermNames(month) & termDay(1) & "日" & termHour(1) & ":" & termMinute(1) '置节气信息字符串

        CalendarTables.DayNote2 = " 中气:" & CalendarTables.MidTermNames(month) & midTermDay & "日" & midTermHour & ":" & midTermMinute '置中气信息字符串

        ' Each month sets only the AlmanacRules fields tied to it, so the other fields keep
        ' whatever earlier calls stored.
        If month = 2 Then AlmanacRules.SpringStartDay = termDay(1)
        If month = 3 Then AlmanacRules.SpringEquinoxDay = midTermDay
        If month = 5 Then AlmanacRules.SummerStartDay = termDay(1)
        If month = 6 Then AlmanacRules.SummerSolsticeDay = midTermDay
        If month = 8 Then AlmanacRules.AutumnStartDay = termDay(1)
        If month = 9 Then AlmanacRules.AutumnEquinoxDay = midTermDay
        If month = 11 Then AlmanacRules.WinterStartDay = termDay(1)
        If month = 12 Then AlmanacRules.WinterSolsticeDay = midTermDay
        If month = 2 Then AlmanacRules.RainWaterDay = midTermDay
        If month = 4 Then AlmanacRules.GrainRainDay = midTermDay
        If month = 8 Then AlmanacRules.HeatEndDay = midTermDay
        If month = 10 Then AlmanacRules.FrostDescentDay = midTermDay
        MonthMidTermDay = midTermDay
        Dim yearIndex As Short
        ' The year boundary is the month-2 term moment, compared down to the minute. The two tests
        ' are complementary, so exactly one of afterStart and beforeStart becomes 1.
        If month > 2 Or (month = 2 And day > termDay(1)) Or (month = 2 And day = termDay(1) And hour > termHour(1)) Or (month = 2 And day = termDay(1) And hour = termHour(1) And minute >= termMinute(1)) Then
            yearIndex = year - 1882 + 19
            CalendarTables.LunarYear = year
            afterStart = 1
        End If
        If month < 2 Or (month = 2 And day < termDay(1)) Or (month = 2 And day = termDay(1) And hour < termHour(1)) Or (month = 2 And day = termDay(1) And hour = termHour(1) And minute < termMinute(1)) Then
            yearIndex = year - 1882 + 19 - 1
            CalendarTables.LunarYear = year - 1
            beforeStart = 1
        End If
        '年干支与年份换算
        yearIndex = yearIndex Mod 60
        ' For example, 1984 after the boundary gives 1984 - 1882 + 19 = 121, and 121 Mod 60 = 1.
        ' For 1923 the sum is 60, so Mod 60 gives 0, which becomes 60.
        If yearIndex = 0 Then yearIndex = 60 '保证在1-60范围内
        Dim yearGanZhi As String
        yearGanZhi = AlmanacTaboos.GanzhiNames(yearIndex)
        CalendarTables.干支(1) = Mid(yearGanZhi, 1, 1)
        CalendarTables.干支(2) = Mid(yearGanZhi, 2, 1)
        '年干支求法完毕
        Dim monthNumber As Short
        ' The month branch also switches at this month's term moment, and before it the date
        ' counts under the previous month number. For example, 3 January before its term gives 0,
        ' then 12, then branch index 13 - 12 = 1, while 10 March after its term gives branch index
        ' 4.
        If day < termDay(1) Or (day = termDay(1) And hour < termHour(1)) Or (day = termDay(1) And hour = termHour(1) And minute < termMinute(1)) Then monthNumber = month - 1
        If day > termDay(1) Or (day = termDay(1) And hour > termHour(1)) Or (day = termDay(1) And hour = termHour(1) And minute >= termMinute(1)) Then monthNumber = month
        If monthNumber = 0 Then monthNumber = 12
        Dim branchIndex As Short
        branchIndex = monthNumber + 1
        If branchIndex > 12 Then branchIndex = branchIndex - 12
        CalendarTables.干支(4) = CalendarTables.BranchNames(branchIndex)
        '月支求法完毕
        Dim yearStem As String = CalendarTables.干支(1)
        ' The year stem 干支(1) must be set before this call, and FirstMonthStem is read only after
        ' it.
        Call CalendarTables.SetFirstMonthStem(yearStem)
        ' The stem count starts at branch 3, so branches 1 and 2 become 13 and 14 to keep counting
        ' forward. For example, branch 13 with FirstMonthStem 1 gives 11 Mod 10 = 1.
        If branchIndex = 1 Then branchIndex = 13 '月上起时要用
        If branchIndex = 2 Then branchIndex = 14 '月上起时要用

        '求月干支
        Dim stemIndex As Short
        ' For example, with FirstMonthStem = 1, branch 3 gives (3 - 3 + 1) Mod 10 = 1. A remainder
        ' of 0 maps to stem 10.
        stemIndex = (branchIndex - 3 + CalendarTables.FirstMonthStem) Mod 10 '求月干序数，0代表序数10
        If stemIndex = 0 Then stemIndex = 10
        CalendarTables.干支(3) = CalendarTables.StemNames(stemIndex) '求月干
        '求月干支完毕
        Dim dayOffset As Short
        dayOffset = day - termDay(1)
        CalendarTables.LunarDay = startOffset + dayOffset 'ac是当月将要排入的总数
        ' A lunar day of zero or less means the date precedes the lunar month starting in this
        ' row, so the day is borrowed from the previous lunar month. That month's length is
        ' altMonthDays if nonzero, otherwise prevMonthDays, and its leap status comes from the
        ' previous row. The four tests exclude each other, so at most one applies. For example,
        ' startOffset 5, term day 6 and day 1 give 0, which becomes 30 with a 30-day length.
        If CalendarTables.LunarDay <= 0 And altMonthDays <> 0 And isLeap(0) = False Then
            CalendarTables.LunarMonth = startMonth - 1
            CalendarTables.LunarDay = altMonthDays + CalendarTables.LunarDay
            borrowed = 1
        End If
        If CalendarTables.LunarDay <= 0 And altMonthDays <> 0 And isLeap(0) = True Then
            CalendarTables.LunarMonth = startMonth - 1
            CalendarTables.LunarDay = altMonthDays + CalendarTables.LunarDay
            borrowed = 1
            leapFlag = 1
        End If
        If CalendarTables.LunarDay <= 0 And altMonthDays = 0 And isLeap(0) = False Then
            CalendarTables.LunarMonth = startMonth - 1
            CalendarTables.LunarDay = prevMonthDays + CalendarTables.LunarDay
            borrowed = 1
        End If
        If CalendarTables.LunarDay <= 0 And altMonthDays = 0 And isLeap(0) = True Then
            CalendarTables.LunarMonth = startMonth - 1
            CalendarTables.LunarDay = prevMonthDays + CalendarTables.LunarDay
            borrowed = 1
            leapFlag = 1
        End If
        ' A startMonth of 1 minus 1 wraps to month 12.
        If CalendarTables.LunarMonth = 0 Then CalendarTables.LunarMonth = 12

        ' Without borrowing, a day within monthDays stays in startMonth. Beyond it, monthDays is
        ' subtracted and the month moves on, except when the next row is leap: then the number
        ' stays and only the leap flag is set. For example, monthDays 29 and lunar day 31 give day
        ' 2.
        If CalendarTables.LunarDay > 0 And CalendarTables.LunarDay <= monthDays And borrowed = 0 And isLeap(1) = False Then CalendarTables.LunarMonth = startMonth
        If CalendarTables.LunarDay > 0 And CalendarTables.LunarDay <= monthDays And borrowed = 0 And isLeap(1) = True Then CalendarTables.LunarMonth = startMonth : leapFlag = 1
        If CalendarTables.LunarDay > 0 And CalendarTables.LunarDay > monthDays And borrowed = 0 And isLeap(2) = False Then CalendarTables.LunarMonth = startMonth + 1 : CalendarTables.LunarDay = CalendarTables.LunarDay - monthDays
        If CalendarTables.LunarDay > 0 And CalendarTables.LunarDay > monthDays And borrowed = 0 And isLeap(2) = True Then CalendarTables.LunarMonth = startMonth : CalendarTables.LunarDay = CalendarTables.LunarDay - monthDays : leapFlag = 1
        If CalendarTables.LunarMonth > 12 Then CalendarTables.LunarMonth = CalendarTables.LunarMonth - 12
        ' Between the month-2 term and the lunar new year, a date still lies in lunar month 12 of
        ' the previous year. Before the term but already in lunar month 1, the year reverts to the
        ' Gregorian one.
        If afterStart = 1 And CalendarTables.LunarMonth = 12 And month = 2 Then CalendarTables.LunarYear = year - 1 '如果是腊月，则年必须减1
        If beforeStart = 1 And CalendarTables.LunarMonth = 1 Then CalendarTables.LunarYear = CalendarTables.LunarYear + 1 '上年腊月之后农历年加1
        If leapFlag = 1 Then CalendarTables.IsLeapMonth = True '闰月
        If leapFlag = 0 Then CalendarTables.IsLeapMonth = False

        Dim termIndex As Short
        ' The officer index returned for this row's term name is the base that the day of month is
        ' added to below.
        termIndex = CalendarTables.FirstDayOfficer(termName)
        Dim resultIndex As Short

        ' TermDay holds this month's term day. From the term day on, one is subtracted, so the term
        ' day repeats the previous day's entry. For example, termIndex 3 and day 10 before the term
        ' give 12 Mod 12 = 0, which maps to 12.
        If day < CalendarTables.TermDay Then
            resultIndex = (termIndex + day - 1) Mod 12
        End If
        If resultIndex = 0 Then resultIndex = 12
        If day >= CalendarTables.TermDay Then
            resultIndex = (termIndex + day - 1 - 1) Mod 12
        End If
        If resultIndex = 0 Then resultIndex = 12
        CalendarTables.DayOfficer = CalendarTables.OfficerNames(resultIndex)
    End Sub


    ''' <summary>
    ''' Places month and day with the same steps as ComputeMonthInfo, but in locals, so the
    ''' CalendarTables date fields stay untouched; DataValues and DataTermName are still
    ''' overwritten. The year boundary here compares only the day with the month-2 term day, so on
    ''' the term day itself the new year applies whatever the time.
    ''' </summary>
    Public Function FormatLunarDate(ByVal year As Short, ByVal month As Short, ByVal day As Short) As String

        Dim leapFlag As Short '是否闰月
        Dim termDay(3) As Short '节气日期
        Dim isLeap(3) As Boolean
        Dim borrowed As Short
        Dim afterStart As Short
        Dim beforeStart As Short
        Dim years(3) As Short '农历年号
        Dim months(3) As Short '农历月份
        Dim indexes(3) As Short '月索引号

        months(1) = month - 1
        months(2) = month
        months(3) = month + 1
        years(1) = year
        years(2) = year
        years(3) = year
        If months(1) = 0 Then
            months(1) = 12
            years(1) = years(1) - 1
        End If
        If months(3) = 13 Then
            months(3) = 1
            years(3) = years(3) + 1
        End If
        indexes(1) = MonthIndex(years(1), months(1)) '获得公历月对应的月索引号
        indexes(2) = MonthIndex(years(2), months(2))
        indexes(3) = MonthIndex(years(3), months(3))
        '获得公历月对应的月索引号完毕
        Call ParseDataLine(indexes(1)) '关键代码。取得农历XXXX年的数据

        termDay(0) = DataValues(3)

        Dim prevMonthDays As Short
        prevMonthDays = DataValues(11) '上月大小日数
        If DataValues(13) = 1 Then isLeap(0) = True Else isLeap(0) = False


        Call ParseDataLine(indexes(2))  '关键代码。取得农历XXXX年的数据
        termDay(1) = DataValues(3)
        Dim startMonth As Short
        startMonth = DataValues(4)   '起始月份
        Dim startOffset As Short
        startOffset = DataValues(5)
        Dim monthDays As Short
        monthDays = DataValues(11)  '月大小日数
        Dim altMonthDays As Short
        altMonthDays = DataValues(12)
        If DataValues(13) = 1 Then isLeap(1) = True Else isLeap(1) = False

        Call ParseDataLine(indexes(3))
        termDay(2) = DataValues(3)
        If DataValues(13) = 1 Then isLeap(2) = True Else isLeap(2) = False
        Dim lunarYear As Short
        If month > 2 Or (month = 2 And day >= termDay(1)) Then lunarYear = year : afterStart = 1
        If month < 2 Or (month = 2 And day < termDay(1)) Then lunarYear = year - 1 : beforeStart = 1
        Dim dayOffset As Short
        dayOffset = day - termDay(1)
        Dim dayNumber As Short
        ' After the borrowing and overflow adjustments, dayNumber is used directly as the index
        ' into LunarDayNames.
        dayNumber = startOffset + dayOffset
        Dim lunarMonth As Short
        ''' 开始进行月大小。并开始排月
        If dayNumber <= 0 And altMonthDays <> 0 And isLeap(0) = False Then
            lunarMonth = startMonth - 1
            dayNumber = altMonthDays + dayNumber
            borrowed = 1
        End If
        If dayNumber <= 0 And altMonthDays <> 0 And isLeap(0) = True Then
            lunarMonth = startMonth - 1
            dayNumber = altMonthDays + dayNumber
            borrowed = 1
            leapFlag = 1
        End If
        If dayNumber <= 0 And altMonthDays = 0 And isLeap(0) = False Then
            lunarMonth = startMonth - 1
            dayNumber = prevMonthDays + dayNumber
            borrowed = 1
        End If
        If dayNumber <= 0 And altMonthDays = 0 And isLeap(0) = True Then
            lunarMonth = startMonth - 1
            dayNumber = prevMonthDays + dayNumber
            borrowed = 1
            leapFlag = 1
        End If
        If lunarMonth = 0 Then lunarMonth = 12
        ''大小月排序
        If dayNumber > 0 And dayNumber <= monthDays And borrowed = 0 And isLeap(1) = False Then lunarMonth = startMonth
        If dayNumber > 0 And dayNumber <= monthDays And borrowed = 0 And isLeap(1) = True Then lunarMonth = startMonth : leapFlag = 1
        If dayNumber > 0 And dayNumber > monthDays And borrowed = 0 And isLeap(2) = False Then lunarMonth = startMonth + 1 : dayNumber = dayNumber - monthDays
        If dayNumber > 0 And dayNumber > monthDays And borrowed = 0 And isLeap(2) = True Then lunarMonth = startMonth : dayNumber = dayNumber - monthDays : leapFlag = 1
        If lunarMonth > 12 Then lunarMonth = lunarMonth - 12
        If afterStart = 1 And lunarMonth = 12 And month = 2 Then lunarYear = year - 1 '如果是腊月，则年必须减1
        If beforeStart = 1 And lunarMonth = 1 Then lunarYear = lunarYear + 1 '上年腊月之后农历年加1

        ' FormattedLunarDay is kept after the call as the day number of the last formatted date.
        FormattedLunarDay = dayNumber

        ' leapFlag is set when borrowing from a leap previous month, and also when the current row
        ' is leap or the overflow lands in a leap next month.
        If leapFlag = 1 Then
            FormatLunarDate = lunarYear.ToString & "年闰" & CalendarTables.LunarMonthNames(lunarMonth) & "月" & CalendarTables.LunarDayNames(dayNumber)
        Else
            FormatLunarDate = lunarYear.ToString & "年" & CalendarTables.LunarMonthNames(lunarMonth) & "月" & CalendarTables.LunarDayNames(dayNumber)
        End If
    End Function

    ''' <summary>
    ''' Sets the month's first-day mansion, then counts forward by the day of month through a cycle
    ''' of 28. The number is stored in AlmanacRules.DayMansion, and the function also returns the
    ''' mansion's name.
    ''' </summary>
    Public Function GetLunarMansion(ByVal year As Short, ByVal month As Short, ByVal day As Short) As String '计算星宿
        CalendarTables.SetFirstDayMansion(year, month)
        ' FirstDayMansion is read only after SetFirstDayMansion has been called for this year and
        ' month. A remainder of 0 maps to mansion 28.
        AlmanacRules.DayMansion = (CalendarTables.FirstDayMansion + day - 1) Mod 28
        If AlmanacRules.DayMansion = 0 Then AlmanacRules.DayMansion = 28
        ' For example, FirstDayMansion 27 and day 3 give 29 Mod 28 = 1.
        GetLunarMansion = CalendarTables.MansionNames(AlmanacRules.DayMansion)
    End Function

    ''' <summary>
    ''' Counts months with January 1882 as 1, and DataLines is indexed by this value. March 1984
    ''' gives 102 * 12 + 3 = 1227, and December 1881 gives 0. All the arithmetic is Short, so the
    ''' result must stay within that range.
    ''' </summary>
    Public Function MonthIndex(ByVal year As Short, ByVal month As Short) As Short '返回月索引值
        MonthIndex = (year - 1882) * 12 + month
    End Function

    ''' <summary>
    ''' After Trim removes outer spaces, every single space starts a new field, so fields must be
    ''' separated by exactly one space. parts holds fields 1 to 14, so a line may contain at most 13
    ''' spaces. Fields 1 to 13 go into DataValues and field 14 into DataTermName, and any field
    ''' missing from the line stays Nothing.
    ''' </summary>
    Public Sub ParseDataLine(ByVal index As Short) '分割数据行
        Dim parts(14) As String
        Dim line As String
        line = Trim(DataLines(index)) '目标数据行
        Dim partIndex As Short
        partIndex = 1
        Dim i As Short
        For i = 1 To Len(line)
            If Mid(line, i, 1) <> " " Then parts(partIndex) = parts(partIndex) & Mid(line, i, 1)
            If Mid(line, i, 1) = " " Then partIndex = partIndex + 1
        Next
        For i = 1 To 13
            DataValues(i) = parts(i)
        Next
        DataTermName = parts(14) '节气名称
    End Sub
End Module
