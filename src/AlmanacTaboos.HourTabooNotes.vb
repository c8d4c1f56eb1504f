' Builds a space-separated string of almanac labels for one hour by matching its inputs against
' hard-coded tables. GetTabooNotes takes the hour's stem-branch 时干支, a branch character 值使, a
' count 遇数, a two-character 天盘 and a mansion name 时辰值宿. It appends a label each time a rule
' matches. A first Select on 值使 runs one of twelve per-branch rule blocks. If tests shared by
' every 值使 follow, then a second Select on 值使 covers sets of four branches. Nothing is kept
' between calls, so the result depends only on the arguments.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' Labels are concatenated in the order the tests run, each followed by one space. Any match
    ''' leaves a trailing space, and no match returns an empty string. One input can collect several
    ''' different labels. Every test is exact string equality on single characters or two-character
    ''' pairs, so callers must pass the same characters as the literals below.
    ''' </summary>
    Public Function GetTabooNotes(天盘 As String, 值使 As String, 时干支 As String, 遇数 As Short, 时辰值宿 As String) As String
        ' 时支 is the second character of 时干支. Mid is 1-based and returns an empty string when the
        ' input has fewer than two characters, and then no branch-keyed test below can match.
        Dim 时支 As String = Mid(时干支, 2, 1), 结果 As String = ""
        ' Both values come from 天盘. Its first character feeds only the 地盘 test near the end. Its
        ' second character, 日支, drives the 冰消瓦解日 and 天空日 rows inside each 值使 case. For example, 天盘
        ' = "甲子" gives 地盘 = "甲" and 日支 = "子".
        Dim 日支 As String = Mid(天盘, 2, 1), 地盘 As String = Mid(天盘, 1, 1)
        ' Only one of the twelve cases runs. There is no Case Else, so a 值使 outside the twelve
        ' branch characters adds nothing in this block.
        Select Case 值使
            ' Every case has the same shape: five labels keyed on 时支, single-value tests on 遇数,
            ' exact 时干支 matches, then two tables keyed on 日支 and 遇数. Only the literals change
            ' between cases, so an edit to one case does not reach the others.
            Case "寅"
                ' The five 时支 values in this case are all different, so at most one of these five
                ' labels is added here. Other cases reuse one branch for several labels.
                If 时支 = "申" Then 结果 += "月破（忌用） "
                If 时支 = "戌" Then 结果 += "受死（忌用） "
                If 时支 = "子" Then 结果 += "天火（忌用） "
                If 时支 = "未" Then 结果 += "天瘟（吉可用） "
                If 时支 = "巳" Then 结果 += "荒芜（吉可用） "

                ' Here 遇数 = 7 adds 冰消瓦碎 and also the 俗忌用 form of 天地凶败 three tests later. With 日支 子
                ' or 午 it also meets the 冰消瓦解日 row, and with 日支 酉 the 天空日 row.
                If 遇数 = 7 Then 结果 += "冰消瓦碎（俗忌用） "
                ' 横天朱雀 uses 遇数 = 9 in all twelve cases, so whenever 值使 is a branch character it
                ' depends on 遇数 alone.
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                ' 天地凶败 appears with two qualifiers, each tied to its own 遇数. The two values differ
                ' in every case, so at most one form is added per call.
                If 遇数 = 21 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 7 Then 结果 += "天地凶败（俗忌用） "

                ' These compare the whole stem-branch string, so 时干支 must be exactly these two
                ' characters to match.
                If 时干支 = "丁亥" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "庚申" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "辛酉" Then 结果 += "正四废（忌勿用） "


                ' Each 冰消瓦解日 row pairs two branches six places apart and lists 遇数 values six apart
                ' up to 30, which is one residue class of 遇数 mod 6. Each following pair starts one
                ' lower, wrapping from 1 to 6. Every 日支 belongs to exactly one pair, so the label
                ' is added at most once, and 遇数 above 30 never matches. For example, 日支 = 卯 with
                ' 遇数 = 16 hits the 卯/酉 row (4, 10, 16, 22, 28).
                If (日支 = "子" Or 日支 = "午") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "

                ' 天空日 rows step 遇数 by eight over the groups 子, 丑寅, 卯, 辰巳, 午, 未申, 酉, 戌亥, and each
                ' group starts one lower than the last. Rows starting at 7 or 8 hold only three
                ' values because the next one, 31 or 32, is past 30. For example, 日支 = 午 with 遇数 =
                ' 17 matches the row 1, 9, 17, 25.
                If 日支 = "子" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
            ' Compared with 寅, every 冰消瓦解日 and 天空日 row here starts one lower, wrapping round, and
            ' that shift repeats for each following case in source order. In this case 时支 = 酉 adds
            ' three labels at once: 月破, 天火 and 荒芜.
            Case "卯"
                If 时支 = "酉" Then 结果 += "月破（忌用） "
                If 时支 = "辰" Then 结果 += "受死（忌用） "
                If 时支 = "酉" Then 结果 += "天火（忌用） "
                If 时支 = "戌" Then 结果 += "天瘟（吉可用） "
                If 时支 = "酉" Then 结果 += "荒芜（吉可用） "

                ' In this case 遇数 = 8 adds both 冰消瓦碎 and the 俗忌用 form of 天地凶败.
                If 遇数 = 8 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 19 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 8 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙申" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "庚申" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "辛酉" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
            ' Here 遇数 = 1 adds the 俗忌用 天地凶败. With 日支 辰 or 戌 it also hits the 冰消瓦解日 row, and with
            ' 时支 子 the shared 罗天退日 test after this block fires too, so one hour can gather several
            ' labels.
            Case "辰"
                If 时支 = "戌" Then 结果 += "月破（忌用） "
                If 时支 = "亥" Then 结果 += "受死（忌用） "
                If 时支 = "午" Then 结果 += "天火（忌用） "
                If 时支 = "辰" Then 结果 += "天瘟（吉可用） "
                If 时支 = "丑" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 6 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 12 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 1 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丁巳" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "庚申" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "辛酉" Then 结果 += "正四废（忌勿用） "

                ' Worked case: 日支 = 寅 with 遇数 = 15 hits the 寅/申 row (3, 9, 15, 21, 27), because 15
                ' mod 6 = 3 is the residue this case gives that pair.
                If (日支 = "子" Or 日支 = "午") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
            ' Here 遇数 = 9 adds both 横天朱雀 and the 俗忌用 天地凶败. From this case through 未, the 正四废
            ' strings are 壬子 and 癸亥.
            Case "巳"
                If 时支 = "亥" Then 结果 += "月破（忌用） "
                If 时支 = "巳" Then 结果 += "受死（忌用） "
                If 时支 = "卯" Then 结果 += "天火（忌用） "
                If 时支 = "寅" Then 结果 += "天瘟（吉可用） "
                If 时支 = "申" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 7 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 25 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 9 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙寅" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "壬子" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "癸亥" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
            ' In this case a 时支 of 子 adds four labels: 月破, 受死, 天火 and 荒芜. 遇数 = 15 gives the 吉可用
            ' form of 天地凶败 and 25 the 俗忌用 form.
            Case "午"
                If 时支 = "子" Then 结果 += "月破（忌用） "
                If 时支 = "子" Then 结果 += "受死（忌用） "
                If 时支 = "子" Then 结果 += "天火（忌用） "
                If 时支 = "午" Then 结果 += "天瘟（吉可用） "
                If 时支 = "子" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 5 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 15 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 25 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丁亥" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "壬子" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "癸亥" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "

                ' Example: 日支 = 子 with 遇数 = 25 adds 天空日, since 25 = 1 + 3 × 8.
                If 日支 = "子" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
            ' The 天空日 row for 子 now lists 8, 16, 24, because stepping one below the 午 case's start
            ' of 1 wraps round to 8.
            Case "未"
                If 时支 = "丑" Then 结果 += "月破（忌用） "
                If 时支 = "午" Then 结果 += "受死（忌用） "
                If 时支 = "酉" Then 结果 += "天火（忌用） "
                If 时支 = "子" Then 结果 += "天瘟（吉可用） "
                If 时支 = "辰" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 6 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 20 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 1 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙申" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "壬子" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "癸亥" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
            ' The 冰消瓦解日 rows repeat those of 寅 because that table cycles every six cases. The 天空日
            ' rows cycle every eight cases, so they differ from 寅's. 正四废 switches to 甲寅 and 乙卯
            ' here through 戌.
            Case "申"
                If 时支 = "寅" Then 结果 += "月破（忌用） "
                If 时支 = "丑" Then 结果 += "受死（忌用） "
                If 时支 = "午" Then 结果 += "天火（忌用） "
                If 时支 = "酉" Then 结果 += "天瘟（吉可用） "
                If 时支 = "亥" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 4 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 21 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 8 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丁巳" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "甲寅" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "乙卯" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
            ' 时支 = 卯 adds 月破, 天火 and 荒芜 together. The 冰消瓦解日 rows equal those of the 卯 case, six
            ' cases earlier.
            Case "酉"
                If 时支 = "卯" Then 结果 += "月破（忌用） "
                If 时支 = "未" Then 结果 += "受死（忌用） "
                If 时支 = "卯" Then 结果 += "天火（忌用） "
                If 时支 = "申" Then 结果 += "天瘟（吉可用） "
                If 时支 = "卯" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 5 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 18 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 2 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙寅" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "甲寅" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "乙卯" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
            ' Here 遇数 = 3 adds both 冰消瓦碎 and the 俗忌用 form of 天地凶败.
            Case "戌"
                If 时支 = "辰" Then 结果 += "月破（忌用） "
                If 时支 = "寅" Then 结果 += "受死（忌用） "
                If 时支 = "子" Then 结果 += "天火（忌用） "
                If 时支 = "巳" Then 结果 += "天瘟（吉可用） "
                If 时支 = "未" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 3 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 16 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 3 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丁亥" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "甲寅" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "乙卯" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
            ' For 亥, 子 and 丑 the 正四废 strings are 丙午 and 丁巳. The 天空日 rows here equal those of the 卯
            ' case, eight cases earlier.
            Case "亥"
                If 时支 = "巳" Then 结果 += "月破（忌用） "
                If 时支 = "申" Then 结果 += "受死（忌用） "
                If 时支 = "酉" Then 结果 += "天火（忌用） "
                If 时支 = "亥" Then 结果 += "天瘟（吉可用） "
                If 时支 = "寅" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 4 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 14 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 1 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙申" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "丙午" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "丁巳" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
            ' 时干支 = 丁巳 adds both 天兵日 and 正四废, because two separate tests below match that same
            ' string. 时支 = 午 adds 月破, 天火 and 荒芜.
            Case "子"
                If 时支 = "午" Then 结果 += "月破（忌用） "
                If 时支 = "卯" Then 结果 += "受死（忌用） "
                If 时支 = "午" Then 结果 += "天火（忌用） "
                If 时支 = "丑" Then 结果 += "天瘟（吉可用） "
                If 时支 = "午" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 2 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 14 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 5 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丁巳" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "丙午" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "丁巳" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
            ' Here 时支 = 卯 adds both 天火 and 天瘟, and 遇数 = 9 adds 横天朱雀 and the 俗忌用 天地凶败 together.
            Case "丑"
                If 时支 = "未" Then 结果 += "月破（忌用） "
                If 时支 = "酉" Then 结果 += "受死（忌用） "
                If 时支 = "卯" Then 结果 += "天火（忌用） "
                If 时支 = "卯" Then 结果 += "天瘟（吉可用） "
                If 时支 = "戌" Then 结果 += "荒芜（吉可用） "

                If 遇数 = 3 Then 结果 += "冰消瓦碎（俗忌用） "
                If 遇数 = 9 Then 结果 += "横天朱雀（俗忌用） "

                If 遇数 = 25 Then 结果 += "天地凶败（吉可用） "
                If 遇数 = 9 Then 结果 += "天地凶败（俗忌用） "

                If 时干支 = "丙寅" Then 结果 += "天兵日（忌勿用） "
                If 时干支 = "丙午" Then 结果 += "正四废（忌勿用） "
                If 时干支 = "丁巳" Then 结果 += "正四废（忌勿用） "

                If (日支 = "子" Or 日支 = "午") And (遇数 = 2 Or 遇数 = 8 Or 遇数 = 14 Or 遇数 = 20 Or 遇数 = 26) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "丑" Or 日支 = "未") And (遇数 = 1 Or 遇数 = 7 Or 遇数 = 13 Or 遇数 = 19 Or 遇数 = 25) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "寅" Or 日支 = "申") And (遇数 = 6 Or 遇数 = 12 Or 遇数 = 18 Or 遇数 = 24 Or 遇数 = 30) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "卯" Or 日支 = "酉") And (遇数 = 5 Or 遇数 = 11 Or 遇数 = 17 Or 遇数 = 23 Or 遇数 = 29) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "辰" Or 日支 = "戌") And (遇数 = 4 Or 遇数 = 10 Or 遇数 = 16 Or 遇数 = 22 Or 遇数 = 28) Then 结果 += "冰消瓦解日（忌用） "
                If (日支 = "巳" Or 日支 = "亥") And (遇数 = 3 Or 遇数 = 9 Or 遇数 = 15 Or 遇数 = 21 Or 遇数 = 27) Then 结果 += "冰消瓦解日（忌用） "

                If 日支 = "子" And (遇数 = 2 Or 遇数 = 10 Or 遇数 = 18 Or 遇数 = 26) Then 结果 += "天空日（忌用） "
                If (日支 = "丑" Or 日支 = "寅") And (遇数 = 1 Or 遇数 = 9 Or 遇数 = 17 Or 遇数 = 25) Then 结果 += "天空日（忌用） "
                If 日支 = "卯" And (遇数 = 8 Or 遇数 = 16 Or 遇数 = 24) Then 结果 += "天空日（忌用） "
                If (日支 = "辰" Or 日支 = "巳") And (遇数 = 7 Or 遇数 = 15 Or 遇数 = 23) Then 结果 += "天空日（忌用） "
                If 日支 = "午" And (遇数 = 6 Or 遇数 = 14 Or 遇数 = 22 Or 遇数 = 30) Then 结果 += "天空日（忌用） "
                If (日支 = "未" Or 日支 = "申") And (遇数 = 5 Or 遇数 = 13 Or 遇数 = 21 Or 遇数 = 29) Then 结果 += "天空日（忌用） "
                If 日支 = "酉" And (遇数 = 4 Or 遇数 = 12 Or 遇数 = 20 Or 遇数 = 28) Then 结果 += "天空日（忌用） "
                If (日支 = "戌" Or 日支 = "亥") And (遇数 = 3 Or 遇数 = 11 Or 遇数 = 19 Or 遇数 = 27) Then 结果 += "天空日（忌用） "
        End Select
        ' This runs for any 值使 and pairs 时支 with listed 遇数 values. 子 and 卯 each appear twice, with
        ' 1 or 21 and with 11 or 27. For example, 时支 = 酉 with 遇数 = 9 adds 罗天退日, while 酉 with any
        ' other 遇数 does not.
        If (时支 = "子" And 遇数 = 1) Or (时支 = "卯" And 遇数 = 11) Or (时支 = "戌" And 遇数 = 25) Or (时支 = "未" And 遇数 = 3) Or (时支 = "寅" And 遇数 = 13) Or (时支 = "卯" And 遇数 = 27) Or (时支 = "午" And 遇数 = 5) Or (时支 = "丑" And 遇数 = 17) Or (时支 = "申" And 遇数 = 29) Or (时支 = "酉" And 遇数 = 9) Or (时支 = "子" And 遇数 = 21) Then 结果 += "罗天退日（俗忌用） "
        ' Only the first character of 天盘 is used here. Each pair of stems maps to one 时干支. For
        ' example, 地盘 = 乙 or 庚 with 时干支 = 甲申 adds 倒家杀日.
        If ((地盘 = "甲" Or 地盘 = "己") And 时干支 = "庚午") Or ((地盘 = "乙" Or 地盘 = "庚") And 时干支 = "甲申") Or ((地盘 = "丙" Or 地盘 = "辛") And 时干支 = "戊戌") Or ((地盘 = "丁" Or 地盘 = "壬") And 时干支 = "壬子") Or ((地盘 = "戊" Or 地盘 = "癸") And 时干支 = "甲寅") Then 结果 += "倒家杀日（忌用） "
        ' There are twelve 时辰值宿/时支 pairs with twelve distinct branches, so for any given 时支
        ' exactly one mansion name adds 伏断日.
        If (时辰值宿 = "虚" And 时支 = "子") Or (时辰值宿 = "女" And 时支 = "卯") Or (时辰值宿 = "角" And 时支 = "午") Or (时辰值宿 = "觜" And 时支 = "酉") Or (时辰值宿 = "斗" And 时支 = "丑") Or (时辰值宿 = "箕" And 时支 = "辰") Or (时辰值宿 = "张" And 时支 = "未") Or (时辰值宿 = "胃" And 时支 = "戌") Or (时辰值宿 = "室" And 时支 = "寅") Or (时辰值宿 = "房" And 时支 = "巳") Or (时辰值宿 = "鬼" And 时支 = "申") Or (时辰值宿 = "壁" And 时支 = "亥") Then 结果 += "伏断日（忌用） "
        ' This couples 遇数 with 时辰值宿. 虚 accepts four values and 亢 two, and 遇数 = 15 matches for both
        ' 亢 and 牛.
        If ((遇数 = 8 Or 遇数 = 9 Or 遇数 = 23 Or 遇数 = 24) And 时辰值宿 = "虚") Or (遇数 = 30 And 时辰值宿 = "娄") Or (遇数 = 1 And 时辰值宿 = "角") Or ((遇数 = 15 Or 遇数 = 16) And 时辰值宿 = "亢") Or (遇数 = 15 And 时辰值宿 = "牛") Then 结果 += "真灭没日（忌用） "
        ' A second pass over 值使 splits the twelve branches into three sets of four. Each set lists
        ' distinct 时干支 strings, so at most one 火星日 is added, and a 值使 outside the sets adds none.
        Select Case 值使
            ' This set lists seven 时干支 strings, each adding the same 火星日 label.
            Case "寅", "巳", "申", "亥"
                If 时干支 = "乙丑" Then 结果 += "火星日（忌用） "
                If 时干支 = "甲戌" Then 结果 += "火星日（忌用） "
                If 时干支 = "癸未" Then 结果 += "火星日（忌用） "
                If 时干支 = "壬辰" Then 结果 += "火星日（忌用） "
                If 时干支 = "辛丑" Then 结果 += "火星日（忌用） "
                If 时干支 = "庚戌" Then 结果 += "火星日（忌用） "
                If 时干支 = "己未" Then 结果 += "火星日（忌用） "
            Case "卯", "午", "酉", "子"
                If 时干支 = "甲子" Then 结果 += "火星日（忌用） "
                If 时干支 = "癸酉" Then 结果 += "火星日（忌用） "
                If 时干支 = "壬午" Then 结果 += "火星日（忌用） "
                If 时干支 = "辛卯" Then 结果 += "火星日（忌用） "
                If 时干支 = "庚子" Then 结果 += "火星日（忌用） "
                If 时干支 = "己酉" Then 结果 += "火星日（忌用） "
                If 时干支 = "戊午" Then 结果 += "火星日（忌用） "
            ' This set lists six strings, including 丁巳. With 值使 = 丑 a 丁巳 hour therefore gets 正四废
            ' from the first pass and 火星日 here, and with 值使 = 辰 it gets 天兵日 and 火星日.
            Case "辰", "未", "戌", "丑"
                If 时干支 = "壬申" Then 结果 += "火星日（忌用） "
                If 时干支 = "辛巳" Then 结果 += "火星日（忌用） "
                If 时干支 = "庚寅" Then 结果 += "火星日（忌用） "
                If 时干支 = "己亥" Then 结果 += "火星日（忌用） "
                If 时干支 = "戊申" Then 结果 += "火星日（忌用） "
                If 时干支 = "丁巳" Then 结果 += "火星日（忌用） "
        End Select
        ' The string is returned as built, including the space after the last label.
        Return 结果
    End Function
End Module
