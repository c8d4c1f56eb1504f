' Boolean lookup checks over the twelve earthly-branch characters, in two shapes. Month checks
' take a month number from 1 to 12 and a branch, and are true only when the branch is the one
' listed for that month. Pair checks put the first branch into one of four groups (寅卯辰, 巳午未, 申酉戌,
' 亥子丑) and test the second branch against that group's set. No state is shared, so the functions
' can be called in any order, and their ByRef arguments are never assigned. A month outside 1–12,
' or a character that is not listed, gives False.
Partial Module AlmanacStars
    ''' <summary>
    ''' Listed branches repeat every four months (子, 卯, 午, 酉), so months 1, 5 and 9 all accept 子 and
    ''' month 2 accepts only 卯.
    ''' </summary>
    Public Function IsCardinalBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "子") Or (month = 2 And branch = "卯") Or (month = 3 And branch = "午") Or (month = 4 And branch = "酉") Or _
            (month = 5 And branch = "子") Or (month = 6 And branch = "卯") Or (month = 7 And branch = "午") Or (month = 8 And branch = "酉") Or _
            (month = 9 And branch = "子") Or (month = 10 And branch = "卯") Or (month = 11 And branch = "午") Or (month = 12 And branch = "酉") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Starts at 戌 for month 1 and steps one branch backward per month, so month 4 gives 未 and
    ''' month 12 gives 亥. All twelve entries differ, so each branch matches exactly one month.
    ''' </summary>
    Public Function IsTombBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "戌") Or (month = 2 And branch = "酉") Or (month = 3 And branch = "申") Or (month = 4 And branch = "未") Or _
            (month = 5 And branch = "午") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "辰") Or (month = 8 And branch = "卯") Or _
            (month = 9 And branch = "寅") Or (month = 10 And branch = "丑") Or (month = 11 And branch = "子") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same backward one-step pattern as the check above, but starting from 巳. Month 6 gives 子 and
    ''' month 12 gives 午.
    ''' </summary>
    Public Function IsSecondaryBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "辰") Or (month = 3 And branch = "卯") Or (month = 4 And branch = "寅") Or _
            (month = 5 And branch = "丑") Or (month = 6 And branch = "子") Or (month = 7 And branch = "亥") Or (month = 8 And branch = "戌") Or _
            (month = 9 And branch = "酉") Or (month = 10 And branch = "申") Or (month = 11 And branch = "未") Or (month = 12 And branch = "午") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same twelve month-to-branch entries as IsTombBranchMatch, so for any input the two
    ''' return the same result.
    ''' </summary>
    Public Function IsEmptyBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "戌") Or (month = 2 And branch = "酉") Or (month = 3 And branch = "申") Or (month = 4 And branch = "未") Or _
            (month = 5 And branch = "午") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "辰") Or (month = 8 And branch = "卯") Or _
            (month = 9 And branch = "寅") Or (month = 10 And branch = "丑") Or (month = 11 And branch = "子") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Cycles 丑, 戌, 未, 辰 with period four. Only these four branches can ever return True here, and
    ''' month 7 accepts 未.
    ''' </summary>
    Public Function IsAnimalPairMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "丑") Or (month = 2 And branch = "戌") Or (month = 3 And branch = "未") Or (month = 4 And branch = "辰") Or _
            (month = 5 And branch = "丑") Or (month = 6 And branch = "戌") Or (month = 7 And branch = "未") Or (month = 8 And branch = "辰") Or _
            (month = 9 And branch = "丑") Or (month = 10 And branch = "戌") Or (month = 11 And branch = "未") Or (month = 12 And branch = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks a pair of branches, not a month, and the order of the two arguments matters.
    ''' </summary>
    Public Function IsPunishmentPair(ByRef first As String, ByRef second As String) As Boolean
        ' In VB, And binds tighter than Or, so each line forms one group-and-set clause and the
        ' four clauses are Or-ed together. These Boolean operators evaluate both sides. Example:
        ' first 卯 is in the 寅卯辰 group and second 酉 is in its set {巳, 酉, 丑}, so the result is True;
        ' first 午 with second 酉 gives False.
        If ((first = "寅") Or (first = "卯") Or (first = "辰")) And ((second = "巳") Or (second = "酉") Or (second = "丑")) Or _
           ((first = "巳") Or (first = "午") Or (first = "未")) And ((second = "申") Or (second = "子") Or (second = "辰")) Or _
           ((first = "申") Or (first = "酉") Or (first = "戌")) And ((second = "亥") Or (second = "卯") Or (second = "未")) Or _
           ((first = "亥") Or (first = "子") Or (first = "丑")) And ((second = "寅") Or (second = "午") Or (second = "戌")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Repeats 巳, 酉, 丑 every three months, so months 1, 4, 7 and 10 all match 巳.
    ''' </summary>
    Public Function IsSixBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "酉") Or (month = 3 And branch = "丑") Or _
            (month = 4 And branch = "巳") Or (month = 5 And branch = "酉") Or (month = 6 And branch = "丑") Or _
            (month = 7 And branch = "巳") Or (month = 8 And branch = "酉") Or (month = 9 And branch = "丑") Or _
            (month = 10 And branch = "巳") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Period-three cycle 午, 寅, 子. Month 9 accepts only 子.
    ''' </summary>
    Public Function IsPairedBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "午") Or (month = 2 And branch = "寅") Or (month = 3 And branch = "子") Or _
            (month = 4 And branch = "午") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "子") Or _
            (month = 7 And branch = "午") Or (month = 8 And branch = "寅") Or (month = 9 And branch = "子") Or _
            (month = 10 And branch = "午") Or (month = 11 And branch = "寅") Or (month = 12 And branch = "子") Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Months 1 to 3 list 寅, 午, 戌. From month 4 on, the list repeats the 巳, 酉, 丑 cycle of
    ''' IsSixBranchMatch, so the two functions agree for months 4–12.
    ''' </summary>
    Public Function IsOppositeBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "午") Or (month = 3 And branch = "戌") Or _
            (month = 4 And branch = "巳") Or (month = 5 And branch = "酉") Or (month = 6 And branch = "丑") Or _
            (month = 7 And branch = "巳") Or (month = 8 And branch = "酉") Or (month = 9 And branch = "丑") Or _
            (month = 10 And branch = "巳") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Steps back two branches each month and repeats every six: 巳, 卯, 丑, 亥, 酉, 未. Month 10 gives 亥
    ''' again.
    ''' </summary>
    Public Function IsTriadBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "卯") Or (month = 3 And branch = "丑") Or _
            (month = 4 And branch = "亥") Or (month = 5 And branch = "酉") Or (month = 6 And branch = "未") Or _
            (month = 7 And branch = "巳") Or (month = 8 And branch = "卯") Or (month = 9 And branch = "丑") Or _
            (month = 10 And branch = "亥") Or (month = 11 And branch = "酉") Or (month = 12 And branch = "未") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Six-month cycle 酉, 未, 巳, 卯, 丑, 亥, stepping back two branches each month. Month 8 matches 未.
    ''' </summary>
    Public Function IsPersonBarrierBranch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "酉") Or (month = 2 And branch = "未") Or (month = 3 And branch = "巳") Or _
            (month = 4 And branch = "卯") Or (month = 5 And branch = "丑") Or (month = 6 And branch = "亥") Or _
            (month = 7 And branch = "酉") Or (month = 8 And branch = "未") Or (month = 9 And branch = "巳") Or _
            (month = 10 And branch = "卯") Or (month = 11 And branch = "丑") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Steps forward two branches each month with period six: 卯, 巳, 未, 酉, 亥, 丑. Month 6 accepts 丑.
    ''' </summary>
    Public Function IsHourBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "卯") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "未") Or (month = 4 And branch = "酉") Or _
            (month = 5 And branch = "亥") Or (month = 6 And branch = "丑") Or (month = 7 And branch = "卯") Or (month = 8 And branch = "巳") Or _
            (month = 9 And branch = "未") Or (month = 10 And branch = "酉") Or (month = 11 And branch = "亥") Or (month = 12 And branch = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each group maps to a single required second branch (寅卯辰→子, 巳午未→卯, 申酉戌→午, 亥子丑→酉). Example:
    ''' first 子 with second 酉 gives True.
    ''' </summary>
    Public Function IsHarmonyPair(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "寅") Or (first = "卯") Or (first = "辰")) And (second = "子") Or _
           ((first = "巳") Or (first = "午") Or (first = "未")) And (second = "卯") Or _
           ((first = "申") Or (first = "酉") Or (first = "戌")) And (second = "午") Or _
           ((first = "亥") Or (first = "子") Or (first = "丑")) And (second = "酉") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each group's required second branch is one of its own members or the group's first: 寅卯辰→辰,
    ''' 巳午未→未, 申酉戌→酉, 亥子丑→子. So first 辰 with second 辰 gives True.
    ''' </summary>
    Public Function IsClashPair(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "寅") Or (first = "卯") Or (first = "辰")) And (second = "辰") Or _
           ((first = "巳") Or (first = "午") Or (first = "未")) And (second = "未") Or _
           ((first = "申") Or (first = "酉") Or (first = "戌")) And (second = "酉") Or _
           ((first = "亥") Or (first = "子") Or (first = "丑")) And (second = "子") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' No fixed step: months 3 to 5 give 酉, 申, 戌. All twelve branches appear once, so the table is
    ''' a one-to-one month mapping and must be read entry by entry.
    ''' </summary>
    Public Function IsFlowBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "未") Or (month = 3 And branch = "酉") Or _
            (month = 4 And branch = "申") Or (month = 5 And branch = "戌") Or (month = 6 And branch = "子") Or _
            (month = 7 And branch = "亥") Or (month = 8 And branch = "丑") Or (month = 9 And branch = "卯") Or _
            (month = 10 And branch = "寅") Or (month = 11 And branch = "辰") Or (month = 12 And branch = "午") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each group allows two second branches. Example: first 申 with second 午 is True, while first 申
    ''' with second 卯 is False because 卯 belongs to the 巳午未 set.
    ''' </summary>
    Public Function IsHarmPair(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "寅") Or (first = "卯") Or (first = "辰")) And ((second = "亥") Or (second = "子")) Or _
           ((first = "巳") Or (first = "午") Or (first = "未")) And ((second = "寅") Or (second = "卯")) Or _
           ((first = "申") Or (first = "酉") Or (first = "戌")) And ((second = "巳") Or (second = "午")) Or _
           ((first = "亥") Or (first = "子") Or (first = "丑")) And ((second = "申") Or (second = "酉")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Starts at 卯 and steps backward one branch per month through all twelve. Month 4 gives 子 and
    ''' month 12 gives 辰.
    ''' </summary>
    Public Function IsHarmonicBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "卯") Or (month = 2 And branch = "寅") Or (month = 3 And branch = "丑") Or _
            (month = 4 And branch = "子") Or (month = 5 And branch = "亥") Or (month = 6 And branch = "戌") Or _
            (month = 7 And branch = "酉") Or (month = 8 And branch = "申") Or (month = 9 And branch = "未") Or _
            (month = 10 And branch = "午") Or (month = 11 And branch = "巳") Or (month = 12 And branch = "辰") Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
