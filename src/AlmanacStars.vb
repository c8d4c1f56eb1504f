Partial Module AlmanacStars

    ''' <summary>
    ''' These module-level fields have one copy for the whole program, so they can hold the flags of
    ''' only one day at a time.
    ''' </summary>
    Public GoodStars As String
    Public BadStars As String
    Public HeavenlyVirtue As Boolean
    Public MoonVirtue As Boolean
    Public HeavenlyVirtueCombination As Boolean
    Public MoonVirtueCombination As Boolean
    Public HeavenlyJoy As Boolean
    Public HeavenlyAccomplishment As Boolean
    Public HeavenlyOfficial As Boolean
    Public HeavenlyPhysician As Boolean
    Public HeavenlyHorse As Boolean
    Public HeavenlyWealth As Boolean
    Public MoonEmpty As Boolean
    Public LifeBreath As Boolean
    Public HeavenlyGrace As Boolean
    Public GodPresent As Boolean
    Public HeavenlyRiches As Boolean
    Public HeavenlyNobility As Boolean
    Public HeavenlyPardon As Boolean
    Public MoonWealth As Boolean
    Public MoonGrace As Boolean
    Public MotherGranary As Boolean
    Public RuleFlag21 As Boolean
    Public FiveRiches As Boolean
    Public AbundantBlessing As Boolean
    Public HiddenVirtue As Boolean
    Public LivingLuminary As Boolean
    Public ReleaseGod As Boolean
    Public BenefitAfter As Boolean
    Public KeySafety As Boolean
    Public PostHorse As Boolean
    Public RuleFlag30 As Boolean
    Public GreatRedSand As Boolean
    Public HeavenlyAuspice As Boolean
    Public RuleFlag33 As Boolean
    Public FiveHarmony As Boolean
    Public HeavenlyDipper As Boolean
    Public HeavenlyClerk As Boolean
    Public HeavenlyPlague As Boolean
    Public HeavenlyPrison As Boolean
    Public HeavenEarthTurnSha As Boolean
    Public ReceiveDeath As Boolean
    Public DeathBreath As Boolean
    Public MoonBreak As Boolean
    Public FourFallenMain As Boolean
    Public FourFallenSide As Boolean
    Public GreatLoss As Boolean
    Public MinorLoss As Boolean
    Public RuleFlag47 As Boolean
    Public BlackTortoise As Boolean
    Public GouChen As Boolean
    Public DrapedHemp As Boolean
    Public FiveGhosts As Boolean
    Public HookStrangle As Boolean
    Public BeamBlock As Boolean
    Public IceMeltTileBreak As Boolean
    Public FeiLian As Boolean
    Public PastDeath As Boolean
    Public NineEmpty As Boolean
    Public DoubleMourning As Boolean
    Public EarthPalace As Boolean
    Public EarthPlague As Boolean
    Public EarthTaboo As Boolean
    Public GreatSmallEmptyDay As Boolean
    Public RuleFlag63 As Boolean
    Public RuleFlag64 As Boolean
    Public KuiGang As Boolean
    Public BreakCrowdDay As Boolean
    Public HeavenlyDog As Boolean
    Public HeavenlyFire As Boolean
    Public EarthFire As Boolean
    Public MoonFire As Boolean
    Public MoonLoathe As Boolean
    Public MoonSha As Boolean
    Public RuleFlag73 As Boolean
    Public MinorRedSand As Boolean
    Public RuleFlag75 As Boolean
    Public RuleFlag76 As Boolean
    Public GodBarrier As Boolean
    Public PersonBarrier As Boolean
    Public RuleFlag79 As Boolean
    Public LuBanSha As Boolean
    Public AxeSha As Boolean
    Public RuleFlag82 As Boolean
    Public RuleFlag83 As Boolean
    Public CalamityDefeat As Boolean
    Public RuleFlag85 As Boolean
    Public FiveVoid As Boolean
    Public DryFish As Boolean
    Public EightSeats As Boolean
    Public BloodTaboo As Boolean
    Public Repeat As Boolean
    Public EarthProhibition As Boolean
    Public FourSeasonsGreatTomb As Boolean
    Public ApproachDay As Boolean
    Public RiverKui As Boolean
    Public RuleFlag95 As Boolean
    Public FourUnluckyDays As Boolean
    Public FireStarDay As Boolean
    Public FourReverseDay As Boolean
    Public RuleFlag99 As Boolean
    Public DownWuDay As Boolean
    Public MoonTabooDay As Boolean
    Public LongShortStarDay As Boolean
    Public RedMouthDay As Boolean
    Public MoonHarm As Boolean
    Public HeavenlyThiefDay As Boolean

    ''' <summary>
    ''' Months 2, 5, 8 and 11 match a branch (申, 亥, 寅, 巳), while the other months match a stem. A_1
    ''' must therefore be the kind the caller's rule asks for. Month numbers outside 1 to 12 always
    ''' return False.
    ''' </summary>
    Public Function IsNumberedStemA(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 And A_1 = "丁") Or (A_0 = 2 And A_1 = "申") Or (A_0 = 3 And A_1 = "壬") Or (A_0 = 4 And A_1 = "辛") Or (A_0 = 5 And A_1 = "亥") Or (A_0 = 6 And A_1 = "甲") Or (A_0 = 7 And A_1 = "癸") Or (A_0 = 8 And A_1 = "寅") Or (A_0 = 9 And A_1 = "丙") Or (A_0 = 10 And A_1 = "乙") Or (A_0 = 11 And A_1 = "巳") Or (A_0 = 12 And A_1 = "庚") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Months with the same remainder mod 4 share one stem. Months 1, 5 and 9 give 丙, and months 2,
    ''' 6 and 10 give 甲.
    ''' </summary>
    Public Function IsTriadicStem(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If ((A_0 = 1 Or A_0 = 5 Or A_0 = 9) And A_1 = "丙") Or ((A_0 = 3 Or A_0 = 7 Or A_0 = 11) And A_1 = "壬") Or ((A_0 = 2 Or A_0 = 6 Or A_0 = 10) And A_1 = "甲") Or ((A_0 = 4 Or A_0 = 8 Or A_0 = 12) And A_1 = "庚") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' As in IsNumberedStemA, months 2, 5, 8 and 11 expect a branch (巳, 寅, 亥, 申) and the other
    ''' months expect a stem.
    ''' </summary>
    Public Function IsNumberedStemB(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' This still pairs each month with its own value without parentheses, because VB's And
        ' binds tighter than Or. And and Or do not short-circuit, so every comparison runs.
        If A_0 = 1 And A_1 = "壬" Or A_0 = 2 And A_1 = "巳" Or A_0 = 3 And A_1 = "丁" Or A_0 = 4 And A_1 = "丙" Or A_0 = 5 And A_1 = "寅" Or A_0 = 6 And A_1 = "己" Or A_0 = 7 And A_1 = "戊" Or A_0 = 8 And A_1 = "亥" Or A_0 = 9 And A_1 = "辛" Or A_0 = 10 And A_1 = "庚" Or A_0 = 11 And A_1 = "申" Or A_0 = 12 And A_1 = "乙" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This uses the same month groups as IsTriadicStem but maps each group to a different stem.
    ''' Months 1, 5 and 9 give 辛.
    ''' </summary>
    Public Function IsTriadicStemB(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 Or A_0 = 5 Or A_0 = 9) And A_1 = "辛" Or (A_0 = 3 Or A_0 = 7 Or A_0 = 11) And A_1 = "丁" Or (A_0 = 2 Or A_0 = 6 Or A_0 = 10) And A_1 = "己" Or (A_0 = 4 Or A_0 = 8 Or A_0 = 12) And A_1 = "乙" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranch(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' Counting 子 as 0, the branch index is (month + 9) mod 12. Month 1 gives 戌 and month 3
        ' gives 子.
        If A_0 = 12 And A_1 = "酉" Or A_0 = 11 And A_1 = "申" Or A_0 = 10 And A_1 = "未" Or A_0 = 9 And A_1 = "午" Or A_0 = 8 And A_1 = "巳" Or A_0 = 7 And A_1 = "辰" Or A_0 = 6 And A_1 = "卯" Or A_0 = 5 And A_1 = "寅" Or A_0 = 4 And A_1 = "丑" Or A_0 = 3 And A_1 = "子" Or A_0 = 2 And A_1 = "亥" Or A_0 = 1 And A_1 = "戌" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Months six apart share a branch. Counting 子 as 0, the index is (2m + 5) mod 12. Month 1
    ''' gives 未 and month 4 gives 丑.
    ''' </summary>
    Public Function IsSixBranchPairA(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 Or A_0 = 7) And A_1 = "未" Or (A_0 = 2 Or A_0 = 8) And A_1 = "酉" Or (A_0 = 3 Or A_0 = 9) And A_1 = "亥" Or (A_0 = 4 Or A_0 = 10) And A_1 = "丑" Or (A_0 = 5 Or A_0 = 11) And A_1 = "卯" Or (A_0 = 6 Or A_0 = 12) And A_1 = "巳" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This is always three branches after IsSixBranchPairA, with index (2m + 8) mod 12. Month 1
    ''' gives 戌 and month 2 gives 子.
    ''' </summary>
    Public Function IsSixBranchPairB(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 Or A_0 = 7) And A_1 = "戌" Or (A_0 = 2 Or A_0 = 8) And A_1 = "子" Or (A_0 = 3 Or A_0 = 9) And A_1 = "寅" Or (A_0 = 4 Or A_0 = 10) And A_1 = "辰" Or (A_0 = 5 Or A_0 = 11) And A_1 = "午" Or (A_0 = 6 Or A_0 = 12) And A_1 = "申" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsReverseBranch(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' Counting 子 as 0, the branch index is month mod 12. Month 1 gives 丑 and month 12 gives 子.
        If A_0 = 12 And A_1 = "子" Or A_0 = 11 And A_1 = "亥" Or A_0 = 10 And A_1 = "戌" Or A_0 = 9 And A_1 = "酉" Or A_0 = 8 And A_1 = "申" Or A_0 = 7 And A_1 = "未" Or A_0 = 6 And A_1 = "午" Or A_0 = 5 And A_1 = "巳" Or A_0 = 4 And A_1 = "辰" Or A_0 = 3 And A_1 = "卯" Or A_0 = 2 And A_1 = "寅" Or A_0 = 1 And A_1 = "丑" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The index is (2m + 4) mod 12. Month 1 gives 午 and month 4 gives 子.
    ''' </summary>
    Public Function IsSixBranchPairC(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 Or A_0 = 7) And A_1 = "午" Or (A_0 = 2 Or A_0 = 8) And A_1 = "申" Or (A_0 = 3 Or A_0 = 9) And A_1 = "戌" Or (A_0 = 4 Or A_0 = 10) And A_1 = "子" Or (A_0 = 5 Or A_0 = 11) And A_1 = "寅" Or (A_0 = 6 Or A_0 = 12) And A_1 = "辰" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The index is (2m + 2) mod 12, which is two branches before IsSixBranchPairC. Month 1 gives 辰
    ''' and month 4 gives 戌.
    ''' </summary>
    Public Function IsSixBranchPairD(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        If (A_0 = 1 Or A_0 = 7) And A_1 = "辰" Or (A_0 = 2 Or A_0 = 8) And A_1 = "午" Or (A_0 = 3 Or A_0 = 9) And A_1 = "申" Or (A_0 = 4 Or A_0 = 10) And A_1 = "戌" Or (A_0 = 5 Or A_0 = 11) And A_1 = "子" Or (A_0 = 6 Or A_0 = 12) And A_1 = "寅" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The branch comes first and the stem second, which is the reverse of the month-number checks.
    ''' </summary>
    Public Function IsStemBranchTriad(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        If ((A_0 = "子" Or A_0 = "辰" Or A_0 = "申") And A_1 = "壬") Or ((A_0 = "丑" Or A_0 = "巳" Or A_0 = "酉") And A_1 = "庚") Or ((A_0 = "寅" Or A_0 = "午" Or A_0 = "戌") And A_1 = "丙") Or ((A_0 = "卯" Or A_0 = "未" Or A_0 = "亥") And A_1 = "甲") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsReverseBranchB(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' This is one branch behind IsReverseBranch. Month 1 gives 子 and month 12 gives 亥.
        If A_0 = 12 And A_1 = "亥" Or A_0 = 11 And A_1 = "戌" Or A_0 = 10 And A_1 = "酉" Or A_0 = 9 And A_1 = "申" Or A_0 = 8 And A_1 = "未" Or A_0 = 7 And A_1 = "午" Or A_0 = 6 And A_1 = "巳" Or A_0 = 5 And A_1 = "辰" Or A_0 = 4 And A_1 = "卯" Or A_0 = 3 And A_1 = "寅" Or A_0 = 2 And A_1 = "丑" Or A_0 = 1 And A_1 = "子" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This list overlaps with IsSixtyCycleSecondHalf: 甲子, 乙丑, 丁卯, 戊辰 and 庚戌 pass both checks.
    ''' </summary>
    Public Function IsSixtyCycleFirstHalf(ByRef A_0 As String) As Boolean
        If A_0 = "甲子" Or A_0 = "乙丑" Or A_0 = "丙寅" Or A_0 = "丁卯" Or A_0 = "戊辰" Or A_0 = "己卯" Or A_0 = "庚辰" Or A_0 = "辛巳" Or A_0 = "壬午" Or A_0 = "癸未" Or A_0 = "己酉" Or A_0 = "庚戌" Or A_0 = "辛亥" Or A_0 = "壬子" Or A_0 = "癸丑" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsSixtyCycleSecondHalf(ByRef A_0 As String) As Boolean
        If A_0 = "甲子" Or A_0 = "乙丑" Or A_0 = "丁卯" Or A_0 = "戊辰" Or A_0 = "辛未" Or A_0 = "己丑" Or A_0 = "辛卯" Or A_0 = "甲午" Or A_0 = "乙未" Or A_0 = "丙申" Or A_0 = "丁酉" Or A_0 = "丙午" Or A_0 = "丁未" Or A_0 = "戊申" Or A_0 = "庚戌" Or A_0 = "乙酉" Or A_0 = "乙卯" Or A_0 = "丙辰" Or A_0 = "丁巳" Or A_0 = "戊午" Or A_0 = "己未" Or A_0 = "辛酉" Or A_0 = "癸亥" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranchB(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' Counting 子 as 0, the branch index is (month + 3) mod 12. Month 1 gives 辰 and month 9
        ' gives 子.
        If A_0 = 1 And A_1 = "辰" Or A_0 = 2 And A_1 = "巳" Or A_0 = 3 And A_1 = "午" Or A_0 = 4 And A_1 = "未" Or A_0 = 5 And A_1 = "申" Or A_0 = 6 And A_1 = "酉" Or A_0 = 7 And A_1 = "戌" Or A_0 = 8 And A_1 = "亥" Or A_0 = 9 And A_1 = "子" Or A_0 = 10 And A_1 = "丑" Or A_0 = 11 And A_1 = "寅" Or A_0 = 12 And A_1 = "卯" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsStemBranchPairSet(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        If ((A_0 = "寅" Or A_0 = "卯" Or A_0 = "辰") And (A_1 = "甲" Or A_1 = "乙")) Or ((A_0 = "巳" Or A_0 = "午" Or A_0 = "未") And (A_1 = "丙" Or A_1 = "丁")) Or ((A_0 = "申" Or A_0 = "酉" Or A_0 = "戌") And (A_1 = "庚" Or A_1 = "辛")) Or ((A_0 = "亥" Or A_0 = "子" Or A_0 = "丑") And (A_1 = "壬" Or A_1 = "癸")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' A_1 is a full two-character sixty-cycle pair, not a single stem. Each season's three
    ''' branches match one pair; for example, 午 matches 甲午.
    ''' </summary>
    Public Function IsStemBranchPairSetB(ByRef A_0 As String, ByRef A_1 As String) As Boolean
        If ((A_0 = "寅" Or A_0 = "卯" Or A_0 = "辰") And A_1 = "戊寅") Or ((A_0 = "巳" Or A_0 = "午" Or A_0 = "未") And A_1 = "甲午") Or ((A_0 = "申" Or A_0 = "酉" Or A_0 = "戌") And A_1 = "戊申") Or ((A_0 = "亥" Or A_0 = "子" Or A_0 = "丑") And A_1 = "甲子") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranchC(ByRef A_0 As Short, ByRef A_1 As String) As Boolean
        ' Months six apart share a branch. Months 2 and 3, and likewise 8 and 9, all give 巳.
        If A_0 = 1 And A_1 = "午" Or A_0 = 2 And A_1 = "巳" Or A_0 = 3 And A_1 = "巳" Or A_0 = 4 And A_1 = "未" Or A_0 = 5 And A_1 = "酉" Or A_0 = 6 And A_1 = "亥" Or A_0 = 7 And A_1 = "午" Or A_0 = 8 And A_1 = "巳" Or A_0 = 9 And A_1 = "巳" Or A_0 = 10 And A_1 = "未" Or A_0 = 11 And A_1 = "酉" Or A_0 = 12 And A_1 = "亥" Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
