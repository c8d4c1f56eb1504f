' Holds lookup predicates that test a month number or a month branch against fixed tables of stem,
' branch or two-character pillar strings, returning True only on a listed match. The functions
' share no state and call nothing else, so they can be called in any order, and none of them
' assigns to its ByRef arguments. Month tables cover only 1 to 12, so any other month gives False,
' as does any string not in a table. Each condition depends on Visual Basic applying And before
' Or, and because And and Or do not short-circuit, every comparison is evaluated.
Partial Module AlmanacStars
    ''' <summary>
    ''' Groups months by their position in a three-month cycle (1,4,7,10 / 2,5,8,11 / 3,6,9,12) and
    ''' checks the pillar against the list for that group. The pillar must equal a listed string
    ''' exactly, so a lone stem or branch, or extra spaces, gives False.
    ''' </summary>
    Public Function IsPillarFromGroupOne(ByRef month As Int16, ByRef pillar As String) As Boolean
        ' Each parenthesised month test is joined to its pillar list by And, which binds tighter
        ' than the Or between the lines, so every pillar list applies only to its own month group.
        If (month = 1 Or month = 4 Or month = 7 Or month = 10) And (pillar = "丁卯" Or pillar = "丙子" Or pillar = "乙酉" Or pillar = "甲午" Or pillar = "癸卯" Or pillar = "壬子" Or pillar = "辛酉") _
         Or (month = 2 Or month = 5 Or month = 8 Or month = 11) And (pillar = "丙寅" Or pillar = "乙亥" Or pillar = "甲申" Or pillar = "癸巳" Or pillar = "壬寅" Or pillar = "辛亥" Or pillar = "庚申") _
         Or (month = 3 Or month = 6 Or month = 9 Or month = 12) And (pillar = "乙丑" Or pillar = "甲戌" Or pillar = "癸未" Or pillar = "壬辰" Or pillar = "辛丑" Or pillar = "庚戌" Or pillar = "己未") Then
            IsPillarFromGroupOne = True
        Else
            IsPillarFromGroupOne = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same month groups as IsPillarFromGroupOne, but each list is shifted one group
    ''' later. Worked example: month 5 with 丁卯 fails IsPillarFromGroupOne, because that pillar is
    ''' listed there only for months 1,4,7,10, but it passes here.
    ''' </summary>
    Public Function IsPillarFromGroupTwo(ByRef month As Int16, ByRef pillar As String) As Boolean
        If (month = 1 Or month = 4 Or month = 7 Or month = 10) And (pillar = "戊辰" Or pillar = "丁丑" Or pillar = "丙戌" Or pillar = "乙未" Or pillar = "甲辰" Or pillar = "癸丑" Or pillar = "壬戌") _
         Or (month = 2 Or month = 5 Or month = 8 Or month = 11) And (pillar = "丁卯" Or pillar = "丙子" Or pillar = "乙酉" Or pillar = "甲午" Or pillar = "癸卯" Or pillar = "壬子" Or pillar = "辛酉") _
         Or (month = 3 Or month = 6 Or month = 9 Or month = 12) And (pillar = "丙寅" Or pillar = "乙亥" Or pillar = "甲申" Or pillar = "癸巳" Or pillar = "壬寅" Or pillar = "辛亥" Or pillar = "庚申") Then
            IsPillarFromGroupTwo = True
        Else
            IsPillarFromGroupTwo = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same month grouping, but its lists overlap neither of the other two group checks;
    ''' the first two lists hold six entries and the last holds seven.
    ''' </summary>
    Public Function IsPillarFromGroupThree(ByRef month As Int16, ByRef pillar As String) As Boolean
        If (month = 1 Or month = 4 Or month = 7 Or month = 10) And (pillar = "辛未" Or pillar = "庚辰" Or pillar = "己丑" Or pillar = "戊戌" Or pillar = "丁未" Or pillar = "丙辰") _
         Or (month = 2 Or month = 5 Or month = 8 Or month = 11) And (pillar = "庚午" Or pillar = "己卯" Or pillar = "戊子" Or pillar = "丁酉" Or pillar = "丙午" Or pillar = "乙卯") _
         Or (month = 3 Or month = 6 Or month = 9 Or month = 12) And (pillar = "己巳" Or pillar = "戊寅" Or pillar = "丁亥" Or pillar = "丙申" Or pillar = "乙巳" Or pillar = "甲寅" Or pillar = "癸亥") Then
            IsPillarFromGroupThree = True
        Else
            IsPillarFromGroupThree = False
        End If
    End Function
    ''' <summary>
    ''' Maps each month 1 to 12 to exactly one branch, so for any month only one branch returns
    ''' True.
    ''' </summary>
    Public Function IsBranchForMonthOne(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 1 And branch = "巳" Or month = 2 And branch = "子" Or month = 3 And branch = "未" Or month = 4 And branch = "寅" _
        Or month = 5 And branch = "酉" Or month = 6 And branch = "辰" Or month = 7 And branch = "亥" Or month = 8 And branch = "午" _
        Or month = 9 And branch = "丑" Or month = 10 And branch = "申" Or month = 11 And branch = "卯" Or month = 12 And branch = "戌" Then
            IsBranchForMonthOne = True
        Else
            IsBranchForMonthOne = False
        End If
    End Function
    ''' <summary>
    ''' Repeats every four months: months 1,5,9 accept 酉, 2,6,10 accept 卯, 3,7,11 accept 午 and
    ''' 4,8,12 accept 子.
    ''' </summary>
    Public Function IsBranchForMonthTwo(ByRef month As Int16, ByRef branch As String) As Boolean
        If (month = 1 Or month = 5 Or month = 9) And branch = "酉" Or (month = 2 Or month = 6 Or month = 10) And branch = "卯" Or (month = 3 Or month = 7 Or month = 11) And branch = "午" Or (month = 4 Or month = 8 Or month = 12) And branch = "子" Then
            IsBranchForMonthTwo = True
        Else
            IsBranchForMonthTwo = False
        End If
    End Function
    ''' <summary>
    ''' Like IsBranchForMonthOne, it accepts one branch per month, but from a different table. For
    ''' example, month 4 accepts 寅 in both functions, while month 1 accepts 未 here and 巳 there.
    ''' </summary>
    Public Function IsBranchForMonthThree(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 1 And branch = "未" Or month = 2 And branch = "戌" Or month = 3 And branch = "辰" Or month = 4 And branch = "寅" _
        Or month = 5 And branch = "午" Or month = 6 And branch = "子" Or month = 7 And branch = "酉" Or month = 8 And branch = "申" _
        Or month = 9 And branch = "巳" Or month = 10 And branch = "亥" Or month = 11 And branch = "丑" Or month = 12 And branch = "卯" Then
            IsBranchForMonthThree = True
        Else
            IsBranchForMonthThree = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same four-month cycle as IsBranchForMonthTwo with a different branch per position.
    ''' For example, months 2, 6 and 10 accept 午 here but 卯 there.
    ''' </summary>
    Public Function IsBranchForMonthFour(ByRef month As Int16, ByRef branch As String) As Boolean
        If (month = 1 Or month = 5 Or month = 9) And branch = "子" Or (month = 2 Or month = 6 Or month = 10) And branch = "午" Or (month = 3 Or month = 7 Or month = 11) And branch = "卯" Or (month = 4 Or month = 8 Or month = 12) And branch = "酉" Then
            IsBranchForMonthFour = True
        Else
            IsBranchForMonthFour = False
        End If
    End Function
    ''' <summary>
    ''' Sorts the month branch into one of four triples (寅卯辰, 巳午未, 申酉戌, 亥子丑), and each triple
    ''' accepts two whole pillars. A month branch outside these twelve matches no triple and gives
    ''' False.
    ''' </summary>
    Public Function IsBranchPairMatchOne(ByRef monthBranch As String, ByRef pillar As String) As Boolean
        If (monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (pillar = "乙卯" Or pillar = "辛卯") Or (monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (pillar = "丙午" Or pillar = "戊午") Or (monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (pillar = "辛酉" Or pillar = "癸酉") Or (monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (pillar = "壬子" Or pillar = "丙子") Then
            IsBranchPairMatchOne = True
        Else
            IsBranchPairMatchOne = False
        End If
    End Function
    ''' <summary>
    ''' Accepts one branch per month from its own table. For example, month 6 accepts 午 and month 12
    ''' accepts 酉.
    ''' </summary>
    Public Function IsBranchForMonthFive(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 1 And branch = "戌" Or month = 2 And branch = "辰" Or month = 3 And branch = "亥" Or month = 4 And branch = "巳" _
        Or month = 5 And branch = "子" Or month = 6 And branch = "午" Or month = 7 And branch = "丑" Or month = 8 And branch = "未" _
        Or month = 9 And branch = "寅" Or month = 10 And branch = "申" Or month = 11 And branch = "卯" Or month = 12 And branch = "酉" Then
            IsBranchForMonthFive = True
        Else
            IsBranchForMonthFive = False
        End If
    End Function
    ''' <summary>
    ''' Steps one branch forward per month, starting from 午 in month 1 and ending at 巳 in month 12.
    ''' Its table is identical to IsBranchForMonthSeven's, so the two always return the same result.
    ''' </summary>
    Public Function IsBranchForMonthSix(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 1 And branch = "午" Or month = 2 And branch = "未" Or month = 3 And branch = "申" Or month = 4 And branch = "酉" _
        Or month = 5 And branch = "戌" Or month = 6 And branch = "亥" Or month = 7 And branch = "子" Or month = 8 And branch = "丑" _
        Or month = 9 And branch = "寅" Or month = 10 And branch = "卯" Or month = 11 And branch = "辰" Or month = 12 And branch = "巳" Then
            IsBranchForMonthSix = True
        Else
            IsBranchForMonthSix = False
        End If
    End Function
    ''' <summary>
    ''' Each of the six opposed pairs is listed in both directions, so swapping the arguments never
    ''' changes the result (寅,申 and 申,寅 are both True). A branch paired with itself gives False.
    ''' </summary>
    Public Function IsOpposedBranchPair(ByRef monthBranch As String, ByRef branch As String) As Boolean
        If monthBranch = "寅" And branch = "申" Or monthBranch = "卯" And branch = "酉" Or monthBranch = "辰" And branch = "戌" Or monthBranch = "巳" And branch = "亥" _
        Or monthBranch = "午" And branch = "子" Or monthBranch = "未" And branch = "丑" Or monthBranch = "申" And branch = "寅" Or monthBranch = "酉" And branch = "卯" _
        Or monthBranch = "戌" And branch = "辰" Or monthBranch = "亥" And branch = "巳" Or monthBranch = "子" And branch = "午" Or monthBranch = "丑" And branch = "未" Then
            IsOpposedBranchPair = True
        Else
            IsOpposedBranchPair = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same four month-branch triples as IsBranchPairMatchOne. The stem of each accepted
    ''' pillar is one that IsStemBranchPairMatch accepts for the same triple; for example, 寅 accepts
    ''' 庚申, and 庚 passes there for 寅 as well.
    ''' </summary>
    Public Function IsBranchPairMatchTwo(ByRef monthBranch As String, ByRef pillar As String) As Boolean
        If (monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (pillar = "庚申" Or pillar = "辛酉") Or (monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (pillar = "壬子" Or pillar = "癸亥") Or (monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (pillar = "甲寅" Or pillar = "乙卯") Or (monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (pillar = "丙午" Or pillar = "丁巳") Then
            IsBranchPairMatchTwo = True
        Else
            IsBranchPairMatchTwo = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same four triples as the pair matches but compares only a single stem character, so
    ''' passing a full two-character pillar as stem gives False.
    ''' </summary>
    Public Function IsStemBranchPairMatch(ByRef monthBranch As String, ByRef stem As String) As Boolean
        If (monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (stem = "庚" Or stem = "辛") Or (monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (stem = "壬" Or stem = "癸") Or (monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (stem = "甲" Or stem = "乙") Or (monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (stem = "丙" Or stem = "丁") Then
            IsStemBranchPairMatch = True
        Else
            IsStemBranchPairMatch = False
        End If
    End Function
    ''' <summary>
    ''' Holds exactly the same month-to-branch table as IsBranchForMonthSix.
    ''' </summary>
    Public Function IsBranchForMonthSeven(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 1 And branch = "午" Or month = 2 And branch = "未" Or month = 3 And branch = "申" Or month = 4 And branch = "酉" _
        Or month = 5 And branch = "戌" Or month = 6 And branch = "亥" Or month = 7 And branch = "子" Or month = 8 And branch = "丑" _
        Or month = 9 And branch = "寅" Or month = 10 And branch = "卯" Or month = 11 And branch = "辰" Or month = 12 And branch = "巳" Then
            IsBranchForMonthSeven = True
        Else
            IsBranchForMonthSeven = False
        End If
    End Function
    ''' <summary>
    ''' Is IsBranchForMonthSix shifted one month later: the branch accepted in month m here is the
    ''' branch that function accepts in month m-1, with month 1 wrapping to month 12's 巳. For
    ''' example, 午 is accepted in month 2 here and in month 1 there.
    ''' </summary>
    Public Function IsBranchForMonthEight(ByRef month As Int16, ByRef branch As String) As Boolean
        If month = 2 And branch = "午" Or month = 3 And branch = "未" Or month = 4 And branch = "申" Or month = 5 And branch = "酉" _
        Or month = 6 And branch = "戌" Or month = 7 And branch = "亥" Or month = 8 And branch = "子" Or month = 9 And branch = "丑" _
        Or month = 10 And branch = "寅" Or month = 11 And branch = "卯" Or month = 12 And branch = "辰" Or month = 1 And branch = "巳" Then
            IsBranchForMonthEight = True
        Else
            IsBranchForMonthEight = False
        End If
    End Function
    ''' <summary>
    ''' Repeats every six months, so months m and m+6 accept the same branch: 1 and 7 accept 午, and
    ''' each later pair moves two branches along, reaching 辰 for months 6 and 12.
    ''' </summary>
    Public Function IsBranchForMonthNine(ByRef month As Int16, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "午" Or (month = 2 Or month = 8) And branch = "申" Or (month = 3 Or month = 9) _
        And branch = "戌" Or (month = 4 Or month = 10) And branch = "子" Or (month = 5 Or month = 11) And branch = "寅" Or (month = 6 Or month = 12) _
        And branch = "辰" Then
            IsBranchForMonthNine = True
        Else
            IsBranchForMonthNine = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same six-month repeat as IsBranchForMonthNine. Each accepted branch is the one
    ''' after the branch that function accepts for the same month, for example 酉 instead of 午 for
    ''' months 1 and 7.
    ''' </summary>
    Public Function IsBranchForMonthTen(ByRef month As Int16, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "酉" Or (month = 2 Or month = 8) And branch = "亥" Or (month = 3 Or month = 9) _
        And branch = "丑" Or (month = 4 Or month = 10) And branch = "卯" Or (month = 5 Or month = 11) And branch = "巳" Or (month = 6 Or month = 12) _
        And branch = "未" Then
            IsBranchForMonthTen = True
        Else
            IsBranchForMonthTen = False
        End If
    End Function
End Module
