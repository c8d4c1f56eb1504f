' Builds a space-separated list of almanac taboo labels for one day from its year and day
' designations, its month branch, its lunar day number and its mansion. The one function splits
' the two-character year and day values into stem and branch. It then branches on the month branch
' to apply one of twelve month-specific tables, and ends with checks that ignore the month. Each
' matching rule appends its label and a trailing space, so labels come out in the order the checks
' are written and several can stack for one day. No state outside the function is read or written.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' yearGanzhi and dayGanzhi are read as a stem character followed by a branch character,
    ''' monthBranch as one branch character and mansion as one character. lunarDay is compared only
    ''' against values 1 to 30. The result is an empty string when no rule matches; otherwise each
    ''' label is followed by one space, including the last.
    ''' </summary>
    Public Function CollectDayTaboos(ByVal yearGanzhi As String, ByVal monthBranch As String, ByVal dayGanzhi As String, ByVal lunarDay As Short, ByVal mansion As String) As String
        ' Mid is 1-based, so position 2 is the branch. If dayGanzhi has fewer than two characters,
        ' Mid returns an empty string and no branch-based rule can match.
        Dim dayBranch As String = Mid(dayGanzhi, 2, 1)
        ' The first character is the stem, which is used only by the 重复 check in each month case.
        Dim dayStem As String = Mid(dayGanzhi, 1, 1)
        ' Every matching rule appends to this string, so its contents follow the order of the
        ' checks below, and it stays empty if nothing matches.
        Dim result As String = ""
        ' The year branch feeds only the 正八座 and 地空 checks inside the month cases.
        Dim yearBranch As String = Mid(yearGanzhi, 2, 1)
        Dim yearStem As String = Mid(yearGanzhi, 1, 1)
        ' At most one month case runs; the cases are listed from 寅 round to 丑. A monthBranch
        ' outside the twelve branch characters matches no case, so only the checks after End
        ' Select can add labels. Each case runs its checks in the same order: 月破, 收日, 三丧, 重复, 开日,
        ' four tiger labels, 四季八座, 正八座, then 地空.
        Select Case monthBranch
            ' Month 寅 starts the cycle, and its day-branch offsets are what each later case
            ' repeats, moved on by one branch per month.
            Case "寅"
                ' 月破 falls on the branch opposite the month branch, six steps away: 申 for 寅, and
                ' likewise 酉 for 卯, on through 未 for 丑.
                If (dayBranch = "申") Then
                    result = (result & "月破（忌用） ")
                End If
                ' 收日 falls on the branch three before the month branch in the cycle, here 亥 for 寅,
                ' and every later case keeps that gap.
                If (dayBranch = "亥") Then
                    result = (result & "收日（忌用） ")
                End If
                ' 三丧 uses the last branch of the month's three-month group: 辰 for 寅, 卯 and 辰, then
                ' 未, 戌 and 丑 for the later groups.
                If (dayBranch = "辰") Then
                    result = (result & "三丧（忌用） ")
                End If
                ' The 重复 stem is listed per month rather than derived: 甲 here and 乙 for 卯, but 戊
                ' for both 辰 and 戌, and 己 for both 未 and 丑.
                If (dayStem = "甲") Then
                    result = (result & "重复（忌用） ")
                End If
                ' 开日 sits one branch after 收日 and two before the month branch, so for month 寅 the
                ' pair is 亥 then 子.
                If (dayBranch = "子") Then
                    result = (result & "开日（忌用） ")
                End If
                ' The four tiger labels follow no shared offset across months, so each case lists
                ' its own branches. In several months a tiger branch coincides with another rule's
                ' branch, and then both labels are added.
                If (dayBranch = "卯") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "巳") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                ' 四季八座 matches a whole day designation, and each three-month group shares one
                ' value: 乙卯 for 寅 to 辰, 丙午 for 巳 to 未, 庚申 for 申 to 戌, and 辛酉 for 亥 to 丑.
                If (dayGanzhi = "乙卯") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                ' 正八座 needs both a year branch and a day designation to match. In every case the
                ' year branch is two steps behind the month branch, here 子 for month 寅.
                If ((yearBranch = "子") And (dayGanzhi = "癸酉")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' 地空 selects days by their remainder modulo 8. Number the year groups 子=0, 丑寅=1,
                ' 卯=2, 辰巳=3, 午=4, 未申=5, 酉=6, 戌亥=7, and number the months 寅=0 up to 丑=11. A day
                ' qualifies when it is congruent to 1 minus the group minus the month, modulo 8.
                ' Here month 0 with year 子 gives remainder 1, hence days 1, 9, 17 and 25.
                If ((yearBranch = "子") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                ' Remainder 0, as for 丑 or 寅 years in this month, gives 8, 16 and 24; only three
                ' days qualify because the next one would be 32.
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                ' Each year branch appears in exactly one of the eight 地空 conditions in a case, so
                ' at most one 地空 label is added per call.
                If ((yearBranch = "卯") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                ' Remainder 6 reaches 30, so this list has four days, while remainder 7 stops at
                ' 23 with three.
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                ' A lunarDay outside 1 to 30, including zero, falls in none of these lists, so no
                ' 地空 label is added for it.
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
            ' Month 卯 keeps the same kinds of rule with every branch offset moved on by one, and
            ' each 地空 remainder is one lower than in 寅.
            Case "卯"
                If (dayBranch = "酉") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "子") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "乙") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "开日（忌用） ")
                End If
                ' In this month a 子 day has already matched 收日 above, so it receives both labels.
                If (dayBranch = "子") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                ' Likewise, a 辰 day gets both 三丧 and 地中虎 in this month.
                If (dayBranch = "辰") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "申") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "亥") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "乙卯") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                ' In this month, 正八座 is added only for a 丑 year together with a 甲戌 day.
                If ((yearBranch = "丑") And (dayGanzhi = "甲戌")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Worked through the formula: month 1 with group 0 gives 1 minus 0 minus 1, which
                ' is remainder 0, so the days are 8, 16 and 24.
                If ((yearBranch = "子") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                ' Group 7 gives 1 minus 7 minus 1, which is minus 7 or remainder 1 modulo 8, hence
                ' 1, 9, 17 and 25.
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
            ' Month 辰 closes the 寅–辰 group, so 三丧 stays on 辰 and 四季八座 stays on 乙卯, while the 重复
            ' stem switches to 戊.
            Case "辰"
                If (dayBranch = "戌") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "戊") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "寅") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "卯") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                ' A 戌 day, already flagged 月破 above, also gets 黑道虎 here.
                If (dayBranch = "戌") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "子") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "乙卯") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "寅") And (dayGanzhi = "丁亥")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 2 with group 0 gives 1 minus 2, which is remainder 7, so the days are 7,
                ' 15 and 23.
                If ((yearBranch = "子") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
            ' Month 巳 opens the second group, so 三丧 moves to 未 and 四季八座 moves to 丙午.
            Case "巳"
                ' A 亥 day here also picks up the 重日 label after End Select, so 月破 and 重日 can both
                ' appear.
                If (dayBranch = "亥") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "寅") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "丙") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "卯") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                ' A 寅 day has already matched 收日 above and also gets 地中虎.
                If (dayBranch = "寅") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "子") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "丙午") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                ' The year branch 卯 is two behind 巳, following the same 正八座 pairing rule.
                If ((yearBranch = "卯") And (dayGanzhi = "甲子")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 3 with group 0 gives 1 minus 3, which is remainder 6, so the days are 6,
                ' 14, 22 and 30.
                If ((yearBranch = "子") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                ' For a 午 year, group 4 gives 1 minus 4 minus 3, which is minus 6 or remainder 2,
                ' so the days are 2, 10, 18 and 26.
                If ((yearBranch = "午") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
            ' Month 午 shifts the offsets once more, so 收日 is 卯 and 开日 is 辰.
            Case "午"
                If (dayBranch = "子") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "卯") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "丁") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "开日（忌用） ")
                End If
                ' A 卯 day has already matched 收日 above and gets 游山虎 as well.
                If (dayBranch = "卯") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "寅") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                ' Both this check and the previous one test for 寅, so a 寅 day in month 午 receives
                ' 黑道虎 and 建星虎 together.
                If (dayBranch = "寅") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "丙午") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "辰") And (dayGanzhi = "乙丑")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 4 with group 0 gives 1 minus 4, which is remainder 5, so the days are 5,
                ' 13, 21 and 29.
                If ((yearBranch = "子") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
            ' Month 未 closes the 巳–未 group and shares the 重复 stem 己 with month 丑.
            Case "未"
                If (dayBranch = "丑") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "己") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "巳") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "子") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                ' Like the previous check, this one tests 子, so a 子 day gets both 游山虎 and 地中虎.
                If (dayBranch = "子") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                ' 辰 is also this month's 收日 branch, so those two labels stack.
                If (dayBranch = "辰") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "卯") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "丙午") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "巳") And (dayGanzhi = "甲寅")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 5 with group 0 gives 1 minus 5, which is remainder 4, so the days are 4,
                ' 12, 20 and 28.
                If ((yearBranch = "子") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
            ' Month 申 opens the third group, so 三丧 moves to 戌 and 四季八座 moves to 庚申.
            Case "申"
                If (dayBranch = "寅") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "巳") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "庚") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "亥") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                ' 午 is also this month's 开日 branch, so 开日 and 黑道虎 appear together.
                If (dayBranch = "午") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "庚申") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "午") And (dayGanzhi = "丁卯")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 6 with group 0 gives 1 minus 6, which is minus 5 or remainder 3, so the
                ' days are 3, 11, 19 and 27.
                If ((yearBranch = "子") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
            ' Month 酉 continues the shift, with 月破 on 卯, 收日 on 午 and 开日 on 未.
            Case "酉"
                If (dayBranch = "卯") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "辛") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "开日（忌用） ")
                End If
                ' 午 has already matched 收日, so it also gets 游山虎; in the same way, 戌 below gets
                ' both 三丧 and 地中虎.
                If (dayBranch = "午") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "申") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "巳") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "庚申") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                ' 未 is two behind 酉, matching the 正八座 rule, and the day must be exactly 甲辰.
                If ((yearBranch = "未") And (dayGanzhi = "甲辰")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 7 with group 0 gives 1 minus 7, which is minus 6 or remainder 2, so the
                ' days are 2, 10, 18 and 26.
                If ((yearBranch = "子") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
            ' Month 戌 closes the third group. Being eight months after 寅, its 地空 remainders repeat
            ' the 寅 table exactly, and its 重复 stem 戊 repeats month 辰.
            Case "戌"
                If (dayBranch = "辰") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "戊") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "申") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "卯") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                ' 戌 is also this month's 三丧 branch, so a 戌 day gets both labels.
                If (dayBranch = "戌") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "庚申") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                ' In this month, the 正八座 pair is a 申 year with a 己巳 day.
                If ((yearBranch = "申") And (dayGanzhi = "己巳")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 8 with group 0 gives 1 minus 8, which is minus 7 or remainder 1, the same
                ' days as in month 寅.
                If ((yearBranch = "子") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
            ' Month 亥 opens the last group, so 三丧 moves to 丑 and 四季八座 moves to 辛酉; its 地空 table
            ' matches month 卯.
            Case "亥"
                ' A 巳 day here also gets the later 重日 label, which tests 巳 and 亥 on every call.
                If (dayBranch = "巳") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "申") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "壬") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "子") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                ' 申 is this month's 收日 branch, so 收日 and 地中虎 stack.
                If (dayBranch = "申") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                ' This repeats the 子 test above, so a 子 day gets 游山虎 and 黑道虎 together.
                If (dayBranch = "子") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "辛酉") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "酉") And (dayGanzhi = "甲午")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 9 with group 0 gives 1 minus 9, which is minus 8 or remainder 0, so the
                ' days are 8, 16 and 24, as in month 卯.
                If ((yearBranch = "子") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
            ' Month 子 keeps the 辛酉 and 丑 values of its group, and its 地空 table is the same as
            ' month 辰.
            Case "子"
                If (dayBranch = "午") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "癸") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "开日（忌用） ")
                End If
                ' 酉 is already this month's 收日 branch, so it also gets 游山虎.
                If (dayBranch = "酉") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                If (dayBranch = "未") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "寅") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "申") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "辛酉") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "戌") And (dayGanzhi = "丁未")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 10 with group 0 gives remainder 7, as in month 辰, so the days are 7, 15
                ' and 23.
                If ((yearBranch = "子") And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
            ' Month 丑 ends the cycle. Its 地空 table equals month 巳, and its 重复 stem 己 equals month
            ' 未.
            Case "丑"
                If (dayBranch = "未") Then
                    result = (result & "月破（忌用） ")
                End If
                If (dayBranch = "戌") Then
                    result = (result & "收日（忌用） ")
                End If
                If (dayBranch = "丑") Then
                    result = (result & "三丧（忌用） ")
                End If
                If (dayStem = "己") Then
                    result = (result & "重复（忌用） ")
                End If
                If (dayBranch = "亥") Then
                    result = (result & "开日（忌用） ")
                End If
                If (dayBranch = "午") Then
                    result = (result & "游山虎（炉火制） ")
                End If
                ' This is the same 午 test as the one above, so a 午 day gets both 游山虎 and 地中虎.
                If (dayBranch = "午") Then
                    result = (result & "地中虎（炉火制） ")
                End If
                If (dayBranch = "辰") Then
                    result = (result & "黑道虎（炉火制） ")
                End If
                If (dayBranch = "酉") Then
                    result = (result & "建星虎（麟符制） ")
                End If
                If (dayGanzhi = "辛酉") Then
                    result = (result & "四季八座（吉多用） ")
                End If
                If ((yearBranch = "亥") And (dayGanzhi = "甲申")) Then
                    result = (result & "正八座（大忌） ")
                End If
                ' Month 11 with group 0 gives 1 minus 11, which is minus 10 or remainder 6, so the
                ' days are 6, 14, 22 and 30.
                If ((yearBranch = "子") And ((lunarDay = 6) Or (lunarDay = 14) Or (lunarDay = 22) Or (lunarDay = 30))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "丑") Or (yearBranch = "寅")) And ((lunarDay = 5) Or (lunarDay = 13) Or (lunarDay = 21) Or (lunarDay = 29))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "卯") And ((lunarDay = 4) Or (lunarDay = 12) Or (lunarDay = 20) Or (lunarDay = 28))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "辰") Or (yearBranch = "巳")) And ((lunarDay = 3) Or (lunarDay = 11) Or (lunarDay = 19) Or (lunarDay = 27))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "午") And ((lunarDay = 2) Or (lunarDay = 10) Or (lunarDay = 18) Or (lunarDay = 26))) Then
                    result = (result & "地空 ")
                End If
                If (((yearBranch = "未") Or (yearBranch = "申")) And ((lunarDay = 1) Or (lunarDay = 9) Or (lunarDay = 17) Or (lunarDay = 25))) Then
                    result = (result & "地空 ")
                End If
                If ((yearBranch = "酉") And ((lunarDay = 8) Or (lunarDay = 16) Or (lunarDay = 24))) Then
                    result = (result & "地空 ")
                End If
                ' Group 7 gives 1 minus 7 minus 11, which is minus 17 or remainder 7, so the days
                ' are 7, 15 and 23.
                If (((yearBranch = "戌") Or (yearBranch = "亥")) And ((lunarDay = 7) Or (lunarDay = 15) Or (lunarDay = 23))) Then
                    result = (result & "地空 ")
                End If
        End Select
        ' The checks from here on ignore the month and run on every call, including when
        ' monthBranch matched no case. Their labels always come after any month-specific ones.
        If (lunarDay = 17) Then
            result = (result & "横天（朱雀忌） ")
        End If
        ' 食虎骨 is keyed on five whole day designations compared exactly, so a value with extra
        ' characters will not match.
        If ((dayGanzhi = "甲午") Or (dayGanzhi = "乙未") Or (dayGanzhi = "庚午") Or (dayGanzhi = "丁未") Or (dayGanzhi = "戊申")) Then
            result = (result & "食虎骨（麟符炉火制） ")
        End If
        ' 重日 depends only on the day branch, so it can stack with labels already tied to 巳 or 亥
        ' above, such as 月破 in months 巳 and 亥.
        If ((dayBranch = "巳") Or (dayBranch = "亥")) Then
            result = (result & "重日（忌用） ")
        End If
        ' 真灭没 pairs lunar days with one mansion each: 8, 9, 23 or 24 with 虚, 30 with 娄, 1 with 角,
        ' 15 or 16 with 亢, and 15 with 牛. Day 15 therefore matches under either 亢 or 牛, and no
        ' other mansion matches. The label is added once however many pairs hold.
        If ((((lunarDay = 8) Or (lunarDay = 9) Or (lunarDay = 23) Or (lunarDay = 24)) And (mansion = "虚")) Or ((lunarDay = 30) And (mansion = "娄")) Or ((lunarDay = 1) And (mansion = "角")) Or (((lunarDay = 15) Or (lunarDay = 16)) And (mansion = "亢")) Or ((lunarDay = 15) And (mansion = "牛"))) Then
            result = (result & "真灭没日（忌用） ")
        End If
        ' The string is returned as built, so a non-empty result ends with a space and lists its
        ' labels in check order, separated by single spaces.
        Return result
    End Function

End Module
