' Answers yes-or-no table lookups over stems, branches and two-character pillars. Each function
' tests its string or month arguments against a fixed table, written out as one Boolean
' expression. The functions share no state and none calls another, so they can be used in any
' order, and each result depends only on its arguments. Arguments are compared as whole strings,
' so a pillar must be exactly two characters and a stem or branch exactly one. Any other value
' falls through to False, and so does a month outside 1 to 12. No function assigns to its ByRef
' parameters.
Partial Module AlmanacStars
    Public Function IsFiveHarmonyPair(ByRef monthPillar As String, ByRef dayPillar As String) As Boolean
        ' And binds tighter than Or, so each "a And b Or c And d" forms two pairs. Both orders of
        ' every pair are listed, which makes the test symmetric: 甲寅 with 乙卯 and 乙卯 with 甲寅 are
        ' both True. 甲寅 with 丁卯 is False because those stems are not partnered.
        If monthPillar = "甲寅" And dayPillar = "乙卯" Or monthPillar = "乙卯" And dayPillar = "甲寅" _
      Or monthPillar = "戊寅" And dayPillar = "己卯" Or monthPillar = "己卯" And dayPillar = "戊寅" _
       Or monthPillar = "丙寅" And dayPillar = "丁卯" Or monthPillar = "丁卯" And dayPillar = "丙寅" _
       Or monthPillar = "庚寅" And dayPillar = "辛卯" Or monthPillar = "辛卯" And dayPillar = "庚寅" _
       Or monthPillar = "壬寅" And dayPillar = "癸卯" Or monthPillar = "癸卯" And dayPillar = "壬寅" _
            Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsStemPairMatch(ByRef yearStem As String, ByRef dayStem As String) As Boolean
        ' Each of the ten year stems accepts exactly one day stem, and the table is not symmetric.
        ' 乙 with 庚 is True, but 庚 with 乙 is False because 庚 only accepts 庚.
        If yearStem = "甲" And dayStem = "甲" Or yearStem = "乙" And dayStem = "庚" Or yearStem = "丙" And dayStem = "丙" Or yearStem = "丁" And dayStem = "壬" Or yearStem = "戊" And dayStem = "壬" Or yearStem = "己" And dayStem = "甲" Or yearStem = "庚" And dayStem = "庚" Or yearStem = "辛" And dayStem = "丙" Or yearStem = "壬" And dayStem = "壬" Or yearStem = "癸" And dayStem = "戊" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsBranchPairOpposition(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' Six branch pairs appear in both directions: 寅亥, 卯戌, 辰酉, 巳申, 午未 and 子丑. So each branch
        ' has exactly one partner, and swapping the arguments never changes the result.
        If monthBranch = "寅" And dayBranch = "亥" Or monthBranch = "卯" And dayBranch = "戌" Or monthBranch = "辰" And dayBranch = "酉" Or monthBranch = "巳" And dayBranch = "申" Or monthBranch = "午" And dayBranch = "未" Or monthBranch = "未" And dayBranch = "午" Or monthBranch = "申" And dayBranch = "巳" Or monthBranch = "酉" And dayBranch = "辰" Or monthBranch = "戌" And dayBranch = "卯" Or monthBranch = "亥" And dayBranch = "寅" Or monthBranch = "子" And dayBranch = "丑" Or monthBranch = "丑" And dayBranch = "子" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' monthBranch is grouped into runs of three consecutive branches. dayBranch must be the first
    ''' branch of monthBranch's run, for example 卯 with 寅 matches but 卯 with 卯 does not.
    ''' </summary>
    Public Function IsBranchPairHarmony(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' The last run wraps around as 亥, 子, 丑, so month 丑 with day 亥 is True. A day branch that
        ' starts no run, such as 卯, is always False.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And dayBranch = "寅") Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And dayBranch = "巳") Or ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And dayBranch = "申") Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And dayBranch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsBranchPairClash(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' Each run of three month branches accepts its own day branches. The 申酉戌 run accepts four
        ' (辰, 戌, 丑, 未), while every other run accepts two. So month 酉 with day 戌 is True, month 酉
        ' with day 亥 is False, and month 寅 with day 子 is True.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (dayBranch = "亥" Or dayBranch = "子")) Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (dayBranch = "寅" Or dayBranch = "卯")) Or ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (dayBranch = "辰" Or dayBranch = "戌" Or dayBranch = "丑" Or dayBranch = "未")) Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (dayBranch = "申" Or dayBranch = "酉")) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Each month names one branch, and all twelve branches appear once. Odd months walk 亥 to 辰
        ' and even months walk 巳 to 戌, so month 7 expects 寅.
        If (month = 1 And branch = "亥") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "子") Or (month = 4 And branch = "午") Or (month = 5 And branch = "丑") Or (month = 6 And branch = "未") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "申") Or (month = 9 And branch = "卯") Or (month = 10 And branch = "酉") Or (month = 11 And branch = "辰") Or (month = 12 And branch = "戌") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchCycleMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' 寅, 巳, 申 and 亥 repeat every four months, so months 1, 5 and 9 all accept 寅. Month 3 with
        ' 寅 is False.
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "申") Or (month = 4 And branch = "亥") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "申") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "寅") Or (month = 10 And branch = "巳") Or (month = 11 And branch = "申") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchPairMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Consecutive months share a branch, and each pair moves two branches on. Months 1 and 2
        ' take 申, while months 11 and 12 take 午.
        If (month = 1 And branch = "申") Or (month = 2 And branch = "申") Or (month = 3 And branch = "戌") Or (month = 4 And branch = "戌") Or (month = 5 And branch = "子") Or (month = 6 And branch = "子") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "寅") Or (month = 9 And branch = "辰") Or (month = 10 And branch = "辰") Or (month = 11 And branch = "午") Or (month = 12 And branch = "午") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchInverseMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Odd months take 子 to 巳 in order and even months take 午 to 亥. So month 6 matches 申, and
        ' each branch belongs to exactly one month.
        If (month = 1 And branch = "子") Or (month = 2 And branch = "午") Or (month = 3 And branch = "丑") Or (month = 4 And branch = "未") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "申") Or (month = 7 And branch = "卯") Or (month = 8 And branch = "酉") Or (month = 9 And branch = "辰") Or (month = 10 And branch = "戌") Or (month = 11 And branch = "巳") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchOrderMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Odd months take 寅 to 未 and even months take 申 to 丑, wrapping past 亥. For example, month
        ' 10 matches 子.
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "申") Or (month = 3 And branch = "卯") Or (month = 4 And branch = "酉") Or (month = 5 And branch = "辰") Or (month = 6 And branch = "戌") Or (month = 7 And branch = "巳") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "午") Or (month = 10 And branch = "子") Or (month = 11 And branch = "未") Or (month = 12 And branch = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchTriadMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Uses the same four branches as IsMonthBranchCycleMatch, but in the order 申, 巳, 寅, 亥. So
        ' month 3 accepts 寅 here, where that function expects 申.
        If (month = 1 And branch = "申") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "寅") Or (month = 4 And branch = "亥") Or (month = 5 And branch = "申") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "申") Or (month = 10 And branch = "巳") Or (month = 11 And branch = "寅") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthStemMatch(ByRef month As Short, ByRef stem As String) As Boolean
        ' Matches a stem, not a branch, and the table is not one-to-one. 庚 serves months 3 and 9,
        ' and 辛 serves months 6 and 12.
        If (month = 1 And stem = "丙") Or (month = 2 And stem = "丁") Or (month = 3 And stem = "庚") Or (month = 4 And stem = "己") Or (month = 5 And stem = "戊") Or (month = 6 And stem = "辛") Or (month = 7 And stem = "壬") Or (month = 8 And stem = "癸") Or (month = 9 And stem = "庚") Or (month = 10 And stem = "乙") Or (month = 11 And stem = "甲") Or (month = 12 And stem = "辛") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchSixMatch(ByRef month As Short, ByRef branch As String) As Boolean
        ' The branches repeat every six months, stepping back two branches per month from 酉. So
        ' months 4 and 10 both accept 卯.
        If (month = 1 And branch = "酉") Or (month = 2 And branch = "未") Or (month = 3 And branch = "巳") Or (month = 4 And branch = "卯") Or (month = 5 And branch = "丑") Or (month = 6 And branch = "亥") Or (month = 7 And branch = "酉") Or (month = 8 And branch = "未") Or (month = 9 And branch = "巳") Or (month = 10 And branch = "卯") Or (month = 11 And branch = "丑") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchTwelveShift(ByRef month As Short, ByRef branch As String) As Boolean
        ' All twelve branches appear once. Odd months step 巳, 未, 酉, 亥, 丑, 卯 and even months step
        ' 戌, 子, 寅, 辰, 午, 申, so month 9 matches 丑.
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "戌") Or (month = 3 And branch = "未") Or (month = 4 And branch = "子") Or (month = 5 And branch = "酉") Or (month = 6 And branch = "寅") Or (month = 7 And branch = "亥") Or (month = 8 And branch = "辰") Or (month = 9 And branch = "丑") Or (month = 10 And branch = "午") Or (month = 11 And branch = "卯") Or (month = 12 And branch = "申") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsPillarCombination(ByRef branch1 As String, ByRef branch2 As String, ByRef pillar As String) As Boolean
        ' branch1 picks a run of three. For the 寅卯辰 and 亥子丑 runs only pillar is tested and branch2
        ' is ignored; for the other two runs only branch2 is tested. So branch1 卯 with pillar 戊子
        ' is True whatever branch2 holds.
        If ((branch1 = "寅" Or branch1 = "卯" Or branch1 = "辰") And (pillar = "戊子")) Or ((branch1 = "巳" Or branch1 = "午" Or branch1 = "未") And (branch2 = "辰" Or branch2 = "巳")) Or ((branch1 = "申" Or branch1 = "酉" Or branch1 = "戌") And (branch2 = "午" Or branch2 = "未")) Or ((branch1 = "亥" Or branch1 = "子" Or branch1 = "丑") And (pillar = "甲戌")) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsSpecialPillar(ByRef z As String) As Boolean
        ' Only these five exact pillars return True. Any other pillar, such as 戊子, and any single
        ' character return False.
        If (z = "戊寅") Or (z = "己卯") Or (z = "辛巳") Or (z = "庚寅") Or (z = "壬子") Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
