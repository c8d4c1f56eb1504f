' Decides, from a day's month, sixty-cycle pillar, build status, stem, branch or day number, which
' activity terms a day suits or must avoid. Each matching rule appends a fixed space-terminated
' run of terms to Activities or AvoidActivities, so the result depends on every rule the caller
' runs. Because nothing is removed or deduplicated, a term such as 出行 can appear several times, or
' in both lists at once. ApplyRenovationRules also sets AlmanacStars.FireStarDay, and
' AddSuitableForSchool reads AlmanacStars.FourFallenMain, so that flag must be set before it runs.
Partial Module AlmanacRules
    ''' <summary>
    ''' Eight term-day positions, each read only by AddSeasonalAvoidances, and only for its matching
    ''' month. A field left at its default of 0 is compared as -1.
    ''' </summary>
    Public SpringStartDay As Short, SpringEquinoxDay As Short, SummerStartDay As Short, SummerSolsticeDay As Short, AutumnStartDay As Short, AutumnEquinoxDay As Short, WinterStartDay As Short, WinterSolsticeDay As Short
    ''' <summary>
    ''' Only SetConflictsByMonth writes this array, at indices 1 to 12. It must be sized to at least
    ''' 13 elements first, or that sub throws an index error.
    ''' </summary>
    Public DayConflicts() As String
    ''' <summary>
    ''' Each pillar group pairs one branch with its five stems, and each group has its own month
    ''' list. No group uses 寅, so a 寅 day never matches. For example, 甲子 in month 3 appends the nine
    ''' terms, but in month 2 it appends nothing, because 2 is not in that group's list.
    ''' </summary>
    Public Sub AddSuitableForMonthPillar(ByRef month As Short, ByRef dayPillar As String)
        If ((dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "戊子" Or dayPillar = "庚子" Or dayPillar = "壬子") And (month = 1 Or month = 3 Or month = 4 Or month = 6 Or month = 7 Or month = 9 Or month = 10 Or month = 11 Or month = 12)) Or ((dayPillar = "乙丑" Or dayPillar = "丁丑" Or dayPillar = "己丑" Or dayPillar = "辛丑" Or dayPillar = "癸丑") And (month = 2 Or month = 4 Or month = 5 Or month = 7 Or month = 9)) Or ((dayPillar = "乙卯" Or dayPillar = "丁卯" Or dayPillar = "己卯" Or dayPillar = "辛卯" Or dayPillar = "癸卯") And (month = 1 Or month = 4 Or month = 6 Or month = 7 Or month = 9 Or month = 10 Or month = 11)) Or ((dayPillar = "甲辰" Or dayPillar = "丙辰" Or dayPillar = "戊辰" Or dayPillar = "庚辰" Or dayPillar = "壬辰") And (month = 1 Or month = 4 Or month = 6 Or month = 7 Or month = 8 Or month = 9)) Or ((dayPillar = "乙巳" Or dayPillar = "丁巳" Or dayPillar = "己巳" Or dayPillar = "辛巳" Or dayPillar = "癸巳") And (month = 2 Or month = 3 Or month = 6 Or month = 8 Or month = 9 Or month = 11 Or month = 12)) Or ((dayPillar = "甲午" Or dayPillar = "丙午" Or dayPillar = "戊午" Or dayPillar = "庚午" Or dayPillar = "壬午") And (month = 1 Or month = 3 Or month = 4 Or month = 7 Or month = 8 Or month = 10 Or month = 12)) Or ((dayPillar = "乙未" Or dayPillar = "丁未" Or dayPillar = "己未" Or dayPillar = "辛未" Or dayPillar = "癸未") And (month = 1 Or month = 3 Or month = 4 Or month = 8 Or month = 9 Or month = 10 Or month = 11)) Or ((dayPillar = "甲申" Or dayPillar = "丙申" Or dayPillar = "戊申" Or dayPillar = "庚申" Or dayPillar = "壬申") And (month = 2 Or month = 3 Or month = 6 Or month = 7 Or month = 12)) Or ((dayPillar = "乙酉" Or dayPillar = "丁酉" Or dayPillar = "己酉" Or dayPillar = "辛酉" Or dayPillar = "癸酉") And (month = 2 Or month = 3 Or month = 6 Or month = 8)) Or ((dayPillar = "甲戌" Or dayPillar = "丙戌" Or dayPillar = "戊戌" Or dayPillar = "庚戌" Or dayPillar = "壬戌") And (month = 2 Or month = 4 Or month = 5 Or month = 7 Or month = 8 Or month = 11)) Or ((dayPillar = "乙亥" Or dayPillar = "丁亥" Or dayPillar = "己亥" Or dayPillar = "辛亥" Or dayPillar = "癸亥") And (month = 2 Or month = 7 Or month = 8 Or month = 10 Or month = 11)) Then Activities &= "上官 赴任 出行 交易 开市 修造 安门 嫁娶 安葬 "
    End Sub
    ''' <summary>
    ''' Months are grouped by their remainder mod 3: 1/4/7/10, 2/5/8/11 and 3/6/9/12. Each group has
    ''' its own pillar list. A match appends to AvoidActivities and raises FireStarDay. This sub
    ''' never lowers that flag, so it has to be reset elsewhere between days.
    ''' </summary>
    Public Sub ApplyRenovationRules(ByRef month As Short, ByRef dayPillar As String)
        If ((month = 1 Or month = 4 Or month = 7 Or month = 10) And (dayPillar = "甲戌" Or dayPillar = "癸未" Or dayPillar = "壬辰" Or dayPillar = "辛丑" Or dayPillar = "乙丑" Or dayPillar = "庚戌" Or dayPillar = "己未")) Or ((month = 2 Or month = 5 Or month = 8 Or month = 11) And (dayPillar = "甲子" Or dayPillar = "癸酉" Or dayPillar = "壬午" Or dayPillar = "辛卯" Or dayPillar = "己酉" Or dayPillar = "庚子" Or dayPillar = "戊午")) Or ((month = 3 Or month = 6 Or month = 9 Or month = 12) And (dayPillar = "壬申" Or dayPillar = "辛巳" Or dayPillar = "庚寅" Or dayPillar = "己亥" Or dayPillar = "戊申" Or dayPillar = "丁巳")) Then
            AvoidActivities &= "修造 修灶 裁衣 "
            AlmanacStars.FireStarDay = True
        End If
    End Sub
    ''' <summary>
    ''' This rule fires only when the build status is one of four values and the pillar is one of
    ''' nine. It adds only avoidances.
    ''' </summary>
    Public Sub AddAvoidForBuildStatus(ByRef buildStatus As String, ByRef dayPillar As String)
        If (buildStatus = "建" Or buildStatus = "破" Or buildStatus = "平" Or buildStatus = "收") And (dayPillar = "乙酉" Or dayPillar = "癸巳" Or dayPillar = "甲午" Or dayPillar = "辛丑" Or dayPillar = "壬寅" Or dayPillar = "己酉" Or dayPillar = "庚戌" Or dayPillar = "丁巳" Or dayPillar = "戊午") Then AvoidActivities &= "上官 出行 修造 动土 交易 "
    End Sub
    ''' <summary>
    ''' Six build statuses block the rule outright; any other status, with one of the listed
    ''' pillars, adds the appointment terms. A status string outside all twelve known values also
    ''' passes the status test.
    ''' </summary>
    Public Sub AddSuitableForAppointment(ByRef buildStatus As String, ByRef dayPillar As String)
        If buildStatus <> "建" And buildStatus <> "破" And buildStatus <> "平" And buildStatus <> "收" And buildStatus <> "满" And buildStatus <> "闭" And (dayPillar = "甲子" Or dayPillar = "丙寅" Or dayPillar = "丁卯" Or dayPillar = "戊辰" Or dayPillar = "己巳" Or dayPillar = "庚午" Or dayPillar = "乙亥" Or dayPillar = "丙子" Or dayPillar = "己卯" Or dayPillar = "壬午" Or dayPillar = "乙酉" Or dayPillar = "丙戌" Or dayPillar = "戊子" Or dayPillar = "癸巳" Or dayPillar = "己亥" Or dayPillar = "庚子" Or dayPillar = "丙午" Or dayPillar = "戊申" Or dayPillar = "庚戌" Or dayPillar = "辛亥" Or dayPillar = "壬子") Then Activities &= "上官 赴任 "
    End Sub
    ''' <summary>
    ''' Each month has its own short pillar list, and a month outside 1 to 12 matches nothing. The
    ''' same pillar can qualify in several months; 甲子, for instance, counts in months 4, 5, 11 and
    ''' 12.
    ''' </summary>
    Public Sub AddSuitableForExams(ByRef month As Short, ByRef dayPillar As String)
        If (month = 1 And (dayPillar = "乙丑" Or dayPillar = "辛未" Or dayPillar = "乙未" Or dayPillar = "丁酉")) Or (month = 2 And (dayPillar = "丙寅" Or dayPillar = "乙卯" Or dayPillar = "辛卯" Or dayPillar = "壬寅" Or dayPillar = "癸卯" Or dayPillar = "丙申" Or dayPillar = "丁巳")) Or (month = 3 And (dayPillar = "癸酉" Or dayPillar = "庚辰" Or dayPillar = "丁酉" Or dayPillar = "己酉")) Or (month = 4 And (dayPillar = "庚辰" Or dayPillar = "甲辰" Or dayPillar = "壬辰" Or dayPillar = "甲子" Or dayPillar = "庚子")) Or (month = 5 And (dayPillar = "甲申" Or dayPillar = "庚辰" Or dayPillar = "甲子" Or dayPillar = "丁亥")) Or (month = 6 And (dayPillar = "丙寅" Or dayPillar = "庚寅" Or dayPillar = "甲寅")) Or (month = 7 And (dayPillar = "辛未" Or dayPillar = "丁未")) Or (month = 8 And (dayPillar = "丙寅" Or dayPillar = "庚寅" Or dayPillar = "癸巳" Or dayPillar = "乙巳" Or dayPillar = "丁巳")) Or (month = 9 And (dayPillar = "己巳" Or dayPillar = "癸巳" Or dayPillar = "丁酉" Or dayPillar = "己卯")) Or (month = 10 And (dayPillar = "庚辰" Or dayPillar = "庚午" Or dayPillar = "甲午" Or dayPillar = "壬辰")) Or (month = 11 And (dayPillar = "甲子" Or dayPillar = "庚子" Or dayPillar = "乙巳")) Or (month = 12 And (dayPillar = "甲申" Or dayPillar = "辛卯" Or dayPillar = "癸卯" Or dayPillar = "甲子" Or dayPillar = "庚子" Or dayPillar = "庚午")) Then Activities &= "应试 "
    End Sub
    Public Sub AddSuitableForSchool(ByRef buildStatus As String, ByRef dayPillar As String)
        ' The status and pillar tests are combined with a check that FourFallenMain is False. A
        ' day flagged by that star gets no 入学, whatever its pillar.
        If (buildStatus = "定" Or buildStatus = "成" Or buildStatus = "平" Or buildStatus = "开") And (dayPillar = "甲戌" Or dayPillar = "乙亥" Or dayPillar = "丙子" Or dayPillar = "癸未" Or dayPillar = "甲申" Or dayPillar = "丁亥" Or dayPillar = "庚寅" Or dayPillar = "辛卯" Or dayPillar = "壬辰" Or dayPillar = "乙未" Or dayPillar = "丙申" Or dayPillar = "癸卯" Or dayPillar = "甲辰" Or dayPillar = "乙巳" Or dayPillar = "丙午" Or dayPillar = "丁未" Or dayPillar = "甲寅" Or dayPillar = "乙卯" Or dayPillar = "丙辰" Or dayPillar = "庚申" Or dayPillar = "辛酉") And AlmanacStars.FourFallenMain = False Then Activities &= "入学 "
    End Sub
    ''' <summary>
    ''' The two tests are independent, so one day can land in both lists. For example, day 4 with
    ''' stem 丁 adds 剃头 to Activities and also to AvoidActivities. Days 5 and 30 are only ever
    ''' avoided.
    ''' </summary>
    Public Sub AddHaircutRules(ByRef dayNumber As Short, ByRef dayStem As String)
        If dayNumber = 4 Or dayNumber = 7 Or dayNumber = 8 Or dayNumber = 9 Or dayNumber = 11 Or dayNumber = 13 Or dayNumber = 14 Or dayNumber = 15 Or dayNumber = 16 Or dayNumber = 19 Or dayNumber = 22 Or dayNumber = 23 Or dayNumber = 25 Or dayNumber = 26 Or dayNumber = 29 Then Activities &= "剃头 "
        If dayNumber = 5 Or dayNumber = 30 Or dayStem = "丁" Then AvoidActivities &= "剃头 "
    End Sub
    Public Sub AddTravelByBranch(ByRef month As Short, ByRef dayBranch As String)
        ' The branch list depends on the month, and months 6 and 12 each allow a single branch.
        ' The 出行 added here can duplicate the one added by AddSuitableForMonthPillar or
        ' AddTravelByDayAndBranch.
        If (month = 1 And (dayBranch = "子" Or dayBranch = "午")) Or (month = 2 And (dayBranch = "申" Or dayBranch = "丑" Or dayBranch = "辰")) Or (month = 3 And (dayBranch = "寅" Or dayBranch = "卯")) Or (month = 4 And (dayBranch = "子" Or dayBranch = "卯")) Or (month = 5 And (dayBranch = "寅" Or dayBranch = "申" Or dayBranch = "午")) Or (month = 6 And dayBranch = "未") Or (month = 7 And (dayBranch = "申" Or dayBranch = "子")) Or (month = 8 And (dayBranch = "未" Or dayBranch = "申" Or dayBranch = "酉" Or dayBranch = "亥")) Or (month = 9 And (dayBranch = "未" Or dayBranch = "午")) Or (month = 10 And (dayBranch = "子" Or dayBranch = "亥" Or dayBranch = "酉")) Or (month = 11 And (dayBranch = "子" Or dayBranch = "寅")) Or (month = 12 And dayBranch = "亥") Then Activities &= "出行 "
    End Sub
    ''' <summary>
    ''' Each stored value is compared minus one, so SpringStartDay = 10 matches position 9 in month
    ''' 2. Only months 2, 3, 5, 6, 8, 9, 11 and 12 are tested.
    ''' </summary>
    Public Sub AddSeasonalAvoidances(ByRef month As Short, ByRef position As Short)
        If ((position = SpringStartDay - 1 And month = 2) Or (position = SpringEquinoxDay - 1 And month = 3) Or (position = SummerStartDay - 1 And month = 5) Or (position = SummerSolsticeDay - 1 And month = 6) Or (position = AutumnStartDay - 1 And month = 8) Or (position = AutumnEquinoxDay - 1 And month = 9) Or (position = WinterStartDay - 1 And month = 11) Or (position = WinterSolsticeDay - 1 And month = 12)) Then AvoidActivities &= "行军 出行 上官 赴任 嫁娶 迁移 房事 "
    End Sub
    Public Sub AddTravelByDayAndBranch(ByRef dayBranch As String, ByRef buildStatus As String, ByRef dayNumber As Short)
        ' A day qualifies here by its build status or by its branch, either one being enough.
        If (buildStatus = "建" Or buildStatus = "成") Or (dayBranch = "寅" Or dayBranch = "卯") Then Activities &= "出行 "
        ' This avoidance check is separate from the one above. A 寅 day numbered 7, for example,
        ' gets 出行 in both Activities and AvoidActivities.
        If (dayBranch = "酉" Or dayBranch = "申" Or dayNumber = 7 Or dayNumber = 8) Then AvoidActivities &= "出行 "
    End Sub
    Public Sub SetConflictsByMonth(ByRef month As Short)
        ' The same text goes into both slots chosen below.
        Dim conflictText As String = "行军 出行 "
        ' Each month writes exactly two indices, and a month outside 1 to 12 writes none. For
        ' example, month 3 fills indices 9 and 10. No entry is cleared, so values from an earlier
        ' call stay put unless the array is reset.
        If month = 1 Then DayConflicts(6) = conflictText : DayConflicts(12) = conflictText
        If month = 2 Then DayConflicts(5) = conflictText : DayConflicts(11) = conflictText
        If month = 3 Then DayConflicts(9) = conflictText : DayConflicts(10) = conflictText
        If month = 4 Then DayConflicts(6) = conflictText : DayConflicts(9) = conflictText
        If month = 5 Then DayConflicts(2) = conflictText : DayConflicts(4) = conflictText
        If month = 6 Then DayConflicts(1) = conflictText : DayConflicts(7) = conflictText
        If month = 7 Then DayConflicts(10) = conflictText : DayConflicts(12) = conflictText
        If month = 8 Then DayConflicts(5) = conflictText : DayConflicts(11) = conflictText
        If month = 9 Then DayConflicts(4) = conflictText : DayConflicts(10) = conflictText
        If month = 10 Then DayConflicts(5) = conflictText : DayConflicts(7) = conflictText
        If month = 11 Then DayConflicts(3) = conflictText : DayConflicts(8) = conflictText
        If month = 12 Then DayConflicts(4) = conflictText : DayConflicts(6) = conflictText
    End Sub
    ''' <summary>
    ''' Note that this sub takes the pillar first and the build status second, unlike the other
    ''' status-based rules. Only the 开 or 成 statuses, combined with one of six pillars, append the
    ''' trade terms.
    ''' </summary>
    Public Sub AddTradeSuitable(ByRef dayPillar As String, ByRef buildStatus As String)
        If (buildStatus = "开" Or buildStatus = "成") And (dayPillar = "己卯" Or dayPillar = "丙戌" Or dayPillar = "壬寅" Or dayPillar = "丁未" Or dayPillar = "己酉" Or dayPillar = "甲寅") Then Activities &= "买卖 交易 "
    End Sub
End Module
