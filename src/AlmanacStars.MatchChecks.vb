' Holds independent yes/no lookup tests for an almanac calendar. Each function compares a month
' number (1 to 12), a day number, or stem and branch strings against a fixed table written as one
' Boolean expression, and returns True only on an exact match. The functions share no state and
' call nothing, so they can be called in any order. In every expression And binds tighter than Or,
' which pairs each month clause with its own value; both operators evaluate every operand. A month
' outside 1 to 12 or any unlisted string falls through to False.
Partial Module AlmanacStars

    ''' <summary>
    ''' Months six apart share one branch, and months 1 to 6 step through every second branch
    ''' starting at 亥. For example, month 8 accepts only 丑, as month 2 does. The ByRef parameters
    ''' are only read, so the caller's variables are left as they were.
    ''' </summary>
    Public Function MatchesSixCycleBranch(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '流:玄胎
        If (monthNumber = 1 Or monthNumber = 7) And branch = "亥" Or
           (monthNumber = 2 Or monthNumber = 8) And branch = "丑" Or
           (monthNumber = 3 Or monthNumber = 9) And branch = "卯" Or
           (monthNumber = 4 Or monthNumber = 10) And branch = "巳" Or
           (monthNumber = 5 Or monthNumber = 11) And branch = "未" Or
           (monthNumber = 6 Or monthNumber = 12) And branch = "酉" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Months four apart share one branch: months 1, 5 and 9 all accept 子, and month 10 accepts 酉
    ''' like months 2 and 6. Only four distinct branches can ever return True.
    ''' </summary>
    Public Function MatchesTriadBranch(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '流:青龍;六害
        If (monthNumber = 1 Or monthNumber = 5 Or monthNumber = 9) And branch = "子" Or
           (monthNumber = 2 Or monthNumber = 6 Or monthNumber = 10) And branch = "酉" Or
           (monthNumber = 3 Or monthNumber = 7 Or monthNumber = 11) And branch = "午" Or
           (monthNumber = 4 Or monthNumber = 8 Or monthNumber = 12) And branch = "卯" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Each month accepts exactly one branch, and all twelve branches differ, so for a given branch
    ''' at most one month returns True. For example, month 4 with 卯 is False because month 4 accepts
    ''' only 酉; 卯 belongs to month 5.
    ''' </summary>
    Public Function MatchesIndexedBranchA(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '驛馬
        If monthNumber = 1 And branch = "午" Or monthNumber = 2 And branch = "寅" Or monthNumber = 3 And branch = "辰" Or
           monthNumber = 4 And branch = "酉" Or monthNumber = 5 And branch = "卯" Or monthNumber = 6 And branch = "申" Or
           monthNumber = 7 And branch = "丑" Or monthNumber = 8 And branch = "巳" Or monthNumber = 9 And branch = "子" Or
           monthNumber = 10 And branch = "亥" Or monthNumber = 11 And branch = "未" Or monthNumber = 12 And branch = "戌" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Tests an unordered pair. Each of six branch pairs is listed in both orders, so swapping the
    ''' arguments never changes the result: 寅 with 亥 and 亥 with 寅 are both True. Every branch has
    ''' exactly one partner, and two equal branches always give False.
    ''' </summary>
    Public Function ArePairedBranchesA(ByRef firstBranch As String, ByRef secondBranch As String) As Boolean

        ''>羊刃;驛馬;旬丁;天乙;金錢
        If firstBranch = "寅" And secondBranch = "亥" Or firstBranch = "卯" And secondBranch = "午" Or firstBranch = "辰" And secondBranch = "丑" Or
           firstBranch = "巳" And secondBranch = "申" Or firstBranch = "午" And secondBranch = "卯" Or firstBranch = "未" And secondBranch = "戌" Or
           firstBranch = "申" And secondBranch = "巳" Or firstBranch = "酉" And secondBranch = "子" Or firstBranch = "戌" And secondBranch = "未" Or
           firstBranch = "亥" And secondBranch = "寅" Or firstBranch = "子" And secondBranch = "酉" Or firstBranch = "丑" And secondBranch = "辰" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Has the same symmetric shape as ArePairedBranchesA but uses six other pairs (寅-巳, 卯-子, 辰-未,
    ''' 申-亥, 午-酉, 戌-丑). Each branch's partner here differs from its partner there, so no pair is
    ''' True in both functions.
    ''' </summary>
    Public Function ArePairedBranchesB(ByRef firstBranch As String, ByRef secondBranch As String) As Boolean

        ''>龍德:青龍;天醫;德建:三吉;四吉
        If firstBranch = "寅" And secondBranch = "巳" Or firstBranch = "卯" And secondBranch = "子" Or firstBranch = "辰" And secondBranch = "未" Or
           firstBranch = "巳" And secondBranch = "寅" Or firstBranch = "午" And secondBranch = "酉" Or firstBranch = "未" And secondBranch = "辰" Or
           firstBranch = "申" And secondBranch = "亥" Or firstBranch = "酉" And secondBranch = "午" Or firstBranch = "戌" And secondBranch = "丑" Or
           firstBranch = "亥" And secondBranch = "申" Or firstBranch = "子" And secondBranch = "卯" Or firstBranch = "丑" And secondBranch = "戌" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Each month has one accepted branch, and no two months share one. Month 2 accepts 子 while
    ''' month 9 accepts 未, so 子 in month 9 gives False.
    ''' </summary>
    Public Function MatchesIndexedBranchB(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        ''旬空;天哭;月空
        If monthNumber = 1 And branch = "巳" Or monthNumber = 2 And branch = "子" Or monthNumber = 3 And branch = "丑" Or
           monthNumber = 4 And branch = "申" Or monthNumber = 5 And branch = "卯" Or monthNumber = 6 And branch = "戌" Or
           monthNumber = 7 And branch = "亥" Or monthNumber = 8 And branch = "午" Or monthNumber = 9 And branch = "未" Or
           monthNumber = 10 And branch = "寅" Or monthNumber = 11 And branch = "酉" Or monthNumber = 12 And branch = "辰" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' The table falls into runs of three consecutive branches. Months 11, 12 and 1 take 申, 酉, 戌;
    ''' months 2 to 4 take 巳, 午, 未; months 5 to 7 take 寅, 卯, 辰; months 8 to 10 take 亥, 子, 丑.
    ''' </summary>
    Public Function MatchesIndexedBranchC(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        ''鑾黎土;神輿;空亡;太陽
        If monthNumber = 1 And branch = "戌" Or monthNumber = 2 And branch = "巳" Or monthNumber = 3 And branch = "午" Or
           monthNumber = 4 And branch = "未" Or monthNumber = 5 And branch = "寅" Or monthNumber = 6 And branch = "卯" Or
           monthNumber = 7 And branch = "辰" Or monthNumber = 8 And branch = "亥" Or monthNumber = 9 And branch = "子" Or
           monthNumber = 10 And branch = "丑" Or monthNumber = 11 And branch = "申" Or monthNumber = 12 And branch = "酉" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Within each group of four months the accepted branch moves three places forward. Months 1 to
    ''' 4 start at 寅 (寅, 巳, 申, 亥), months 5 to 8 start at 卯, and months 9 to 12 start at 辰, so month
    ''' 7 accepts 酉.
    ''' </summary>
    Public Function MatchesIndexedBranchD(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '官符
        If monthNumber = 1 And branch = "寅" Or monthNumber = 2 And branch = "巳" Or monthNumber = 3 And branch = "申" Or
           monthNumber = 4 And branch = "亥" Or monthNumber = 5 And branch = "卯" Or monthNumber = 6 And branch = "午" Or
           monthNumber = 7 And branch = "酉" Or monthNumber = 8 And branch = "子" Or monthNumber = 9 And branch = "辰" Or
           monthNumber = 10 And branch = "未" Or monthNumber = 11 And branch = "戌" Or monthNumber = 12 And branch = "丑" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Within each group of four months the accepted branch moves three places backward. Months 1
    ''' to 4 give 辰, 丑, 戌, 未; months 5 to 8 start from 卯; months 9 to 12 start from 寅, so month 11
    ''' accepts 申.
    ''' </summary>
    Public Function MatchesIndexedBranchE(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        ''>德合: 月德、月合
        If monthNumber = 1 And branch = "辰" Or monthNumber = 2 And branch = "丑" Or monthNumber = 3 And branch = "戌" Or
           monthNumber = 4 And branch = "未" Or monthNumber = 5 And branch = "卯" Or monthNumber = 6 And branch = "子" Or
           monthNumber = 7 And branch = "酉" Or monthNumber = 8 And branch = "午" Or monthNumber = 9 And branch = "寅" Or
           monthNumber = 10 And branch = "亥" Or monthNumber = 11 And branch = "申" Or monthNumber = 12 And branch = "巳" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Compares a stem rather than a branch. Months 3, 6, 9 and 12 all accept 己, and every other
    ''' month accepts one stem of its own. 戊 is listed for no month, so it always gives False.
    ''' </summary>
    Public Function MatchesHeavenlyStem(ByRef monthNumber As Short, ByRef stem As String) As Boolean

        ''>三吉:天月德、天月合、天德合
        If monthNumber = 1 And stem = "甲" Or monthNumber = 2 And stem = "乙" Or
           (monthNumber = 3 Or monthNumber = 6 Or monthNumber = 9 Or monthNumber = 12) And stem = "己" Or monthNumber = 4 And stem = "丙" Or
           monthNumber = 5 And stem = "丁" Or monthNumber = 7 And stem = "庚" Or
           monthNumber = 8 And stem = "辛" Or monthNumber = 10 And stem = "壬" Or monthNumber = 11 And stem = "癸" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Month n accepts the branch n minus 1 places after 寅, running straight through the cycle.
    ''' Month 1 takes 寅, month 10 takes 亥, month 11 wraps to 子, and month 12 takes 丑.
    ''' </summary>
    Public Function MatchesIndexedBranchF(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '天德
        If monthNumber = 1 And branch = "寅" Or monthNumber = 2 And branch = "卯" Or monthNumber = 3 And branch = "辰" Or
           monthNumber = 4 And branch = "巳" Or monthNumber = 5 And branch = "午" Or monthNumber = 6 And branch = "未" Or
           monthNumber = 7 And branch = "申" Or monthNumber = 8 And branch = "酉" Or monthNumber = 9 And branch = "戌" Or
           monthNumber = 10 And branch = "亥" Or monthNumber = 11 And branch = "子" Or monthNumber = 12 And branch = "丑" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Month n accepts the branch two places after the one MatchesIndexedBranchF gives it: month 1
    ''' takes 辰 and month 9 takes 子. The table is identical to MatchesIndexedBranchI, so a change to
    ''' one is not seen by the other.
    ''' </summary>
    Public Function MatchesIndexedBranchG(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '流:破敗
        If monthNumber = 1 And branch = "辰" Or monthNumber = 2 And branch = "巳" Or monthNumber = 3 And branch = "午" Or
           monthNumber = 4 And branch = "未" Or monthNumber = 5 And branch = "申" Or monthNumber = 6 And branch = "酉" Or
           monthNumber = 7 And branch = "戌" Or monthNumber = 8 And branch = "亥" Or monthNumber = 9 And branch = "子" Or
           monthNumber = 10 And branch = "丑" Or monthNumber = 11 And branch = "寅" Or monthNumber = 12 And branch = "卯" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Matches a month number against a single day number. The day has no range check, so 0, 31 or
    ''' any other unlisted day gives False. Months 1 and 12 both accept day 6. For example, month 2
    ''' with day 23 is True, and month 2 with day 6 is False.
    ''' </summary>
    Public Function MatchesNumberPairA(ByRef monthNumber As Short, ByRef dayNumber As Short) As Boolean

        '天羅
        If monthNumber = 1 And dayNumber = 6 Or monthNumber = 2 And dayNumber = 23 Or monthNumber = 3 And dayNumber = 12 Or
           monthNumber = 4 And dayNumber = 8 Or monthNumber = 5 And dayNumber = 16 Or monthNumber = 6 And dayNumber = 24 Or
           monthNumber = 7 And dayNumber = 9 Or monthNumber = 8 And dayNumber = 27 Or monthNumber = 9 And dayNumber = 4 Or
           monthNumber = 10 And dayNumber = 14 Or monthNumber = 11 And dayNumber = 20 Or monthNumber = 12 And dayNumber = 6 Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Each month accepts a set of days that mostly steps by four. Month 1 accepts 2, 6, 10 and so
    ''' on up to 30, so day 10 is True and day 11 is False. Months 3, 7 and 11 list seven days,
    ''' month 12 lists only five (3, 7, 11, 15, 19), and the rest list eight.
    ''' </summary>
    Public Function MatchesNumberPairB(ByRef monthNumber As Short, ByRef dayNumber As Short) As Boolean

        '關刑
        If monthNumber = 1 And (dayNumber = 6 Or dayNumber = 14 Or dayNumber = 22 Or dayNumber = 30 Or dayNumber = 2 Or dayNumber = 10 Or dayNumber = 18 Or dayNumber = 26) Or
           monthNumber = 2 And (dayNumber = 5 Or dayNumber = 13 Or dayNumber = 21 Or dayNumber = 29 Or dayNumber = 1 Or dayNumber = 9 Or dayNumber = 17 Or dayNumber = 25) Or
           monthNumber = 3 And (dayNumber = 4 Or dayNumber = 12 Or dayNumber = 20 Or dayNumber = 30 Or dayNumber = 8 Or dayNumber = 16 Or dayNumber = 24) Or
           monthNumber = 4 And (dayNumber = 3 Or dayNumber = 11 Or dayNumber = 19 Or dayNumber = 27 Or dayNumber = 7 Or dayNumber = 15 Or dayNumber = 23 Or dayNumber = 30) Or
           monthNumber = 5 And (dayNumber = 2 Or dayNumber = 10 Or dayNumber = 18 Or dayNumber = 26 Or dayNumber = 6 Or dayNumber = 14 Or dayNumber = 22 Or dayNumber = 29) Or
           monthNumber = 6 And (dayNumber = 1 Or dayNumber = 17 Or dayNumber = 25 Or dayNumber = 29 Or dayNumber = 5 Or dayNumber = 13 Or dayNumber = 21 Or dayNumber = 28) Or
           monthNumber = 7 And (dayNumber = 8 Or dayNumber = 16 Or dayNumber = 24 Or dayNumber = 4 Or dayNumber = 12 Or dayNumber = 20 Or dayNumber = 27) Or
           monthNumber = 8 And (dayNumber = 7 Or dayNumber = 15 Or dayNumber = 23 Or dayNumber = 30 Or dayNumber = 3 Or dayNumber = 11 Or dayNumber = 19 Or dayNumber = 26) Or
           monthNumber = 9 And (dayNumber = 6 Or dayNumber = 13 Or dayNumber = 22 Or dayNumber = 29 Or dayNumber = 2 Or dayNumber = 10 Or dayNumber = 18 Or dayNumber = 25) Or
           monthNumber = 10 And (dayNumber = 4 Or dayNumber = 12 Or dayNumber = 21 Or dayNumber = 28 Or dayNumber = 1 Or dayNumber = 9 Or dayNumber = 17 Or dayNumber = 24) Or
           monthNumber = 11 And (dayNumber = 4 Or dayNumber = 13 Or dayNumber = 20 Or dayNumber = 27 Or dayNumber = 8 Or dayNumber = 16 Or dayNumber = 23) Or
           monthNumber = 12 And (dayNumber = 3 Or dayNumber = 11 Or dayNumber = 19 Or dayNumber = 7 Or dayNumber = 15) Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Most months compare the whole two-character pillar, so dayPillar must be the stem followed
    ''' directly by the branch. Month 4 instead accepts any day whose branch is 戌 or whose stem is
    ''' 丙, and month 8 accepts any day with stem 辛. The three arguments are not checked against one
    ''' another; dayStem and dayBranch only matter in months 4 and 8.
    ''' </summary>
    Public Function MatchesPillarCombination(ByRef monthNumber As Short, ByRef dayStem As String, ByRef dayPillar As String, ByRef dayBranch As String) As Boolean

        '大耗
        If monthNumber = 1 And dayPillar = "壬申" Or monthNumber = 2 And dayPillar = "庚子" Or monthNumber = 3 And (dayPillar = "戊辰" Or dayPillar = "戊申") Or
           monthNumber = 4 And (dayBranch = "戌" Or dayStem = "丙") Or monthNumber = 5 And dayPillar = "丁亥" Or
           monthNumber = 6 And (dayPillar = "己未" Or dayPillar = "己卯") Or monthNumber = 7 And (dayPillar = "乙未" Or dayPillar = "庚申") Or
           monthNumber = 8 And dayStem = "辛" Or monthNumber = 9 And dayPillar = "壬戌" Or monthNumber = 10 And dayPillar = "丁巳" Or
           monthNumber = 11 And (dayPillar = "癸未" Or dayPillar = "己酉") Or monthNumber = 12 And (dayPillar = "乙丑" Or dayPillar = "己丑") Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Most months accept either of two branches, for example 申 or 辰 in months 1 and 6. Month 12
    ''' accepts only 未. The parentheses here restate the default And-before-Or grouping and do not
    ''' change the result.
    ''' </summary>
    Public Function MatchesIndexedBranchH(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '天醫
        If (monthNumber = 1 And (branch = "申" Or branch = "辰")) Or
           (monthNumber = 2 And (branch = "寅" Or branch = "子")) Or
           (monthNumber = 3 And (branch = "申" Or branch = "戌")) Or
           (monthNumber = 4 And (branch = "申" Or branch = "卯")) Or
           (monthNumber = 5 And (branch = "午" Or branch = "酉")) Or
           (monthNumber = 6 And (branch = "申" Or branch = "辰")) Or
           (monthNumber = 7 And (branch = "巳" Or branch = "酉")) Or
           (monthNumber = 8 And (branch = "丑" Or branch = "酉")) Or
           (monthNumber = 9 And (branch = "寅" Or branch = "亥")) Or
           (monthNumber = 10 And (branch = "卯" Or branch = "亥")) Or
           (monthNumber = 11 And (branch = "午" Or branch = "酉")) Or
           (monthNumber = 12 And branch = "未") Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Depends only on the pillar string, not on the month, and matches four fixed pillars. 壬辰 also
    ''' passes IsSpecialPillarB.
    ''' </summary>
    Public Function IsSpecialPillarA(ByRef pillar As String) As Boolean

        '天乙貴人GOOD
        If pillar = "壬辰" Or pillar = "庚戌" Or pillar = "庚辰" Or pillar = "戊戌" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Matches six fixed pillars regardless of month, so the same day always gives the same answer.
    ''' </summary>
    Public Function IsSpecialPillarB(ByRef pillar As String) As Boolean

        '四吉坐空亡四小空亡(四)
        If pillar = "庚寅" Or pillar = "庚申" Or pillar = "壬辰" Or pillar = "戊辰" Or pillar = "甲寅" Or pillar = "己卯" Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Month n accepts the branch n plus 3 places after 子: month 1 takes 辰, month 8 takes 亥, and
    ''' month 11 wraps round to 寅.
    ''' </summary>
    Public Function MatchesIndexedBranchI(ByRef monthNumber As Short, ByRef branch As String) As Boolean

        '天羅
        If monthNumber = 1 And branch = "辰" Or monthNumber = 2 And branch = "巳" Or monthNumber = 3 And branch = "午" Or
           monthNumber = 4 And branch = "未" Or monthNumber = 5 And branch = "申" Or monthNumber = 6 And branch = "酉" Or
           monthNumber = 7 And branch = "戌" Or monthNumber = 8 And branch = "亥" Or monthNumber = 9 And branch = "子" Or
           monthNumber = 10 And branch = "丑" Or monthNumber = 11 And branch = "寅" Or monthNumber = 12 And branch = "卯" Then

            Return True

        Else

            Return False

        End If

    End Function

End Module
