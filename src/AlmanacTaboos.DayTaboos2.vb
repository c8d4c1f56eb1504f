' Builds a text list of day-level almanac labels for one date by matching the day's branch, its
' full stem-branch pair, the lunar day number and the mansion against fixed rules for each month.
' One function does all the work. It takes the day branch out of the day pair, runs the rule block
' for the given month branch, then applies two checks that do not depend on the month before
' returning. Labels are appended in a fixed order, each followed by one space, so callers receive
' a space-separated string, or an empty string when no rule fires.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' Inputs are compared as exact strings, so each pair must be two characters with the stem
    ''' first. monthBranch must be one of the twelve branch characters for any month rule to apply.
    ''' lunarDay is the day of the lunar month and is tested against values from 1 to 30.
    ''' </summary>
    Function GetDayTaboos2(ByVal yearGanZhi As String, ByVal monthBranch As String, ByVal dayGanZhi As String, ByVal lunarDay As Short, ByVal mansion As String) As String
        ' Mid is 1-based, so this takes the second character: 庚申 gives 申. A shorter input yields
        ' an empty branch that matches no rule.
        Dim dayBranch As String = Mid(dayGanZhi, 2, 1)
        ' Starts empty and only grows. Several labels may match the same day, so concatenation
        ' rather than assignment keeps them all.
        Dim result As String = ""
        Dim yearBranch As String = Mid(yearGanZhi, 2, 1)
        Dim yearStem As String = Mid(yearGanZhi, 1, 1)

        ' A month value not listed here matches no Case, which leaves only the two checks after
        ' End Select to add labels.
        Select Case monthBranch
            ' Every month block follows the same pattern. 月破 fires on the branch opposite the
            ' month, six places on in the twelve-branch cycle (here 申). 土府 fires on the month's
            ' own branch. The 正四废 pair is shared by each run of three consecutive months.
            Case "寅"

                If dayBranch = "申" Then result = result & "月破（忌用） "
                If dayBranch = "戌" Then result = result & "受死（忌用） "
                If dayBranch = "子" Then result = result & "天火（忌用） "
                If dayBranch = "寅" Then result = result & "土府 "
                If dayBranch = "未" Then result = result & "天瘟（吉可用） "
                ' 冰消瓦碎 ignores the day branch and tests only the lunar day. The number runs 7, 8,
                ' 6 for 寅, 卯, 辰, then 7, 5, 6, 4, 5, 3, 4, 2, 3 for 巳 through 丑.
                If lunarDay = 7 Then result = result & "冰消瓦碎（俗微忌） "
                ' 正四废 compares the whole day pair, so the stem matters: 庚申 matches but 甲申 does
                ' not. The 寅, 卯 and 辰 months share 庚申 and 辛酉.
                If dayGanZhi = "庚申" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "辛酉" Then result = result & "正四废（凶忌用） "
            Case "卯"

                If dayBranch = "酉" Then result = result & "月破（忌用） "
                If dayBranch = "辰" Then result = result & "受死（忌用） "
                If dayBranch = "酉" Then result = result & "天火（忌用） "
                If dayBranch = "卯" Then result = result & "土府 "
                If dayBranch = "戌" Then result = result & "天瘟（吉可用） "
                If lunarDay = 8 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "庚申" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "辛酉" Then result = result & "正四废（凶忌用） "
            Case "辰"

                If dayBranch = "戌" Then result = result & "月破（忌用） "
                If dayBranch = "亥" Then result = result & "受死（忌用） "
                If dayBranch = "午" Then result = result & "天火（忌用） "
                If dayBranch = "辰" Then result = result & "土府 "
                If dayBranch = "辰" Then result = result & "天瘟（吉可用） "
                ' 红纱日 appears only in the 辰, 未, 戌 and 丑 months, and always on a 丑 day.
                If dayBranch = "丑" Then result = result & "红纱日（凶忌用） "
                If lunarDay = 6 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "庚申" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "辛酉" Then result = result & "正四废（凶忌用） "
            Case "巳"

                If dayBranch = "亥" Then result = result & "月破（忌用） "
                If dayBranch = "巳" Then result = result & "受死（忌用） "
                If dayBranch = "卯" Then result = result & "天火（忌用） "
                If dayBranch = "巳" Then result = result & "土府 "
                If dayBranch = "寅" Then result = result & "天瘟（吉可用） "
                If lunarDay = 7 Then result = result & "冰消瓦碎（俗微忌） "
                ' The 巳, 午 and 未 months use 壬子 and 癸亥 for 正四废.
                If dayGanZhi = "壬子" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "癸亥" Then result = result & "正四废（凶忌用） "
            Case "午"

                ' The checks are independent Ifs, so one day can collect several labels. A 子 day
                ' in a 午 month gets 月破, 受死 and 天火 in that order, giving 月破（忌用） 受死（忌用） 天火（忌用）
                ' followed by a trailing space.
                If dayBranch = "子" Then result = result & "月破（忌用） "
                If dayBranch = "子" Then result = result & "受死（忌用） "
                If dayBranch = "子" Then result = result & "天火（忌用） "
                If dayBranch = "午" Then result = result & "土府 "
                If dayBranch = "午" Then result = result & "天瘟（吉可用） "
                If lunarDay = 5 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "壬子" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "癸亥" Then result = result & "正四废（凶忌用） "
            Case "未"

                If dayBranch = "丑" Then result = result & "月破（忌用） "
                If dayBranch = "午" Then result = result & "受死（忌用） "
                If dayBranch = "酉" Then result = result & "天火（忌用） "
                If dayBranch = "未" Then result = result & "土府 "
                If dayBranch = "子" Then result = result & "天瘟（吉可用） "
                If dayBranch = "丑" Then result = result & "红纱日（凶忌用） "
                If lunarDay = 6 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "壬子" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "癸亥" Then result = result & "正四废（凶忌用） "
            Case "申"

                If dayBranch = "寅" Then result = result & "月破（忌用） "
                If dayBranch = "丑" Then result = result & "受死（忌用） "
                If dayBranch = "午" Then result = result & "天火（忌用） "
                If dayBranch = "申" Then result = result & "土府 "
                If dayBranch = "酉" Then result = result & "天瘟（吉可用） "
                If lunarDay = 4 Then result = result & "冰消瓦碎（俗微忌） "
                ' The 申, 酉 and 戌 months use 甲寅 and 乙卯 for 正四废.
                If dayGanZhi = "甲寅" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "乙卯" Then result = result & "正四废（凶忌用） "
            Case "酉"

                If dayBranch = "卯" Then result = result & "月破（忌用） "
                If dayBranch = "未" Then result = result & "受死（忌用） "
                If dayBranch = "卯" Then result = result & "天火（忌用） "
                If dayBranch = "酉" Then result = result & "土府 "
                If dayBranch = "申" Then result = result & "天瘟（吉可用） "
                If lunarDay = 5 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "甲寅" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "乙卯" Then result = result & "正四废（凶忌用） "
            Case "戌"

                If dayBranch = "辰" Then result = result & "月破（忌用） "
                If dayBranch = "寅" Then result = result & "受死（忌用） "
                If dayBranch = "子" Then result = result & "天火（忌用） "
                If dayBranch = "戌" Then result = result & "土府 "
                If dayBranch = "巳" Then result = result & "天瘟（吉可用） "
                If dayBranch = "丑" Then result = result & "红纱日（凶忌用） "
                If lunarDay = 3 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "甲寅" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "乙卯" Then result = result & "正四废（凶忌用） "
            Case "亥"

                If dayBranch = "巳" Then result = result & "月破（忌用） "
                If dayBranch = "申" Then result = result & "受死（忌用） "
                If dayBranch = "酉" Then result = result & "天火（忌用） "
                If dayBranch = "亥" Then result = result & "土府 "
                If dayBranch = "亥" Then result = result & "天瘟（吉可用） "
                If lunarDay = 4 Then result = result & "冰消瓦碎（俗微忌） "
                ' The 亥, 子 and 丑 months use 丙午 and 丁巳 for 正四废.
                If dayGanZhi = "丙午" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "丁巳" Then result = result & "正四废（凶忌用） "
            Case "子"

                If dayBranch = "午" Then result = result & "月破（忌用） "
                If dayBranch = "卯" Then result = result & "受死（忌用） "
                If dayBranch = "午" Then result = result & "天火（忌用） "
                If dayBranch = "子" Then result = result & "土府 "
                If dayBranch = "丑" Then result = result & "天瘟（吉可用） "
                If lunarDay = 2 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "丙午" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "丁巳" Then result = result & "正四废（凶忌用） "
            Case "丑"

                If dayBranch = "未" Then result = result & "月破（忌用） "
                If dayBranch = "酉" Then result = result & "受死（忌用） "
                If dayBranch = "卯" Then result = result & "天火（忌用） "
                If dayBranch = "丑" Then result = result & "土府 "
                If dayBranch = "卯" Then result = result & "天瘟（吉可用） "
                If dayBranch = "丑" Then result = result & "红纱日（凶忌用） "
                If lunarDay = 3 Then result = result & "冰消瓦碎（俗微忌） "
                If dayGanZhi = "丙午" Then result = result & "正四废（凶忌用） "
                If dayGanZhi = "丁巳" Then result = result & "正四废（凶忌用） "
        End Select

        '罗天退日
        If (dayBranch = "子" And lunarDay = 1) Or (dayBranch = "卯" And lunarDay = 11) Or (dayBranch = "戌" And lunarDay = 25) Or (dayBranch = "未" And lunarDay = 3) Or (dayBranch = "寅" And lunarDay = 13) Or (dayBranch = "卯" And lunarDay = 27) Or (dayBranch = "午" And lunarDay = 5) Or (dayBranch = "丑" And lunarDay = 17) Or (dayBranch = "申" And lunarDay = 29) Or (dayBranch = "酉" And lunarDay = 9) Or (dayBranch = "子" And lunarDay = 21) Then result = result & "罗天退日（俗忌用） "
        '真灭没
        If (((lunarDay = 8 Or lunarDay = 9) Or (lunarDay = 23 Or lunarDay = 24)) And mansion = "虚") Or (lunarDay = 30 And mansion = "娄") Or (lunarDay = 1 And mansion = "角") Or ((lunarDay = 15 Or lunarDay = 16) And mansion = "亢") Or (lunarDay = 15 And mansion = "牛") Then result = result & "真灭没日（忌用） "
        ' Before this point, two rules outside the month switch may add labels. 罗天退日 pairs certain
        ' branches with lunar days: a 子 day on lunar day 1 or 21, or a 卯 day on 11 or 27. 真灭没
        ' pairs lunar days with mansions, for example day 30 with 娄, or day 15 with either 亢 or 牛.
        ' The returned text keeps the space after its last label.
        Return result
    End Function

End Module
