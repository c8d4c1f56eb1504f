Partial Module AlmanacStars
    ''' <summary>
    ''' Returns True only for the ten listed two-character pillars, in either order. Each pair joins
    ''' a 寅 pillar with a 卯 pillar whose stem is the next one, for example 甲寅 with 乙卯. Inputs must
    ''' match exactly, so extra spaces or other characters give False.
    ''' </summary>
    Public Function IsPillarPairMatch2(ByRef mz1 As String, ByRef mz2 As String) As Boolean
        ' In VB, And binds tighter than Or, so each And pair is tested as one unit. Neither
        ' operator short-circuits, which is harmless here because every operand is a plain string
        ' comparison.
        If mz1 = "甲寅" And mz2 = "乙卯" Or mz1 = "乙卯" And mz2 = "甲寅" _
      Or mz1 = "戊寅" And mz2 = "己卯" Or mz1 = "己卯" And mz2 = "戊寅" _
       Or mz1 = "丙寅" And mz2 = "丁卯" Or mz1 = "丁卯" And mz2 = "丙寅" _
       Or mz1 = "庚寅" And mz2 = "辛卯" Or mz1 = "辛卯" And mz2 = "庚寅" _
       Or mz1 = "壬寅" And mz2 = "癸卯" Or mz1 = "癸卯" And mz2 = "壬寅" _
            Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The order of the arguments matters. 乙 with 庚 matches, but 庚 with 乙 does not, because 庚 only
    ''' matches 庚. Each first stem has exactly one partner.
    ''' </summary>
    Public Function IsStemPairMatch(ByRef mz1 As String, ByRef mz2 As String) As Boolean
        If mz1 = "甲" And mz2 = "甲" Or mz1 = "乙" And mz2 = "庚" Or mz1 = "丙" And mz2 = "丙" Or mz1 = "丁" And mz2 = "壬" Or mz1 = "戊" And mz2 = "壬" Or mz1 = "己" And mz2 = "甲" Or mz1 = "庚" And mz2 = "庚" Or mz1 = "辛" And mz2 = "丙" Or mz1 = "壬" And mz2 = "壬" Or mz1 = "癸" And mz2 = "戊" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Every pair is listed both ways, so swapping the arguments never changes the result.
    ''' </summary>
    Public Function IsBranchPairOpposition(ByRef mz1 As String, ByRef mz2 As String) As Boolean
        If mz1 = "寅" And mz2 = "亥" Or mz1 = "卯" And mz2 = "戌" Or mz1 = "辰" And mz2 = "酉" Or mz1 = "巳" And mz2 = "申" Or mz1 = "午" And mz2 = "未" Or mz1 = "未" And mz2 = "午" Or mz1 = "申" And mz2 = "巳" Or mz1 = "酉" And mz2 = "辰" Or mz1 = "戌" And mz2 = "卯" Or mz1 = "亥" And mz2 = "寅" Or mz1 = "子" And mz2 = "丑" Or mz1 = "丑" And mz2 = "子" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' QH is grouped into runs of three consecutive branches. QZ must be the first branch of QH's
    ''' run, for example 卯 with 寅 matches but 卯 with 卯 does not.
    ''' </summary>
    Public Function IsBranchPairHarmony(ByRef QH As String, ByRef QZ As String) As Boolean
        If ((QH = "寅" Or QH = "卯" Or QH = "辰") And QZ = "寅") Or ((QH = "巳" Or QH = "午" Or QH = "未") And QZ = "巳") Or ((QH = "申" Or QH = "酉" Or QH = "戌") And QZ = "申") Or ((QH = "亥" Or QH = "子" Or QH = "丑") And QZ = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The second argument is checked against the set for the first argument's three-branch group.
    ''' The 申/酉/戌 group accepts four branches, and the other groups accept two.
    ''' </summary>
    Public Function IsBranchPairClash(ByRef mc1 As String, ByRef mc2 As String) As Boolean
        If ((mc1 = "寅" Or mc1 = "卯" Or mc1 = "辰") And (mc2 = "亥" Or mc2 = "子")) Or ((mc1 = "巳" Or mc1 = "午" Or mc1 = "未") And (mc2 = "寅" Or mc2 = "卯")) Or ((mc1 = "申" Or mc1 = "酉" Or mc1 = "戌") And (mc2 = "辰" Or mc2 = "戌" Or mc2 = "丑" Or mc2 = "未")) Or ((mc1 = "亥" Or mc1 = "子" Or mc1 = "丑") And (mc2 = "申" Or mc2 = "酉")) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Months run from 1 to 12. Any other month, including 0, returns False for every branch in
    ''' this group of month checks.
    ''' </summary>
    Public Function IsMonthBranchMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "亥") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "子") Or (month = 4 And branch = "午") Or (month = 5 And branch = "丑") Or (month = 6 And branch = "未") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "申") Or (month = 9 And branch = "卯") Or (month = 10 And branch = "酉") Or (month = 11 And branch = "辰") Or (month = 12 And branch = "戌") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The branch repeats every four months, cycling 寅, 巳, 申, 亥.
    ''' </summary>
    Public Function IsMonthBranchCycleMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "申") Or (month = 4 And branch = "亥") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "申") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "寅") Or (month = 10 And branch = "巳") Or (month = 11 And branch = "申") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Each branch covers two consecutive months, for example months 1 and 2 both use 申.
    ''' </summary>
    Public Function IsMonthBranchPairMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "申") Or (month = 2 And branch = "申") Or (month = 3 And branch = "戌") Or (month = 4 And branch = "戌") Or (month = 5 And branch = "子") Or (month = 6 And branch = "子") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "寅") Or (month = 9 And branch = "辰") Or (month = 10 And branch = "辰") Or (month = 11 And branch = "午") Or (month = 12 And branch = "午") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchInverseMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "子") Or (month = 2 And branch = "午") Or (month = 3 And branch = "丑") Or (month = 4 And branch = "未") Or (month = 5 And branch = "寅") Or (month = 6 And branch = "申") Or (month = 7 And branch = "卯") Or (month = 8 And branch = "酉") Or (month = 9 And branch = "辰") Or (month = 10 And branch = "戌") Or (month = 11 And branch = "巳") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchOrderMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "寅") Or (month = 2 And branch = "申") Or (month = 3 And branch = "卯") Or (month = 4 And branch = "酉") Or (month = 5 And branch = "辰") Or (month = 6 And branch = "戌") Or (month = 7 And branch = "巳") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "午") Or (month = 10 And branch = "子") Or (month = 11 And branch = "未") Or (month = 12 And branch = "丑") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Also repeats every four months, but the cycle runs 申, 巳, 寅, 亥.
    ''' </summary>
    Public Function IsMonthBranchTriadMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "申") Or (month = 2 And branch = "巳") Or (month = 3 And branch = "寅") Or (month = 4 And branch = "亥") Or (month = 5 And branch = "申") Or (month = 6 And branch = "巳") Or (month = 7 And branch = "寅") Or (month = 8 And branch = "亥") Or (month = 9 And branch = "申") Or (month = 10 And branch = "巳") Or (month = 11 And branch = "寅") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthStemMatch(ByRef month As Short, ByRef stem As String) As Boolean
        If (month = 1 And stem = "丙") Or (month = 2 And stem = "丁") Or (month = 3 And stem = "庚") Or (month = 4 And stem = "己") Or (month = 5 And stem = "戊") Or (month = 6 And stem = "辛") Or (month = 7 And stem = "壬") Or (month = 8 And stem = "癸") Or (month = 9 And stem = "庚") Or (month = 10 And stem = "乙") Or (month = 11 And stem = "甲") Or (month = 12 And stem = "辛") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Repeats every six months, for example months 1 and 7 both use 酉.
    ''' </summary>
    Public Function IsMonthBranchSixMatch(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "酉") Or (month = 2 And branch = "未") Or (month = 3 And branch = "巳") Or (month = 4 And branch = "卯") Or (month = 5 And branch = "丑") Or (month = 6 And branch = "亥") Or (month = 7 And branch = "酉") Or (month = 8 And branch = "未") Or (month = 9 And branch = "巳") Or (month = 10 And branch = "卯") Or (month = 11 And branch = "丑") Or (month = 12 And branch = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBranchTwelveShift(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 And branch = "巳") Or (month = 2 And branch = "戌") Or (month = 3 And branch = "未") Or (month = 4 And branch = "子") Or (month = 5 And branch = "酉") Or (month = 6 And branch = "寅") Or (month = 7 And branch = "亥") Or (month = 8 And branch = "辰") Or (month = 9 And branch = "丑") Or (month = 10 And branch = "午") Or (month = 11 And branch = "卯") Or (month = 12 And branch = "申") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' For the 寅/卯/辰 and 亥/子/丑 groups, only pillar is tested and branch2 is ignored. For the other
    ''' two groups, only branch2 is tested and pillar is ignored.
    ''' </summary>
    Public Function IsPillarCombination(ByRef branch1 As String, ByRef branch2 As String, ByRef pillar As String) As Boolean
        If ((branch1 = "寅" Or branch1 = "卯" Or branch1 = "辰") And (pillar = "戊子")) Or ((branch1 = "巳" Or branch1 = "午" Or branch1 = "未") And (branch2 = "辰" Or branch2 = "巳")) Or ((branch1 = "申" Or branch1 = "酉" Or branch1 = "戌") And (branch2 = "午" Or branch2 = "未")) Or ((branch1 = "亥" Or branch1 = "子" Or branch1 = "丑") And (pillar = "甲戌")) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only these five exact pillars return True.
    ''' </summary>
    Public Function IsSpecialPillar(ByRef z As String) As Boolean
        If (z = "戊寅") Or (z = "己卯") Or (z = "辛巳") Or (z = "庚寅") Or (z = "壬子") Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
