' Builds a text list of almanac labels for one day from four inputs: the month's branch, the day's
' two-character stem-branch, the lunar day number and the lunar mansion. The method picks a rule
' block by month branch. Inside that block it tests the day's branch character, the lunar day and
' the whole day stem-branch against fixed values. Two checks then run for every month: one pairs
' lunar day with mansion, the other pairs day branch with lunar day. Every match appends a label
' with its verdict in brackets, so the result is the matches in code order, each followed by a
' space.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' The inputs are only compared, never changed. The result is "" when nothing matches, and
    ''' otherwise always ends with one trailing space, so callers that split or trim must allow for
    ''' that. A monthBranch that no Case names skips the whole Select, and only the two checks after
    ''' it can add labels. Example: monthBranch "午", dayGanZhi "甲子", lunarDay 5, mansion "虚" gives t
    ''' = "子". That yields 月破, 受死 and 天火, then 杨公忌 and 冰消瓦碎 from day 5. Nothing else matches,
    ''' because 虚 needs days 8, 9, 23 or 24 and 子 needs day 1 or 21.
    ''' </summary>
    Public Function GetTabooNotes2(ByVal monthBranch As String, ByVal dayGanZhi As String, ByVal lunarDay As Short, ByVal mansion As String) As String
        ' Takes the second character of the stem-branch, which is the day's branch, e.g. "庚申"
        ' gives "申". If dayGanZhi has fewer than two characters, Mid returns "", so no branch test
        ' below can match.
        Dim t As String = Mid(dayGanZhi, 2, 1)
        ' Accumulates labels by concatenation, so each label's position in the output is fixed by
        ' the order of the If lines.
        Dim b As String = ""
        ' Exact string match on a single branch character. Each month block uses the same pattern:
        ' branch-based labels first, then lunar-day labels, then labels keyed on the full
        ' stem-branch.
        Select Case monthBranch
            Case "寅"
                ' The If lines are independent rather than ElseIf, so one branch value can add
                ' several labels. For example, in this month t = "申" adds only 月破, but in other
                ' months one t value adds two or three labels.
                If t = "申" Then b = b & "月破（大凶） "
                If t = "戌" Then b = b & "受死（大凶） "
                If t = "子" Then b = b & "天火（大凶） "
                If t = "未" Then b = b & "天瘟（吉可用） "
                If t = "寅" Then b = b & "往亡（大凶） "
                If t = "丑" Then b = b & "归忌（大凶） "
                If t = "辰" Then b = b & "离巢（吉可用） "

                ' Every month block tests lunarDay = 25 for 横天雀. The other lunar-day labels use a
                ' different day per month, e.g. 杨公忌 falls on 13 here, 11 under 卯 and 9 under 辰.
                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 13 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 5 Then b = b & "月忌日（吉可用） "
                If lunarDay = 7 Then b = b & "冰消瓦碎（俗忌用） "
                ' These compare the whole two-character dayGanZhi, not t, so the day's stem must
                ' also match.
                If dayGanZhi = "庚申" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "辛酉" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁卯" Then b = b & "正绝烟（忌勿用） "
            Case "卯"
                If t = "酉" Then b = b & "月破（大凶） "
                If t = "辰" Then b = b & "受死（大凶） "
                If t = "酉" Then b = b & "天火（大凶） "
                If t = "戌" Then b = b & "天瘟（吉可用） "
                If t = "巳" Then b = b & "往亡（大凶） "
                If t = "寅" Then b = b & "归忌（大凶） "
                If t = "丑" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 11 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 14 Then b = b & "月忌日（吉可用） "
                If lunarDay = 8 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "庚申" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "辛酉" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "甲子" Then b = b & "正绝烟（忌勿用） "
            Case "辰"
                If t = "戌" Then b = b & "月破（大凶） "
                If t = "亥" Then b = b & "受死（大凶） "
                If t = "午" Then b = b & "天火（大凶） "
                If t = "辰" Then b = b & "天瘟（吉可用） "
                If t = "申" Then b = b & "往亡（大凶） "
                If t = "子" Then b = b & "归忌（大凶） "
                If t = "戌" Then b = b & "离巢（吉可用） "
                ' 红纱日 is added only in the 辰, 未, 戌 and 丑 blocks, and always for t = "丑". The other
                ' eight months have no such line.
                If t = "丑" Then b = b & "红纱日（凶忌用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 9 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 23 Then b = b & "月忌日（吉可用） "
                If lunarDay = 6 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "庚申" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "辛酉" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸酉" Then b = b & "正绝烟（忌勿用） "
            Case "巳"
                If t = "亥" Then b = b & "月破（大凶） "
                If t = "巳" Then b = b & "受死（大凶） "
                If t = "卯" Then b = b & "天火（大凶） "
                If t = "寅" Then b = b & "天瘟（吉可用） "
                If t = "亥" Then b = b & "往亡（大凶） "
                If t = "丑" Then b = b & "归忌（大凶） "
                If t = "未" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 7 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 5 Then b = b & "月忌日（吉可用） "
                ' Day 7 here matches both 杨公忌 and 冰消瓦碎, so both labels are appended, in that
                ' order.
                If lunarDay = 7 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "壬子" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸亥" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "庚午" Then b = b & "正绝烟（忌勿用） "
            ' In this month t = "子" satisfies three consecutive tests, giving three labels for one
            ' day.
            Case "午"
                If t = "子" Then b = b & "月破（大凶） "
                If t = "子" Then b = b & "受死（大凶） "
                If t = "子" Then b = b & "天火（大凶） "
                If t = "午" Then b = b & "天瘟（吉可用） "
                If t = "卯" Then b = b & "往亡（大凶） "
                If t = "寅" Then b = b & "归忌（大凶） "
                If t = "卯" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 5 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 14 Then b = b & "月忌日（吉可用） "
                If lunarDay = 5 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "壬子" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸亥" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁卯" Then b = b & "正绝烟（忌勿用） "
            Case "未"
                If t = "丑" Then b = b & "月破（大凶） "
                If t = "午" Then b = b & "受死（大凶） "
                If t = "酉" Then b = b & "天火（大凶） "
                If t = "子" Then b = b & "天瘟（吉可用） "
                If t = "午" Then b = b & "往亡（大凶） "
                If t = "子" Then b = b & "归忌（大凶） "
                If t = "子" Then b = b & "离巢（吉可用） "
                If t = "丑" Then b = b & "红纱日（凶忌用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 3 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 23 Then b = b & "月忌日（吉可用） "
                If lunarDay = 6 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "壬子" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸亥" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "甲子" Then b = b & "正绝烟（忌勿用） "
            Case "申"
                If t = "寅" Then b = b & "月破（大凶） "
                If t = "丑" Then b = b & "受死（大凶） "
                If t = "午" Then b = b & "天火（大凶） "
                If t = "酉" Then b = b & "天瘟（吉可用） "
                If t = "酉" Then b = b & "往亡（大凶） "
                If t = "丑" Then b = b & "归忌（大凶） "
                If t = "酉" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                ' The only lunar-day test with two values; day 1 or day 29 each add 杨公忌 once.
                If lunarDay = 1 Or lunarDay = 29 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 5 Then b = b & "月忌日（吉可用） "
                If lunarDay = 4 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "甲寅" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "乙卯" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸酉" Then b = b & "正绝烟（忌勿用） "
            Case "酉"
                If t = "卯" Then b = b & "月破（大凶） "
                If t = "未" Then b = b & "受死（大凶） "
                If t = "卯" Then b = b & "天火（大凶） "
                If t = "申" Then b = b & "天瘟（吉可用） "
                If t = "子" Then b = b & "往亡（大凶） "
                If t = "寅" Then b = b & "归忌（大凶） "
                If t = "午" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 27 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 14 Then b = b & "月忌日（吉可用） "
                If lunarDay = 5 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "甲寅" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "乙卯" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "庚午" Then b = b & "正绝烟（忌勿用） "
            Case "戌"
                If t = "辰" Then b = b & "月破（大凶） "
                If t = "寅" Then b = b & "受死（大凶） "
                If t = "子" Then b = b & "天火（大凶） "
                If t = "巳" Then b = b & "天瘟（吉可用） "
                If t = "辰" Then b = b & "往亡（大凶） "
                If t = "子" Then b = b & "归忌（大凶） "
                If t = "寅" Then b = b & "离巢（吉可用） "
                If t = "丑" Then b = b & "红纱日（凶忌用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                ' With 横天雀 on the line above, lunar day 25 in this month appends two labels.
                If lunarDay = 25 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 23 Then b = b & "月忌日（吉可用） "
                If lunarDay = 3 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "甲寅" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "乙卯" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁卯" Then b = b & "正绝烟（忌勿用） "
            Case "亥"
                If t = "巳" Then b = b & "月破（大凶） "
                If t = "申" Then b = b & "受死（大凶） "
                If t = "酉" Then b = b & "天火（大凶） "
                If t = "亥" Then b = b & "天瘟（吉可用） "
                If t = "未" Then b = b & "往亡（大凶） "
                If t = "丑" Then b = b & "归忌（大凶） "
                If t = "亥" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 23 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 5 Then b = b & "月忌日（吉可用） "
                If lunarDay = 4 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "丙午" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁巳" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "甲子" Then b = b & "正绝烟（忌勿用） "
            Case "子"
                If t = "午" Then b = b & "月破（大凶） "
                If t = "卯" Then b = b & "受死（大凶） "
                If t = "午" Then b = b & "天火（大凶） "
                If t = "丑" Then b = b & "天瘟（吉可用） "
                If t = "戌" Then b = b & "往亡（大凶） "
                If t = "寅" Then b = b & "归忌（大凶） "
                If t = "申" Then b = b & "离巢（吉可用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 21 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 14 Then b = b & "月忌日（吉可用） "
                If lunarDay = 2 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "丙午" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁巳" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "癸酉" Then b = b & "正绝烟（忌勿用） "
            Case "丑"
                If t = "未" Then b = b & "月破（大凶） "
                If t = "酉" Then b = b & "受死（大凶） "
                If t = "卯" Then b = b & "天火（大凶） "
                If t = "卯" Then b = b & "天瘟（吉可用） "
                If t = "丑" Then b = b & "往亡（大凶） "
                If t = "子" Then b = b & "归忌（大凶） "
                If t = "巳" Then b = b & "离巢（吉可用） "
                If t = "丑" Then b = b & "红纱日（凶忌用） "

                If lunarDay = 25 Then b = b & "横天雀（俗忌用） "
                If lunarDay = 19 Then b = b & "杨公忌（俗忌用） "
                If lunarDay = 23 Then b = b & "月忌日（吉可用） "
                If lunarDay = 3 Then b = b & "冰消瓦碎（俗忌用） "
                If dayGanZhi = "丙午" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "丁巳" Then b = b & "正四废（忌勿用） "
                If dayGanZhi = "庚午" Then b = b & "正绝烟（忌勿用） "
        End Select
        ' Runs after the Select, so it applies whatever the month branch, including unmatched
        ' ones. VB's And binds tighter than Or, but the parentheses already group each day set
        ' with its mansion. For example, lunarDay 16 with mansion "亢" matches, while 16 with "牛"
        ' does not, since 牛 only pairs with 15.
        If ((lunarDay = 8 Or lunarDay = 9 Or lunarDay = 23 Or lunarDay = 24) And mansion = "虚") _
            Or (lunarDay = 30 And mansion = "娄") _
            Or (lunarDay = 1 And mansion = "角") _
            Or ((lunarDay = 15 Or lunarDay = 16) And mansion = "亢") _
            Or (lunarDay = 15 And mansion = "牛") _
            Then b = b & "真灭没日（忌用） "

        ' Also independent of month. Each term pairs one branch with one lunar day. 子 and 卯 each
        ' appear twice, with days 1/21 and 11/27, so at most one term can be true for a given day.
        If (t = "子" And lunarDay = 1) Or (t = "卯" And lunarDay = 11) Or (t = "戌" And lunarDay = 25) Or (t = "未" And lunarDay = 3) Or (t = "寅" And lunarDay = 13) Or (t = "卯" And lunarDay = 27) Or (t = "午" And lunarDay = 5) Or (t = "丑" And lunarDay = 17) Or (t = "申" And lunarDay = 29) Or (t = "酉" And lunarDay = 9) Or (t = "子" And lunarDay = 21) Then
            b = b & "罗天退日（俗忌用） "
        End If
        ' Returned as built, including the trailing space after the last label.
        Return b
    End Function
End Module
