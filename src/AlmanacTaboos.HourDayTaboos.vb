' Produces a space-separated list of day-taboo labels for one almanac entry from five inputs: an
' hour pillar, a month branch, a day pillar, a day number and a mansion name. A single function
' does all the work. It cuts the pillars into single characters, runs a block of rules chosen by
' the month branch, then runs rules that apply to every month. Each rule that matches appends its
' label and a trailing space, so labels come out in the fixed order the checks run. Only locals
' are used, so calls do not affect each other.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' Returns through the function-name variable. 日柱 is read as stem then branch; only the second
    ''' character of 时柱 is used. 日数 is compared with fixed values from 1 to 30, and any other value
    ''' matches no day-number rule. 宿名 must equal a single-character mansion name exactly for the
    ''' last rule to fire.
    ''' </summary>
    Public Function GetDayTaboos(ByVal 时柱 As String, ByVal 月支 As String, ByVal 日柱 As String, ByVal 日数 As Int16, ByVal 宿名 As String) As String
        ' Mid is 1-based, so for "庚子" 值神 is "子" and 天干 is "庚". All later tests are exact string
        ' equality, so extra spaces or a different character form will silently fail to match.
        Dim 值神 As String = Mid(日柱, 2, 1), 天干 As String = Mid(日柱, 1, 1)
        ' Starting empty lets every rule append without a first-item case. When nothing matches,
        ' the caller gets "", not Nothing.
        GetDayTaboos = ""
        ' 建时 is the hour branch, and the 正八座 and 地空 rules test only this value. 建月 is the month
        ' branch that selects the case below.
        Dim 建时 As String = Mid(时柱, 2, 1), 这季 As String = Mid(时柱, 1, 1), 建月 As String = 月支
        ' There are twelve cases, one per month branch, and all have the same shape. Each has four
        ' day-branch labels, one stem label, one pair of day pillars, one hour-plus-pillar rule
        ' and eight 地空 lines. The tests are separate Ifs rather than ElseIf, so several labels can
        ' stack for one day. A month branch outside these twelve skips straight to the shared
        ' rules after End Select.
        Select Case 建月
            Case "寅"
                ' The branch that triggers each label is data that differs in every case. To
                ' change a pairing, edit only the line in that month's case, because nothing is
                ' computed from one month to the next.
                If 值神 = "申" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "亥" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                ' Only the stem is tested here, so every day pillar that starts with this
                ' character gets the label, whatever its branch.
                If 天干 = "甲" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                ' Worked trace: month "寅", day pillar "庚子", hour branch "子", day 1. 值神 is "子", so
                ' none of the four branch labels fire. 天干 "庚" is not "甲". This line matches. 正八座
                ' needs "癸酉" and does not fire. The 子-hour 地空 line matches day 1. The result is
                ' "地囊日（大忌） 地空 ".
                If (日柱 = "庚子" Or 日柱 = "庚午") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                ' The label needs both the hour and the full day pillar to match. Across the cases
                ' the required hour moves one branch per month: 子 for 寅, 丑 for 卯, and so on up to
                ' 亥 for 丑.
                If (建时 = "子" And 日柱 = "癸酉") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                ' 地空 days are spaced 8 apart. In this month, hour 子 hits 1, 9, 17 and 25. Each
                ' following hour group lowers the start by one and wraps from 1 to 8: 丑/寅 gives 8,
                ' 16, 24, 卯 gives 7, 15, 23, and so on down to 戌/亥 with 2, 10, 18, 26. Sets
                ' starting at 6 reach 30. Sets starting at 7 or 8 stop at 23 or 24, and day 31 is
                ' in no set.
                If 建时 = "子" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                ' The hours form eight groups: 子, 丑寅, 卯, 辰巳, 午, 未申, 酉 and 戌亥. Together they cover
                ' all twelve branches without overlap, so in any case at most one 地空 line can fire
                ' per call.
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
            ' Each month on shifts every hour's 地空 start down by one day. Here hour 子 begins at 8
            ' (8, 16, 24) instead of 1.
            Case "卯"
                If 值神 = "酉" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "子" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "巳" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "乙" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "癸丑" Or 日柱 = "乙未") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "丑" And 日柱 = "甲戌") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
            ' Continuing the shift, hour 子 starts at 7 in this month, giving 7, 15, 23.
            Case "辰"
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "酉" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "戊" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "壬子" Or 日柱 = "甲子") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "寅" And 日柱 = "丁亥") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                ' The start has wrapped from 1 back to 8 for this last group, so it lists only
                ' three days.
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "巳"
                If 值神 = "亥" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "寅" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "寅" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "丙" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "己酉" Or 日柱 = "己卯") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "卯" And 日柱 = "甲子") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                ' Hour 子 starts at 6 here, the first month where that hour's set also includes day
                ' 30.
                If 建时 = "子" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "午"
                If 值神 = "子" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "卯" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "午" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "丁" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "壬戌" Or 日柱 = "甲辰") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "辰" And 日柱 = "乙丑") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "未"
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "己" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If ((日柱 = "丙辰") Or (日柱 = "丙戌")) Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "巳" And 日柱 = "甲寅") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "申"
                If 值神 = "寅" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "巳" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "卯" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "庚" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "丁巳" Or 日柱 = "丁亥") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "午" And 日柱 = "丁卯") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "酉"
                If 值神 = "卯" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "午" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "辛" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "丙申" Or 日柱 = "丙寅") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "未" And 日柱 = "甲辰") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
            ' After eight months the one-day shift has gone fully around. This case's 地空 table is
            ' the same as 寅's, with hour 子 on 1, 9, 17, 25. In the same way 亥 repeats 卯, 子 repeats
            ' 辰 and 丑 repeats 巳.
            Case "戌"
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "亥" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "戊" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "辛未" Or 日柱 = "辛丑") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "申" And 日柱 = "己巳") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
            ' Only the branch labels, stem, pillar pairs and 正八座 hour differ from 卯. Its 地空 lines
            ' are identical to 卯's.
            Case "亥"
                If 值神 = "巳" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "申" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "辰" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "壬" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "戊申" Or 日柱 = "戊寅") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "酉" And 日柱 = "甲午") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
            Case "子"
                If 值神 = "午" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "酉" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "申" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "癸" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "辛卯" Or 日柱 = "辛酉") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "戌" And 日柱 = "丁未") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
            ' This is the last case. Its 地空 table matches 巳, with hour 子 starting at 6 and
            ' reaching day 30.
            Case "丑"
                If 值神 = "未" Then GetDayTaboos = GetDayTaboos & "月破（忌用） "
                If 值神 = "戌" Then GetDayTaboos = GetDayTaboos & "收日（忌用） "
                If 值神 = "子" Then GetDayTaboos = GetDayTaboos & "土符（忌用） "
                If 值神 = "丑" Then GetDayTaboos = GetDayTaboos & "三丧（忌用） "
                If 天干 = "己" Then GetDayTaboos = GetDayTaboos & "重丧（忌用） "
                If (日柱 = "癸酉" Or 日柱 = "乙卯") Then GetDayTaboos = GetDayTaboos & "地囊日（大忌） "
                If (建时 = "亥" And 日柱 = "甲申") Then GetDayTaboos = GetDayTaboos & "正八座（大忌） "
                If 建时 = "子" And (日数 = 6 Or 日数 = 14 Or 日数 = 22 Or 日数 = 30) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "丑" Or 建时 = "寅") And (日数 = 5 Or 日数 = 13 Or 日数 = 21 Or 日数 = 29) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "卯" And (日数 = 4 Or 日数 = 12 Or 日数 = 20 Or 日数 = 28) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "辰" Or 建时 = "巳") And (日数 = 3 Or 日数 = 11 Or 日数 = 19 Or 日数 = 27) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "午" And (日数 = 2 Or 日数 = 10 Or 日数 = 18 Or 日数 = 26) Then GetDayTaboos = GetDayTaboos & "地空 "
                If (建时 = "未" Or 建时 = "申") And (日数 = 1 Or 日数 = 9 Or 日数 = 17 Or 日数 = 25) Then GetDayTaboos = GetDayTaboos & "地空 "
                If 建时 = "酉" And (日数 = 8 Or 日数 = 16 Or 日数 = 24) Then GetDayTaboos = GetDayTaboos & "地空 "
                ' The final group for this month gives days 7, 15, 23. Day 31 is never matched in
                ' any month.
                If (建时 = "戌" Or 建时 = "亥") And (日数 = 7 Or 日数 = 15 Or 日数 = 23) Then GetDayTaboos = GetDayTaboos & "地空 "
        End Select
        ' From here on the rules run on every call, whether or not a month case matched, and their
        ' labels always follow the month-specific ones. These three compare the whole day pillar,
        ' so only one exact pillar fires each.
        If 日柱 = "戊午" Then GetDayTaboos = GetDayTaboos & "黄帝死（俗忌） "
        If 日柱 = "癸未" Then GetDayTaboos = GetDayTaboos & "土公忌（俗忌） "
        If 日柱 = "乙未" Then GetDayTaboos = GetDayTaboos & "土公死（俗忌） "
        ' This ignores the month, so it can stack with a month label for the same branch. For
        ' example, in month 寅 a day with branch 亥 gets "收日（忌用） " and then "重日（忌用） ".
        If 值神 = "巳" Or 值神 = "亥" Then GetDayTaboos = GetDayTaboos & "重日（忌用） "
        ' And binds tighter than Or, and the parentheses keep each day-and-mansion pair together.
        ' Day 15 fires with 亢 or 牛, day 16 only with 亢, and day 30 only with 娄. Any other pairing,
        ' or a mansion name with extra characters, adds nothing.
        If ((日数 = 8 Or 日数 = 9 Or 日数 = 23 Or 日数 = 24) And 宿名 = "虚") Or (日数 = 30 And 宿名 = "娄") Or (日数 = 1 And 宿名 = "角") Or ((日数 = 15 Or 日数 = 16) And 宿名 = "亢") Or (日数 = 15 And 宿名 = "牛") Then GetDayTaboos = GetDayTaboos & "真灭没日（忌用） "
    End Function

End Module
