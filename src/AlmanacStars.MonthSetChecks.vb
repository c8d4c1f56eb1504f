Partial Module AlmanacStars

    ''' <summary>
    ''' Month must be 1 to 12; any other value returns False. The branch repeats every four months:
    ''' 寅, 亥, 巳, 申.
    ''' </summary>
    Public Function IsTravelingStarByMonth(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "寅") Or (A_0 = 2 And A_1 = "亥") Or (A_0 = 3 And A_1 = "巳") Or (A_0 = 4 And A_1 = "申") Or (A_0 = 5 And A_1 = "寅") Or (A_0 = 6 And A_1 = "亥") Or (A_0 = 7 And A_1 = "巳") Or (A_0 = 8 And A_1 = "申") Or (A_0 = 9 And A_1 = "寅") Or (A_0 = 10 And A_1 = "亥") Or (A_0 = 11 And A_1 = "巳") Or (A_0 = 12 And A_1 = "申") Then
            IsTravelingStarByMonth = True
        Else
            IsTravelingStarByMonth = False
        End If
    End Function


    Public Function IsSeasonalTriadPair(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        ' And binds tighter than Or, so each clause pairs a three-branch group for A_0 with its
        ' own set for A_1. The check is one-way: (寅, 巳) is True but (巳, 寅) is False.
        If ((A_0 = "寅") Or (A_0 = "卯") Or (A_0 = "辰")) And ((A_1 = "巳") Or (A_1 = "酉") Or (A_1 = "丑")) Or ((A_0 = "巳") Or (A_0 = "午") Or (A_0 = "未")) And ((A_1 = "申") Or (A_1 = "子") Or (A_1 = "辰")) Or ((A_0 = "申") Or (A_0 = "酉") Or (A_0 = "戌")) And ((A_1 = "亥") Or (A_1 = "卯") Or (A_1 = "未")) Or ((A_0 = "亥") Or (A_0 = "子") Or (A_0 = "丑")) And ((A_1 = "寅") Or (A_1 = "午") Or (A_1 = "戌")) Then
            IsSeasonalTriadPair = True
        Else
            IsSeasonalTriadPair = False
        End If
    End Function


    ''' <summary>
    ''' Each month steps back three branches: 辰, 丑, 戌, 未, and so on to 巳 in month 12.
    ''' </summary>
    Public Function IsMonthTombBranch(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "辰") Or (A_0 = 2 And A_1 = "丑") Or (A_0 = 3 And A_1 = "戌") Or (A_0 = 4 And A_1 = "未") Or (A_0 = 5 And A_1 = "卯") Or (A_0 = 6 And A_1 = "子") Or (A_0 = 7 And A_1 = "酉") Or (A_0 = 8 And A_1 = "午") Or (A_0 = 9 And A_1 = "寅") Or (A_0 = 10 And A_1 = "亥") Or (A_0 = 11 And A_1 = "申") Or (A_0 = 12 And A_1 = "巳") Then
            IsMonthTombBranch = True
        Else
            IsMonthTombBranch = False
        End If
    End Function


    ''' <summary>
    ''' Month n matches the branch n-1 steps after 亥, e.g. month 5 gives 卯.
    ''' </summary>
    Public Function IsMonthBranchFromHai(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "亥") Or (A_0 = 2 And A_1 = "子") Or (A_0 = 3 And A_1 = "丑") Or (A_0 = 4 And A_1 = "寅") Or (A_0 = 5 And A_1 = "卯") Or (A_0 = 6 And A_1 = "辰") Or (A_0 = 7 And A_1 = "巳") Or (A_0 = 8 And A_1 = "午") Or (A_0 = 9 And A_1 = "未") Or (A_0 = 10 And A_1 = "申") Or (A_0 = 11 And A_1 = "酉") Or (A_0 = 12 And A_1 = "戌") Then
            IsMonthBranchFromHai = True
        Else
            IsMonthBranchFromHai = False
        End If
    End Function


    ''' <summary>
    ''' Month n matches the branch n-1 steps after 丑, so month 12 wraps round to 子.
    ''' </summary>
    Public Function IsMonthBranchFromChou(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "丑") Or (A_0 = 2 And A_1 = "寅") Or (A_0 = 3 And A_1 = "卯") Or (A_0 = 4 And A_1 = "辰") Or (A_0 = 5 And A_1 = "巳") Or (A_0 = 6 And A_1 = "午") Or (A_0 = 7 And A_1 = "未") Or (A_0 = 8 And A_1 = "申") Or (A_0 = 9 And A_1 = "酉") Or (A_0 = 10 And A_1 = "戌") Or (A_0 = 11 And A_1 = "亥") Or (A_0 = 12 And A_1 = "子") Then
            IsMonthBranchFromChou = True
        Else
            IsMonthBranchFromChou = False
        End If
    End Function

    ''' <summary>
    ''' Stems repeat: months 3, 9 and 12 all take 己, 4 and 10 take 壬, 5 and 11 take 癸; 丙 and 丁 never
    ''' match.
    ''' </summary>
    Public Function IsMonthStemMatch2(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "庚") Or (A_0 = 2 And A_1 = "辛") Or (A_0 = 3 And A_1 = "己") Or (A_0 = 4 And A_1 = "壬") Or (A_0 = 5 And A_1 = "癸") Or (A_0 = 6 And A_1 = "戊") Or (A_0 = 7 And A_1 = "甲") Or (A_0 = 8 And A_1 = "乙") Or (A_0 = 9 And A_1 = "己") Or (A_0 = 10 And A_1 = "壬") Or (A_0 = 11 And A_1 = "癸") Or (A_0 = 12 And A_1 = "己") Then
            IsMonthStemMatch2 = True
        Else
            IsMonthStemMatch2 = False
        End If
    End Function

    ''' <summary>
    ''' Only A_0 values 30 and 29 have entries; any other A_0 returns False whatever A_1 is. Days 7
    ''' and 12 match under both.
    ''' </summary>
    Public Function IsSpecialDayOfMonth(ByRef A_0 As Short, ByRef A_1 As Short) As Boolean
        If (A_0 = 30 And (A_1 = 1 Or A_1 = 7 Or A_1 = 12 Or A_1 = 17 Or A_1 = 23 Or A_1 = 30)) Or (A_0 = 29 And (A_1 = 3 Or A_1 = 7 Or A_1 = 12 Or A_1 = 26)) Then
            IsSpecialDayOfMonth = True
        Else
            IsSpecialDayOfMonth = False
        End If
    End Function
    Public Function IsSpecialDayNumber(ByRef A_0 As Short) As Boolean
        '六破:4,7,16,19,28
        If A_0 = 4 Or A_0 = 7 Or A_0 = 16 Or A_0 = 19 Or A_0 = 28 Then
            IsSpecialDayNumber = True
        Else
            IsSpecialDayNumber = False
        End If
    End Function
    ''' <summary>
    ''' Either test alone is enough: an A_1 of 7 or 8 returns True for any branch.
    ''' </summary>
    Public Function IsMetalBranchOrCode(ByRef A_0 As String, ByRef A_1 As Short) As Boolean
        If A_0 = "酉" Or A_0 = "申" Or A_1 = 7 Or A_1 = 8 Then
            IsMetalBranchOrCode = True
        Else
            IsMetalBranchOrCode = False
        End If
    End Function
    Public Function IsOpposingBranchPair(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        ' Every pair is listed in both orders, so argument order does not matter; a branch paired
        ' with itself returns False. Relies on And binding tighter than Or.
        If (A_0 = "子" And A_1 = "未" Or A_0 = "丑" And A_1 = "午" Or A_0 = "寅" And A_1 = "巳" Or A_0 = "卯" And A_1 = "辰" Or A_0 = "申" And A_1 = "亥" Or A_0 = "酉" And A_1 = "戌" Or A_0 = "未" And A_1 = "子" Or A_0 = "午" And A_1 = "丑" Or A_0 = "巳" And A_1 = "寅" Or A_0 = "辰" And A_1 = "卯" Or A_0 = "亥" And A_1 = "申" Or A_0 = "戌" And A_1 = "酉") Then
            IsOpposingBranchPair = True
        Else
            IsOpposingBranchPair = False
        End If
    End Function
    ''' <summary>
    ''' A_0 must be the full two-character stem-branch string; a lone stem or branch never matches.
    ''' </summary>
    Public Function IsSpecialPillarSetA(ByRef A_0 As String) As Boolean
        If A_0 = "甲寅" Or A_0 = "乙卯" Or A_0 = "丙午" Or A_0 = "丁巳" Or A_0 = "庚申" Or A_0 = "辛酉" Or A_0 = "壬子" Or A_0 = "癸亥" Or A_0 = "戊辰" Or A_0 = "戊戌" Or A_0 = "己丑" Or A_0 = "己未" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsBranchCombinePair(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        ' One A_1 branch per three-branch group, and the check is one-way: (寅, 亥) is True but (亥,
        ' 寅) is False.
        If ((A_0 = "寅" Or A_0 = "卯" Or A_0 = "辰") And A_1 = "亥") Or ((A_0 = "巳" Or A_0 = "午" Or A_0 = "未") And A_1 = "寅") Or _
            ((A_0 = "申" Or A_0 = "酉" Or A_0 = "戌") And A_1 = "巳") Or ((A_0 = "亥" Or A_0 = "子" Or A_0 = "丑") And A_1 = "申") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A_0 is a single branch but A_1 must be a full stem-branch pillar.
    ''' </summary>
    Public Function IsPillarPairMatch(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        If ((A_0 = "寅" Or A_0 = "卯" Or A_0 = "辰") And A_1 = "乙未") Or ((A_0 = "巳" Or A_0 = "午" Or A_0 = "未") And A_1 = "丙戌") Or _
            ((A_0 = "申" Or A_0 = "酉" Or A_0 = "戌") And A_1 = "辛丑") Or ((A_0 = "亥" Or A_0 = "子" Or A_0 = "丑") And A_1 = "壬辰") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Months 5, 6 and 9 to 12 match the same branches as set four. Here 亥 and 午 each match two
    ''' months while 子 and 巳 match none.
    ''' </summary>
    Public Function IsMonthBranchSetThree(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "午") Or (A_0 = 2 And A_1 = "亥") Or (A_0 = 3 And A_1 = "申") Or (A_0 = 4 And A_1 = "丑") Or (A_0 = 5 And A_1 = "卯") Or (A_0 = 6 And A_1 = "戌") Or (A_0 = 7 And A_1 = "亥") Or (A_0 = 8 And A_1 = "午") Or (A_0 = 9 And A_1 = "未") Or (A_0 = 10 And A_1 = "寅") Or (A_0 = 11 And A_1 = "酉") Or (A_0 = 12 And A_1 = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchSetFour(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' Every branch matches exactly one month.
        If (A_0 = 1 And A_1 = "亥") Or (A_0 = 2 And A_1 = "午") Or (A_0 = 3 And A_1 = "丑") Or (A_0 = 4 And A_1 = "申") Or (A_0 = 5 And A_1 = "卯") Or (A_0 = 6 And A_1 = "戌") Or (A_0 = 7 And A_1 = "巳") Or (A_0 = 8 And A_1 = "子") Or (A_0 = 9 And A_1 = "未") Or (A_0 = 10 And A_1 = "寅") Or (A_0 = 11 And A_1 = "酉") Or (A_0 = 12 And A_1 = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsLunarMansionSet(ByRef A_0 As String) As Boolean
        ' Exact character match, so only these written forms count, e.g. 娄.
        If A_0 = "角" Or A_0 = "亢" Or A_0 = "奎" Or A_0 = "娄" Or A_0 = "牛" Or A_0 = "鬼" Or A_0 = "星" Then Return True Else Return False
    End Function
    Public Function IsMonthBranchSetFive(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' The branch advances five places each month, 辰 to 酉 to 寅, reaching all twelve branches
        ' once.
        If (A_0 = 1 And A_1 = "辰") Or (A_0 = 2 And A_1 = "酉") Or (A_0 = 3 And A_1 = "寅") Or (A_0 = 4 And A_1 = "未") Or (A_0 = 5 And A_1 = "子") Or (A_0 = 6 And A_1 = "巳") Or (A_0 = 7 And A_1 = "戌") Or (A_0 = 8 And A_1 = "卯") Or (A_0 = 9 And A_1 = "申") Or (A_0 = 10 And A_1 = "丑") Or (A_0 = 11 And A_1 = "午") Or (A_0 = 12 And A_1 = "亥") Then Return True Else Return False
    End Function
    Public Function IsSpecialPillarSetB(ByRef A_0 As String) As Boolean
        If A_0 = "戊寅" Or A_0 = "丁丑" Or A_0 = "丙戌" Or A_0 = "乙未" Or A_0 = "甲辰" Or A_0 = "癸丑" Or A_0 = "壬戌" Then Return True Else Return False
    End Function
    Public Function IsDogBranch(ByRef A_0 As String) As Boolean
        If A_0 = "戌" Then Return True Else Return False
    End Function
    Public Function IsCombinedBranchPairSet(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        ' With no inner parentheses, And binds tighter than Or, so each A_0 group pairs only with
        ' the set after it. 未 with 未 returns True.
        If (A_0 = "寅" Or A_0 = "卯" Or A_0 = "辰") And (A_1 = "巳" Or A_1 = "午") Or (A_0 = "巳" Or A_0 = "午" Or A_0 = "未") And (A_1 = "戌" Or A_1 = "未" Or A_1 = "辰" Or A_1 = "丑") Or (A_0 = "申" Or A_0 = "酉" Or A_0 = "戌") And (A_1 = "亥" Or A_1 = "子") Or (A_0 = "亥" Or A_0 = "子" Or A_0 = "丑") And (A_1 = "寅" Or A_1 = "卯") Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
