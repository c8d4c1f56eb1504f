''' <summary>
''' The day's almanac for fixed dates, through the modules behind the licence check.
''' </summary>
Public Class CalendarTests

    <Fact>
    Public Sub Day20261215AgreesWithAnIndependentCalendar()
        ComputeDay(2026, 12, 15)
        Assert.Equal("十一月初七", CalendarTables.LunarMonthNames(CalendarTables.LunarMonth) & "月" & CalendarTables.LunarDayNames(CalendarTables.LunarDay))
        Assert.False(CalendarTables.IsLeapMonth)
        ' Elements 1 to 4 of 干支 give the year and month pillars, and DayPillars(0) gives the day
        ' pillar.
        Assert.Equal("丙午庚子癸亥", String.Join("", CalendarTables.干支.Skip(1).Take(4)) & CalendarTables.DayPillars(0))
        Assert.Equal("闭", CalendarTables.DayOfficer)
        Assert.Equal("尾", LunarCalendar.GetLunarMansion(2026, 12, 15))
        Assert.Equal("蛇", CalendarTables.GetZodiacAnimal(CalendarTables.GetClashBranch("亥")))
        Assert.Equal("节气:大雪7日10:52", CalendarTables.DayNote1)
        Assert.Equal(" 中气:冬至22日4:50", CalendarTables.DayNote2)
        CalendarTables.ComputeYearStar(2026, 12, 15)
        CalendarTables.ComputeMonthStar("午", "子")
        ' 2026-12-15 falls before 冬至 (12-22), so only the descending day-star rule applies.
        Assert.True(CalendarTables.DescendingDayStars And Not CalendarTables.AscendingDayStars)
        CalendarTables.ComputeDescendingDayStar("癸亥", 12, 15)
        ' The three stars come out as {1, 7, 1}.
        Assert.Equal({1, 7, 1}, {AlmanacRules.YearStar, AlmanacRules.MonthStar, AlmanacRules.DayStar})
    End Sub

    <Fact>
    Public Sub LeapMonthsAndTheLunarNewYear()
        ComputeDay(2025, 8, 5)
        ' 2025-08-05 lies in the leap sixth month, which has 29 days. 2025-08-23 is day 1 of the
        ' seventh month and is not leap.
        Assert.True(CalendarTables.IsLeapMonth)
        Assert.Equal({6, 12}, {CalendarTables.LunarMonth, CalendarTables.LunarDay})
        Assert.Equal("乙巳癸未丙午", String.Join("", CalendarTables.干支.Skip(1).Take(4)) & CalendarTables.DayPillars(0))
        Assert.Equal(29, AlmanacRules.LunarMonthDays)
        Assert.Equal("2025年闰六月十二", LunarCalendar.FormatLunarDate(2025, 8, 5))
        ComputeDay(2025, 8, 23)
        Assert.False(CalendarTables.IsLeapMonth)
        Assert.Equal({7, 1}, {CalendarTables.LunarMonth, CalendarTables.LunarDay})
        ' 2023-01-22, the lunar new year, comes before 立春: a new lunar year in the old pillar year.
        ComputeDay(2023, 1, 22)
        ' The lunar year is already 2023, while the pillar year is still 壬寅.
        Assert.Equal({2023, 1, 1}, {CalendarTables.LunarYear, CalendarTables.LunarMonth, CalendarTables.LunarDay})
        Assert.Equal("壬寅", CalendarTables.干支(1) & CalendarTables.干支(2))
    End Sub

    <Fact>
    Public Sub YearAndMonthPillarsChangeAtTheMinuteOf立春()
        ComputeDay(2026, 2, 4, 4, 1)
        ' At 04:01 the old pillars 乙巳己丑 hold, and one minute later they are 丙午庚寅. LunarYear stays
        ' 2025 because the lunar new year has not yet come.
        Assert.Equal("乙巳己丑", String.Join("", CalendarTables.干支.Skip(1).Take(4)))
        Assert.Equal(2025, CalendarTables.LunarYear)
        ComputeDay(2026, 2, 4, 4, 2)
        Assert.Equal("丙午庚寅", String.Join("", CalendarTables.干支.Skip(1).Take(4)))
        Assert.Equal({2025, 12, 17}, {CalendarTables.LunarYear, CalendarTables.LunarMonth, CalendarTables.LunarDay})
        Assert.Equal("危", CalendarTables.DayOfficer)
    End Sub

    <Fact>
    Public Sub DayAndHourStarsRiseFrom冬至AndFallFrom夏至()
        ComputeDay(2026, 12, 16)
        CalendarTables.ComputeYearStar(2026, 12, 16)
        Assert.True(CalendarTables.AscendingDayStars And Not CalendarTables.DescendingDayStars)
        CalendarTables.ComputeAscendingDayStar("甲子", 12, 16)
        Assert.Equal(1, AlmanacRules.DayStar)
        ' The star call takes only a month and a day, so the year is read from the shared 年 field,
        ' which is set before each call and put back to 2026 afterwards.
        CalendarTables.年 = 2027
        CalendarTables.ComputeAscendingDayStar("甲子", 2, 14)
        Assert.Equal(7, AlmanacRules.DayStar)
        ' 1882's 冬至 甲子 falls on 1883-01-20, so 1883-01-01 is the 221st day of the falling half.
        CalendarTables.年 = 1883
        CalendarTables.ComputeYearStar(1883, 1, 1)
        Assert.True(CalendarTables.DescendingDayStars)
        CalendarTables.ComputeDescendingDayStar("乙巳", 1, 1)
        Assert.Equal(4, AlmanacRules.DayStar)
        CalendarTables.年 = 2026
        ' The notes change at 冬至 (12-22) and at 夏至 (6-21): 子三 becomes 子一, and 子四 becomes 子六.
        Assert.Equal("子三 丑二", CalendarTables.GetDayBranchNote("亥", 12, 15))
        Assert.Equal("子一 丑二", CalendarTables.GetDayBranchNote("子", 12, 22))
        Assert.Equal("子四 丑五", CalendarTables.GetDayBranchNote("未", 6, 20))
        Assert.Equal("子六 丑五", CalendarTables.GetDayBranchNote("未", 6, 21))
    End Sub

    <Fact>
    Public Sub RatingCountsEachItemOnceAndDropsSuitableItemsThatAreAvoided()
        Dim avoid As String = CalendarTables.RemoveDuplicates("出行 嫁娶 出行 ")
        ' The duplicate 出行 is dropped, the trailing space goes, and ItemCount is set to 2.
        Assert.Equal({"出行 嫁娶", "2"}, {avoid, CStr(CalendarTables.ItemCount)})
        ' 出行 is removed because it is avoided, and the second 祭祀 is removed as a duplicate. Each
        ' call resets ItemCount, so empty input gives 0.
        Assert.Equal("祭祀 安床", CalendarTables.RemoveConflicts(avoid, "出行 祭祀 祭祀 安床 "))
        Assert.Equal(2, CalendarTables.ItemCount)
        Assert.Equal("", CalendarTables.RemoveConflicts(avoid, ""))
        Assert.Equal(0, CalendarTables.ItemCount)
    End Sub

    <Fact>
    Public Sub BadDaysComeFromClashingBranches()
        ' Resetting first makes the break labels start empty, so MonthBreakLabel stays "" when no
        ' break is found.
        AlmanacRules.ResetEntries()
        Assert.True(AlmanacRules.IsYearBreak("午", "子"))
        Assert.Equal("岁破", AlmanacRules.YearBreakLabel)
        Assert.False(AlmanacRules.IsMonthBreak("子", "丑"))
        Assert.Equal("", AlmanacRules.MonthBreakLabel)
        Assert.True(CalendarTables.IsHarmingPair("丑", "午"))
        Assert.False(CalendarTables.IsHarmingPair("丑", "未"))
    End Sub
    <Fact>
    Public Sub DayEntriesOpenWithTheMonthsTravelConflictsAndResetEachDay()
        AlmanacRules.ResetEntries()
        AlmanacRules.ApplyMonthDayEntries(1, 12)
        ' Month 1, day 12 gets "行军 出行 ", while day 13 gets no entry (Nothing).
        Assert.Equal("行军 出行 ", AlmanacRules.DayEntries(12))
        AlmanacRules.ApplyMonthDayEntries(1, 13)
        Assert.Null(AlmanacRules.DayEntries(13))
        AlmanacStars.GodPresent = True
        AlmanacRules.Activities &= "祭祀 "
        ' ResetEntries clears GodPresent, Activities and the day entries together.
        AlmanacRules.ResetEntries()
        Assert.False(AlmanacStars.GodPresent)
        Assert.Equal("", AlmanacRules.Activities)
        Assert.Null(AlmanacRules.DayEntries(12))
        AlmanacRules.ApplyMonthDayEntries(2, 12)
        Assert.Null(AlmanacRules.DayEntries(12))
    End Sub

    <Fact>
    Public Sub 上兀And下兀DaysStepSixDaysFromTheMonthsFirst()
        ' In a yang year the 上兀 days of month m are the days equal to 5 - m modulo 6, in a yin
        ' year those of the yang year's month m + 3; each 下兀 day comes two days after a 上兀 day.
        For Each stem As String In {"甲", "乙"}
            For month As Short = 1 To 12
                ' VB's Mod keeps the sign, so 12 is added before the second Mod. For example, 甲 in
                ' month 12: -7 Mod 6 = -1, then (-1 + 12) Mod 6 = 5. For 甲 in month 1 the result
                ' is 4, so the 上兀 days are 4, 10, 16, 22, 28 and the 下兀 days are 6, 12, and so on.
                Dim first As Integer = ((5 - month - IIf(stem = "乙", 3, 0)) Mod 6 + 12) Mod 6
                For day As Short = 1 To 30
                    AlmanacRules.ResetEntries()
                    AlmanacRules.ApplyYinYangEntries(stem, month, day)
                    ' Joining the case into the expected string makes a failure show which stem,
                    ' month and day it was.
                    Dim expected As String = stem & month & "/" & day & (day Mod 6 = first) & (day Mod 6 = (first + 2) Mod 6)
                    Assert.Equal(expected, stem & month & "/" & day & AlmanacStars.UpWuDay & AlmanacStars.DownWuDay)
                    ' A day has an entry exactly when one of the two flags is set.
                    Assert.Equal(AlmanacStars.UpWuDay Or AlmanacStars.DownWuDay, AlmanacRules.DayEntries(day) IsNot Nothing)
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub DayListsHoldThePillarsTheirRulesName()
        AlmanacRules.ResetEntries()
        Assert.True(AlmanacRules.IsTenEvilDay("甲", 11, "丁亥"))
        Assert.False(AlmanacRules.IsTenEvilDay("己", 12, "丁亥"))
        AlmanacRules.AppendBedSettingAdvice(5, "丁未", "开", "角")
        AlmanacRules.AppendTravelNote(12, "癸酉")
        ' The three calls add to Activities in the order they are called.
        Assert.Equal("设帐 安床 出行 ", AlmanacRules.Activities)
        ' Each star group's list steps nine pillars from its month's first, one pillar earlier a month.
        Dim groups As Func(Of Short, String, Boolean)() = {Function(m, p) AlmanacStars.IsPillarFromGroupOne(m, p), Function(m, p) AlmanacStars.IsPillarFromGroupTwo(m, p), Function(m, p) AlmanacStars.IsPillarFromGroupThree(m, p)}
        For group As Integer = 0 To 2
            For month As Short = 1 To 12
                ' Mod binds tighter than minus. Group 0's first pillar is 4 in month 1, 3 in month
                ' 2 and 2 in month 3, and it is back to 4 in month 4. Its list is then 4, 13, 22,
                ' 31, 40, 49 and 58.
                Dim first As Integer = {4, 5, 8}(group) - (month - 1) Mod 3
                For n As Integer = 1 To 60
                    Assert.Equal(group & "/" & month & AlmanacTaboos.GanzhiNames(n) & (n >= first And (n - first) Mod 9 = 0), group & "/" & month & AlmanacTaboos.GanzhiNames(n) & groups(group)(month, AlmanacTaboos.GanzhiNames(n)))
                Next
            Next
        Next
    End Sub
End Class
