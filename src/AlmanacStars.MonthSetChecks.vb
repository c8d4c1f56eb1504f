' Holds independent Boolean lookups that test whether a month number, a month branch, a lunar day
' number or a day pillar string falls in a fixed table of stem and branch values. No function
' keeps state or calls another, so they can be called in any order. Each compares its ByRef
' arguments with literals without assigning to them, and returns True only on an exact match.
' Month tables cover months 1 to 12, so any other month returns False. Several functions share the
' same grouping of month branches into four three-branch sets.
Partial Module AlmanacStars

    ''' <summary>
    ''' Four branches repeat every four months: 寅, 亥, 巳, 申 for months 1 to 4, again for 5 to 8 and 9
    ''' to 12, so month 5 with 寅 returns True just as month 1 does.
    ''' </summary>
    Public Function IsTravelingStarByMonth(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "亥") Or (month = 3 And branch = "巳") Or (month = 4 And branch = "申") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "亥") Or (month = 7 And branch = "巳") Or (month = 8 And branch = "申") Or (month = 9 And branch = "寅") Or (month = 10 And branch = "亥") Or (month = 11 And branch = "巳") Or (month = 12 And branch = "申") Then
            IsTravelingStarByMonth = True
        Else
            IsTravelingStarByMonth = False
        End If
    End Function


    ''' <summary>
    ''' Each month group is allowed three day branches; for example monthBranch 午 with dayBranch 子
    ''' is True, but 午 with 巳 is False.
    ''' </summary>
    Public Function IsSeasonalTriadPair(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' And binds tighter than Or, so each clause pairs a three-branch group for monthBranch with
        ' its own set for dayBranch. The check is one-way: (寅, 巳) is True but (巳, 寅) is False.
        If ((monthBranch = "寅") Or (monthBranch = "卯") Or (monthBranch = "辰")) And ((dayBranch = "巳") Or (dayBranch = "酉") Or (dayBranch = "丑")) Or ((monthBranch = "巳") Or (monthBranch = "午") Or (monthBranch = "未")) And ((dayBranch = "申") Or (dayBranch = "子") Or (dayBranch = "辰")) Or ((monthBranch = "申") Or (monthBranch = "酉") Or (monthBranch = "戌")) And ((dayBranch = "亥") Or (dayBranch = "卯") Or (dayBranch = "未")) Or ((monthBranch = "亥") Or (monthBranch = "子") Or (monthBranch = "丑")) And ((dayBranch = "寅") Or (dayBranch = "午") Or (dayBranch = "戌")) Then
            IsSeasonalTriadPair = True
        Else
            IsSeasonalTriadPair = False
        End If
    End Function


    ''' <summary>
    ''' Within each block of four months the branch steps back three places in the twelve-branch
    ''' order starting at 子: 辰, 丑, 戌, 未 for months 1 to 4, then 卯, 子, 酉, 午, then 寅, 亥, 申, 巳.
    ''' </summary>
    Public Function IsMonthTombBranch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "辰") Or (month = 2 And branch = "丑") Or (month = 3 And branch = "戌") Or (month = 4 And branch = "未") Or (month = 5 And branch = "卯") Or (month = 6 And branch = "子") Or (month = 7 And branch = "酉") Or (month = 8 And branch = "午") Or (month = 9 And branch = "寅") Or (month = 10 And branch = "亥") Or (month = 11 And branch = "申") Or (month = 12 And branch = "巳") Then
            IsMonthTombBranch = True
        Else
            IsMonthTombBranch = False
        End If
    End Function


    ''' <summary>
    ''' Month 1 maps to 亥 and each later month advances one place through the branch cycle, wrapping
    ''' from 亥 to 子, so month 2 is 子 and month 12 is 戌.
    ''' </summary>
    Public Function IsMonthBranchFromHai(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "亥") Or (month = 2 And branch = "子") Or (month = 3 And branch = "丑") Or (month = 4 And branch = "寅") Or (month = 5 And branch = "卯") Or (month = 6 And branch = "辰") Or (month = 7 And branch = "巳") Or (month = 8 And branch = "午") Or (month = 9 And branch = "未") Or (month = 10 And branch = "申") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "戌") Then
            IsMonthBranchFromHai = True
        Else
            IsMonthBranchFromHai = False
        End If
    End Function


    ''' <summary>
    ''' Same stepping as IsMonthBranchFromHai but starting two places later: month 1 is 丑, month 11
    ''' is 亥 and month 12 wraps to 子.
    ''' </summary>
    Public Function IsMonthBranchFromChou(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "丑") Or (month = 2 And branch = "寅") Or (month = 3 And branch = "卯") Or (month = 4 And branch = "辰") Or (month = 5 And branch = "巳") Or (month = 6 And branch = "午") Or (month = 7 And branch = "未") Or (month = 8 And branch = "申") Or (month = 9 And branch = "酉") Or (month = 10 And branch = "戌") Or (month = 11 And branch = "亥") Or (month = 12 And branch = "子") Then
            IsMonthBranchFromChou = True
        Else
            IsMonthBranchFromChou = False
        End If
    End Function

    ''' <summary>
    ''' Each month accepts exactly one stem, but a stem can match several months: 己 in months 3, 9
    ''' and 12, 壬 in 4 and 10, 癸 in 5 and 11.
    ''' </summary>
    Public Function IsRepeatStem(ByRef month As Short, ByRef stem As String) As Boolean
        If (month = 1 And stem = "庚") Or (month = 2 And stem = "辛") Or (month = 3 And stem = "己") Or (month = 4 And stem = "壬") Or (month = 5 And stem = "癸") Or (month = 6 And stem = "戊") Or (month = 7 And stem = "甲") Or (month = 8 And stem = "乙") Or (month = 9 And stem = "己") Or (month = 10 And stem = "壬") Or (month = 11 And stem = "癸") Or (month = 12 And stem = "己") Then
            IsRepeatStem = True
        Else
            IsRepeatStem = False
        End If
    End Function

    ''' <summary>
    ''' Only monthDays values 30 and 29 have entries; any other monthDays returns False whatever
    ''' lunarDay is. Days 7 and 12 match under both.
    ''' </summary>
    Public Function IsSpecialDayOfMonth(ByRef monthDays As Short, ByRef lunarDay As Short) As Boolean
        ' Both conditions must hold together: lunarDay 30 is True only with monthDays 30 and
        ' lunarDay 3 only with monthDays 29, so (29, 30) returns False.
        If (monthDays = 30 And (lunarDay = 1 Or lunarDay = 7 Or lunarDay = 12 Or lunarDay = 17 Or lunarDay = 23 Or lunarDay = 30)) Or (monthDays = 29 And (lunarDay = 3 Or lunarDay = 7 Or lunarDay = 12 Or lunarDay = 26)) Then
            IsSpecialDayOfMonth = True
        Else
            IsSpecialDayOfMonth = False
        End If
    End Function
    ''' <summary>
    ''' Any lunarDay outside the five listed values, including 0 or a negative number, returns
    ''' False; no range check is made.
    ''' </summary>
    Public Function IsSpecialDayNumber(ByRef lunarDay As Short) As Boolean
        '六破:4,7,16,19,28
        If lunarDay = 4 Or lunarDay = 7 Or lunarDay = 16 Or lunarDay = 19 Or lunarDay = 28 Then
            IsSpecialDayNumber = True
        Else
            IsSpecialDayNumber = False
        End If
    End Function
    ''' <summary>
    ''' Either test alone is enough: a lunarDay of 7 or 8 returns True for any branch.
    ''' </summary>
    Public Function IsMetalBranchOrCode(ByRef dayBranch As String, ByRef lunarDay As Short) As Boolean
        If dayBranch = "酉" Or dayBranch = "申" Or lunarDay = 7 Or lunarDay = 8 Then
            IsMetalBranchOrCode = True
        Else
            IsMetalBranchOrCode = False
        End If
    End Function
    ''' <summary>
    ''' Each of the six pairs is listed in both orders, so unlike IsSeasonalTriadPair and
    ''' IsBranchCombinePair the result does not depend on argument order: (子, 未) and (未, 子) both
    ''' return True.
    ''' </summary>
    Public Function IsOpposingBranchPair(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        If (monthBranch = "子" And dayBranch = "未" Or monthBranch = "丑" And dayBranch = "午" Or monthBranch = "寅" And dayBranch = "巳" Or monthBranch = "卯" And dayBranch = "辰" Or monthBranch = "申" And dayBranch = "亥" Or monthBranch = "酉" And dayBranch = "戌" Or monthBranch = "未" And dayBranch = "子" Or monthBranch = "午" And dayBranch = "丑" Or monthBranch = "巳" And dayBranch = "寅" Or monthBranch = "辰" And dayBranch = "卯" Or monthBranch = "亥" And dayBranch = "申" Or monthBranch = "戌" And dayBranch = "酉") Then
            IsOpposingBranchPair = True
        Else
            IsOpposingBranchPair = False
        End If
    End Function
    ''' <summary>
    ''' dayPillar must be the full two-character stem-branch string; a lone stem or branch never
    ''' matches.
    ''' </summary>
    Public Function IsSpecialPillarSetA(ByRef dayPillar As String) As Boolean
        ' Plain string equality, so extra spaces or a swapped stem and branch never match; 戊 and 己
        ' each appear with two branches, the other stems with one.
        If dayPillar = "甲寅" Or dayPillar = "乙卯" Or dayPillar = "丙午" Or dayPillar = "丁巳" Or dayPillar = "庚申" Or dayPillar = "辛酉" Or dayPillar = "壬子" Or dayPillar = "癸亥" Or dayPillar = "戊辰" Or dayPillar = "戊戌" Or dayPillar = "己丑" Or dayPillar = "己未" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Uses the same four three-branch month groups as IsSeasonalTriadPair, but each group accepts
    ''' a single day branch; for example monthBranch 酉 with dayBranch 巳 returns True.
    ''' </summary>
    Public Function IsBranchCombinePair(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' One dayBranch per three-branch group, and the check is one-way: (寅, 亥) is True but
        ' (亥, 寅) is False.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And dayBranch = "亥") Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And dayBranch = "寅") Or _
            ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And dayBranch = "巳") Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And dayBranch = "申") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' monthBranch is a single branch but dayPillar must be a full stem-branch pillar.
    ''' </summary>
    Public Function IsPillarPairMatch(ByRef monthBranch As String, ByRef dayPillar As String) As Boolean
        ' The parentheses tie each month group to its own pillar: 午 with 丙戌 returns True, while 寅
        ' with 丙戌 returns False because the 寅 group accepts only 乙未.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And dayPillar = "乙未") Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And dayPillar = "丙戌") Or _
            ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And dayPillar = "辛丑") Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And dayPillar = "壬辰") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Months 5, 6 and 9 to 12 accept the same branches as in IsMonthBranchSetFour. 亥 matches in
    ''' both months 2 and 7, and 午 in months 1 and 8.
    ''' </summary>
    Public Function IsMonthBranchSetThree(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "午") Or (month = 2 And branch = "亥") Or (month = 3 And branch = "申") Or (month = 4 And branch = "丑") Or (month = 5 And branch = "卯") Or (month = 6 And branch = "戌") Or (month = 7 And branch = "亥") Or (month = 8 And branch = "午") Or (month = 9 And branch = "未") Or (month = 10 And branch = "寅") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Relative to IsMonthBranchSetThree, months 1 and 2 swap branches, as do months 3 and 4, while
    ''' months 7 and 8 take different branches altogether.
    ''' </summary>
    Public Function IsMonthBranchSetFour(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "亥") Or (month = 2 And branch = "午") Or (month = 3 And branch = "丑") Or (month = 4 And branch = "申") Or (month = 5 And branch = "卯") Or (month = 6 And branch = "戌") Or (month = 7 And branch = "巳") Or (month = 8 And branch = "子") Or (month = 9 And branch = "未") Or (month = 10 And branch = "寅") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Exact match against seven single-character names; any other string, including a longer one
    ''' containing one of them, returns False.
    ''' </summary>
    Public Function IsLunarMansionSet(ByRef mansion As String) As Boolean
        If mansion = "角" Or mansion = "亢" Or mansion = "奎" Or mansion = "娄" Or mansion = "牛" Or mansion = "鬼" Or mansion = "星" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Each month advances the branch five places in the twelve-branch cycle, so the twelve months
    ''' use every branch once: month 1 is 辰 (4), month 2 is 酉 (4 + 5 = 9), month 5 wraps to 子 (7 + 5
    ''' = 12, so 0).
    ''' </summary>
    Public Function IsMonthBranchSetFive(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "辰") Or (month = 2 And branch = "酉") Or (month = 3 And branch = "寅") Or (month = 4 And branch = "未") Or (month = 5 And branch = "子") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "戌") Or (month = 8 And branch = "卯") Or (month = 9 And branch = "申") Or (month = 10 And branch = "丑") Or (month = 11 And branch = "午") Or (month = 12 And branch = "亥") Then Return True Else Return False
    End Function
    ''' <summary>
    ''' 丁丑 and 癸丑 share the branch 丑, and 丙戌 and 壬戌 share 戌, so the branch alone does not decide the
    ''' result; 乙未 and 丙戌 also appear in IsPillarPairMatch.
    ''' </summary>
    Public Function IsSpecialPillarSetB(ByRef dayPillar As String) As Boolean
        If dayPillar = "戊寅" Or dayPillar = "丁丑" Or dayPillar = "丙戌" Or dayPillar = "乙未" Or dayPillar = "甲辰" Or dayPillar = "癸丑" Or dayPillar = "壬戌" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' True only for the single character 戌; a pillar string such as 丙戌 returns False.
    ''' </summary>
    Public Function IsDogBranch(ByRef branch As String) As Boolean
        If branch = "戌" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Unlike IsSeasonalTriadPair, the day sets differ in size: the 巳 group accepts four day
    ''' branches and every other group two.
    ''' </summary>
    Public Function IsCombinedBranchPairSet(ByRef monthBranch As String, ByRef dayBranch As String) As Boolean
        ' With no inner parentheses, And binds tighter than Or, so each monthBranch group pairs only
        ' with the set after it. 未 with 未 returns True.
        If (monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (dayBranch = "巳" Or dayBranch = "午") Or (monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (dayBranch = "戌" Or dayBranch = "未" Or dayBranch = "辰" Or dayBranch = "丑") Or (monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (dayBranch = "亥" Or dayBranch = "子") Or (monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (dayBranch = "寅" Or dayBranch = "卯") Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
