''' <summary>
''' The name tables and the day-level computations that the form, LunarCalendar.ComputeMonthInfo
''' and the rule modules read. The month-length table and SetLunarMonthDays are the other part of
''' this module, in CalendarTables.MonthLengths.vb.
''' </summary>
Partial Module CalendarTables
    ''' <summary>
    ''' The chosen date (set by the form's ReadDateBoxes) and the clock time.
    ''' </summary>
    Public 年, 月, 日, 時, 分 As Short
    ''' <summary>
    ''' 1 year stem, 2 year branch, 3 month stem, 4 month branch, 5 day stem, 6 day branch.
    ''' </summary>
    Public 干支(6) As String
    ''' <summary>
    ''' The chosen day's lunar year, month, day and leap flag, set by ComputeMonthInfo.
    ''' </summary>
    Public LunarYear, LunarMonth, LunarDay As Short
    Public IsLeapMonth As Boolean
    ''' <summary>
    ''' The day's 建除 officer, this month's 节 and 中气 texts, and the note of ComputeMonthNote.
    ''' </summary>
    Public DayOfficer, DayNote1, DayNote2, MonthNote As String
    ''' <summary>
    ''' FirstDayMansion is the mansion number of day 1 of the month (SetFirstDayMansion), TermDay
    ''' this month's 节 day, FirstMonthStem the stem number of the 寅 month's stem in this year
    ''' (SetFirstMonthStem), ItemCount the size of the last list that RemoveDuplicates or
    ''' RemoveConflicts returned.
    ''' </summary>
    Public FirstDayMansion, TermDay, FirstMonthStem, MonthFirstWeekday, ItemCount As Short
    ''' <summary>
    ''' Set by ComputeYearStar: which half year of the day stars the date lies in, the ascending
    ''' (阳遁) or the descending (阴遁).
    ''' </summary>
    Public AscendingDayStars, DescendingDayStars As Boolean
    ''' <summary>
    ''' Slots 1 to 31 hold the pillars of the month's days after FillDayPillars, slot 0 the chosen
    ''' day's.
    ''' </summary>
    Public DayPillars(31) As String

    Public StemNames() As String = " 甲 乙 丙 丁 戊 己 庚 辛 壬 癸".Split(" "c)
    Public BranchNames() As String = " 子 丑 寅 卯 辰 巳 午 未 申 酉 戌 亥".Split(" "c)
    Public OfficerNames() As String = " 建 除 满 平 定 执 破 危 成 收 开 闭".Split(" "c)
    Public MonthTermNames() As String = " 小寒 立春 惊蛰 清明 立夏 芒种 小暑 立秋 白露 寒露 立冬 大雪".Split(" "c)
    Public MidTermNames() As String = " 大寒 雨水 春分 谷雨 小满 夏至 大暑 处暑 秋分 霜降 小雪 冬至".Split(" "c)
    Public LunarMonthNames() As String = " 正 二 三 四 五 六 七 八 九 十 十一 十二".Split(" "c)
    Public LunarDayNames() As String = (" 初一 初二 初三 初四 初五 初六 初七 初八 初九 初十 十一 十二 十三 十四 十五 十六 十七 十八 十九 二十" &
        " 廿一 廿二 廿三 廿四 廿五 廿六 廿七 廿八 廿九 三十").Split(" "c)
    Public MansionNames() As String = " 角 亢 氐 房 心 尾 箕 斗 牛 女 虚 危 室 壁 奎 娄 胃 昴 毕 觜 参 井 鬼 柳 星 张 翼 轸".Split(" "c)
    Public StarNames() As String = " 一白 二黑 三碧 四绿 五黄 六白 七赤 八白 九紫".Split(" "c)
    Public WeekdayNames() As String = " 星期日 星期一 星期二 星期三 星期四 星期五 星期六".Split(" "c)

    ''' <summary>
    ''' The pillar number 1 to 60 of a date; 1900-01-01 was 甲戌, number 11.
    ''' </summary>
    Public Function PillarNumber(ByVal day As Date) As Short
        Return (DateDiff(DateInterval.Day, #1/1/1900#, day) Mod 60 + 70) Mod 60 + 1
    End Function

    ''' <summary>
    ''' The mansion number 1 to 28 of a date; 1900-01-01 was 心, number 5.
    ''' </summary>
    Private Function MansionNumber(ByVal day As Date) As Short
        Return (DateDiff(DateInterval.Day, #1/1/1900#, day) Mod 28 + 32) Mod 28 + 1
    End Function

    ''' <summary>
    ''' Fills DayPillars for the month, DayPillars(0) for the chosen day 日, MonthFirstWeekday
    ''' (1 Sunday to 7 Saturday) and, through SetFirstDayMansion, FirstDayMansion.
    ''' </summary>
    Public Sub FillDayPillars(ByVal year As Short, ByVal month As Short)
        For k As Short = 1 To Date.DaysInMonth(year, month)
            DayPillars(k) = AlmanacTaboos.GanzhiNames(PillarNumber(DateSerial(year, month, k)))
        Next
        DayPillars(0) = DayPillars(日)
        MonthFirstWeekday = Weekday(DateSerial(year, month, 1))
        SetFirstDayMansion(year, month)
    End Sub

    Public Sub SetFirstDayMansion(ByVal year As Short, ByVal month As Short)
        FirstDayMansion = MansionNumber(DateSerial(year, month, 1))
    End Sub

    ''' <summary>
    ''' True where the two branches harm each other (六害).
    ''' </summary>
    Public Function IsHarmingPair(ByVal branch1 As String, ByVal branch2 As String) As Boolean
        Dim n1 As Short = Array.IndexOf(BranchNames, branch1), n2 As Short = Array.IndexOf(BranchNames, branch2)
        Return n1 > 0 And n2 > 0 And (n1 + n2) Mod 12 = 9
    End Function

    ''' <summary>
    ''' True where the two branches clash (六冲).
    ''' </summary>
    Public Function IsClashingPair(ByVal branch1 As String, ByVal branch2 As String) As Boolean
        Dim n1 As Short = Array.IndexOf(BranchNames, branch1), n2 As Short = Array.IndexOf(BranchNames, branch2)
        Return n1 > 0 And n2 > 0 And Math.Abs(n1 - n2) = 6
    End Function

    ''' <summary>
    ''' "阳" for the odd stems 甲 丙 戊 庚 壬, "阴" for the even ones, "" for anything else.
    ''' </summary>
    Public Function StemPolarity(ByVal stem As String) As String
        Dim n As Short = Array.IndexOf(StemNames, stem)
        If n < 1 Then Return ""
        Return IIf(n Mod 2 = 1, "阳", "阴")
    End Function

    ''' <summary>
    ''' Sets FirstMonthStem to the stem number of the 寅 month's stem in a year of this stem (甲 and 己
    ''' give 丙).
    ''' </summary>
    Public Sub SetFirstMonthStem(ByVal yearStem As String)
        FirstMonthStem = (2 * Array.IndexOf(StemNames, yearStem) + 1) Mod 10
    End Sub

    ''' <summary>
    ''' The officer number (1 建 to 12 闭) of day 1 of the month whose 节 is termName: day 1 lies in
    ''' the solar month before that 节. Reads DayPillars(1), so FillDayPillars must have run for the
    ''' month.
    ''' </summary>
    Public Function FirstDayOfficer(ByVal termName As String) As Short
        Dim monthBranch As Short = Array.IndexOf(MonthTermNames, termName)
        Dim dayBranch As Short = Array.IndexOf(BranchNames, Mid(DayPillars(1), 2, 1))
        Return (dayBranch - monthBranch + 12) Mod 12 + 1
    End Function

    ''' <summary>
    ''' Drops repeated items of a space-separated list, keeping the first, and sets ItemCount.
    ''' </summary>
    Public Function RemoveDuplicates(ByVal list As String) As String
        Return RemoveConflicts("", list)
    End Function

    ''' <summary>
    ''' The items of the space-separated list suitable that are not in avoid, each once, and
    ''' ItemCount set to their number.
    ''' </summary>
    Public Function RemoveConflicts(ByVal avoid As String, ByVal suitable As String) As String
        Dim excluded() As String = Split(avoid, " ")
        Dim kept As New List(Of String)
        For Each item As String In Split(suitable, " ")
            If item <> "" And Array.IndexOf(excluded, item) < 0 And Not kept.Contains(item) Then kept.Add(item)
        Next
        ItemCount = kept.Count
        Return String.Join(" ", kept)
    End Function

    Public Function GetZodiacAnimal(ByVal branch As String) As String
        Return Mid("鼠牛虎兔龙蛇马羊猴鸡狗猪", Array.IndexOf(BranchNames, branch), 1)
    End Function

    Public Function GetClashBranch(ByVal branch As String) As String
        Return BranchNames((Array.IndexOf(BranchNames, branch) + 5) Mod 12 + 1)
    End Function

    ''' <summary>
    ''' Fills AlmanacRules.LunarMonthPillars(1 to 30) with the pillars of the days of the lunar
    ''' month that holds the chosen day (day 30 stays empty in a 29-day month), and
    ''' AlmanacRules.MonthMansion with the mansion of its first day.
    ''' </summary>
    Public Sub UpdateLunarInfo(ByVal lunarYear As Short, ByVal lunarMonth As Short)
        Dim first As Date = DateSerial(年, 月, 日).AddDays(1 - LunarDay)
        SetLunarMonthDays(lunarYear, lunarMonth, IsLeapMonth)
        ReDim AlmanacRules.LunarMonthPillars(30)
        For k As Short = 1 To AlmanacRules.LunarMonthDays
            AlmanacRules.LunarMonthPillars(k) = AlmanacTaboos.GanzhiNames(PillarNumber(first.AddDays(k - 1)))
        Next
        AlmanacRules.MonthMansion = MansionNumber(first)
    End Sub

    ''' <summary>
    ''' The year's star (一白 in 2026, one less each year) into AlmanacRules.YearStar, the year
    ''' changing on the day of 立春, and which half year of the day stars the date lies in.
    ''' </summary>
    Public Sub ComputeYearStar(ByVal year As Short, ByVal month As Short, ByVal day As Short)
        Dim today As Date = DateSerial(year, month, day)
        LunarCalendar.ParseDataLine(LunarCalendar.MonthIndex(year, 2))
        If month < 2 Or (month = 2 And day < LunarCalendar.DataValues(3)) Then year -= 1
        AlmanacRules.YearStar = (11 - year Mod 9) Mod 9
        If AlmanacRules.YearStar = 0 Then AlmanacRules.YearStar = 9
        AscendingDayStars = StarPeriodStart(12, today) > StarPeriodStart(6, today)
        DescendingDayStars = Not AscendingDayStars
    End Sub

    ''' <summary>
    ''' The month's star into AlmanacRules.MonthStar: the 寅 month of a 子午卯酉 year is 八白, of a
    ''' 辰戌丑未 year 五黄, of a 寅申巳亥 year 二黑, one less each month after.
    ''' </summary>
    Public Sub ComputeMonthStar(ByVal yearBranch As String, ByVal monthBranch As String)
        Dim start As Short = Choose(Array.IndexOf(BranchNames, yearBranch) Mod 3 + 1, 2, 8, 5)
        Dim months As Short = (Array.IndexOf(BranchNames, monthBranch) + 9) Mod 12
        AlmanacRules.MonthStar = (start - 1 - months + 18) Mod 9 + 1
    End Sub

    ''' <summary>
    ''' The 甲子 day nearest the 中气 of the Gregorian month termMonth (6 夏至, 12 冬至) in the latest
    ''' year where that day is not after the given date.
    ''' </summary>
    Private Function StarPeriodStart(ByVal termMonth As Short, ByVal day As Date) As Date
        Dim year As Short = day.Year
        Do
            LunarCalendar.ParseDataLine(LunarCalendar.MonthIndex(year, termMonth))
            Dim term As Date = DateSerial(year, termMonth, LunarCalendar.DataValues(8))
            Dim n As Short = PillarNumber(term) - 1
            StarPeriodStart = term.AddDays(IIf(n > 29, 60 - n, -n))
            year -= 1
        Loop While StarPeriodStart > day
    End Function

    ''' <summary>
    ''' The day's star in the ascending half year: 一白 on the 甲子 day nearest 冬至, one more each
    ''' day.
    ''' </summary>
    Public Sub ComputeAscendingDayStar(ByVal dayPillar As String, ByVal month As Short, ByVal day As Short)
        AlmanacRules.DayStar = DaysSinceStarStart(12, dayPillar, month, day) Mod 9 + 1
    End Sub

    ''' <summary>
    ''' The day's star in the descending half year: 九紫 on the 甲子 day nearest 夏至, one less each
    ''' day.
    ''' </summary>
    Public Sub ComputeDescendingDayStar(ByVal dayPillar As String, ByVal month As Short, ByVal day As Short)
        AlmanacRules.DayStar = 9 - DaysSinceStarStart(6, dayPillar, month, day) Mod 9
    End Sub

    ''' <summary>
    ''' The days since the half year's 甲子 day: its whole 60-day cycles plus the pillar's place.
    ''' </summary>
    Private Function DaysSinceStarStart(ByVal termMonth As Short, ByVal dayPillar As String, ByVal month As Short, ByVal day As Short) As Integer
        Dim cycles As Integer = DateDiff(DateInterval.Day, StarPeriodStart(termMonth, DateSerial(年, month, day)), DateSerial(年, month, day)) \ 60
        Return cycles * 60 + AlmanacTaboos.GanzhiIndex(dayPillar) - 1
    End Function

    ''' <summary>
    ''' The stars of the day's first two hours, 子 and 丑, e.g. "子七 丑八". From 冬至 to 夏至 they
    ''' ascend from 一白 (子午卯酉 days), 四绿 (辰戌丑未) or 七赤 (寅申巳亥); otherwise they descend
    ''' from 九紫, 六白 or 三碧.
    ''' </summary>
    Public Function GetDayBranchNote(ByVal dayBranch As String, ByVal month As Short, ByVal day As Short) As String
        LunarCalendar.ParseDataLine(LunarCalendar.MonthIndex(年, month))
        Dim ascending As Boolean = month < 6 Or (month = 6 And day < LunarCalendar.DataValues(8)) Or (month = 12 And day >= LunarCalendar.DataValues(8))
        Dim group As Short = (Array.IndexOf(BranchNames, dayBranch) - 1) Mod 3
        Dim first As Short = IIf(ascending, 1 + 3 * group, 9 - 3 * group)
        Dim second As Short = IIf(ascending, first Mod 9 + 1, (first + 7) Mod 9 + 1)
        Return "子" & Left(StarNames(first), 1) & " 丑" & Left(StarNames(second), 1)
    End Function

    ''' <summary>
    ''' The month's note: where 天德, 月德 and their 合 fall in this lunar month (the rules that
    ''' AlmanacStars.BuildStarNotes applies to the day), and the Gregorian month's two terms.
    ''' </summary>
    Public Sub ComputeMonthNote(ByVal month As Short, ByVal lunarMonth As Short)
        Dim virtue, moonVirtue, virtueCombination, moonCombination As String
        virtue = "" : moonVirtue = "" : virtueCombination = "" : moonCombination = ""
        For Each sign As String In StemNames.Concat(BranchNames)
            If AlmanacStars.IsNumberedStemA(lunarMonth, sign) Then virtue &= sign
            If AlmanacStars.IsTriadicStem(lunarMonth, sign) Then moonVirtue &= sign
            If AlmanacStars.IsNumberedStemB(lunarMonth, sign) Then virtueCombination &= sign
            If AlmanacStars.IsTriadicStemB(lunarMonth, sign) Then moonCombination &= sign
        Next
        MonthNote = "农历" & LunarMonthNames(lunarMonth) & "月：" & vbCrLf & "天德在" & virtue & "，月德在" & moonVirtue & "；" & vbCrLf &
            "天德合在" & virtueCombination & "，月德合在" & moonCombination & "。" & vbCrLf & "本月节气：" & MonthTermNames(month) & "、" & MidTermNames(month) & "。"
    End Sub
End Module
