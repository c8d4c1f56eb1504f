' Holds one shared set of public day-quality flags and two strings, plus a family of lookup
' predicates. Each predicate tests whether a month number or month branch pairs with a given stem,
' branch or sixty-cycle pillar. Every predicate is a single fixed Or-chain of string equality
' tests, with no loops or tables, and returns True only for the exact pairs it lists. None of the
' predicates read or write the module's fields or assign their ByRef parameters, so they can be
' called in any order without side effects.
Partial Module AlmanacStars

    ''' <summary>
    ''' Module-level fields exist once for the whole program, so every caller reads and overwrites
    ''' the same values, and each keeps its last assignment until something sets it again.
    ''' </summary>
    Public GoodStars As String
    Public BadStars As String
    ''' <summary>
    ''' The Boolean flags start False. No code in this module assigns them, so a flag left from an
    ''' earlier evaluation stays set until it is reassigned.
    ''' </summary>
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
    Public SacredHeart As Boolean
    Public FiveRiches As Boolean
    Public AbundantBlessing As Boolean
    Public HiddenVirtue As Boolean
    Public LivingLuminary As Boolean
    Public ReleaseGod As Boolean
    Public BenefitAfter As Boolean
    Public KeySafety As Boolean
    Public PostHorse As Boolean
    Public SixHarmony As Boolean
    Public GreatRedSand As Boolean
    Public HeavenlyAuspice As Boolean
    Public YearVirtue As Boolean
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
    Public WhiteTiger As Boolean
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
    Public WoodCallSha As Boolean
    Public WoodMarrowSha As Boolean
    Public KuiGang As Boolean
    Public BreakCrowdDay As Boolean
    Public HeavenlyDog As Boolean
    Public HeavenlyFire As Boolean
    Public EarthFire As Boolean
    Public MoonFire As Boolean
    Public MoonLoathe As Boolean
    Public MoonSha As Boolean
    Public BarrenDay As Boolean
    Public MinorRedSand As Boolean
    Public YellowSand As Boolean
    Public SixFailures As Boolean
    Public GodBarrier As Boolean
    Public PersonBarrier As Boolean
    Public VermilionBird As Boolean
    Public LuBanSha As Boolean
    Public AxeSha As Boolean
    Public WoodenHorseSha As Boolean
    Public TenThousandCutsSha As Boolean
    Public CalamityDefeat As Boolean
    Public ThunderGod As Boolean
    Public FiveVoid As Boolean
    Public DryFish As Boolean
    Public EightSeats As Boolean
    Public BloodTaboo As Boolean
    Public Repeat As Boolean
    Public EarthProhibition As Boolean
    Public FourSeasonsGreatTomb As Boolean
    Public ApproachDay As Boolean
    Public RiverKui As Boolean
    Public WaterMark As Boolean
    Public FourUnluckyDays As Boolean
    Public FireStarDay As Boolean
    Public FourReverseDay As Boolean
    Public UpWuDay As Boolean
    Public DownWuDay As Boolean
    Public MoonTabooDay As Boolean
    Public LongShortStarDay As Boolean
    Public RedMouthDay As Boolean
    Public MoonHarm As Boolean
    Public HeavenlyThiefDay As Boolean

    ''' <summary>
    ''' Months 2, 5, 8 and 11 match a branch (申, 亥, 寅, 巳), while the other months match a stem. sign
    ''' must therefore be the kind the caller's rule asks for. Month numbers outside 1 to 12 always
    ''' return False.
    ''' </summary>
    Public Function IsNumberedStemA(ByRef month As Short, ByRef sign As String) As Boolean
        ' VB's Or and And do not short-circuit, so all twelve comparisons run on each call. For
        ' example, month 8 with 寅 is True and month 8 with 壬 is False.
        If (month = 1 And sign = "丁") Or (month = 2 And sign = "申") Or (month = 3 And sign = "壬") Or (month = 4 And sign = "辛") Or (month = 5 And sign = "亥") Or (month = 6 And sign = "甲") Or (month = 7 And sign = "癸") Or (month = 8 And sign = "寅") Or (month = 9 And sign = "丙") Or (month = 10 And sign = "乙") Or (month = 11 And sign = "巳") Or (month = 12 And sign = "庚") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Months fall into four groups spaced four apart (1, 5, 9 / 3, 7, 11 / 2, 6, 10 / 4, 8, 12),
    ''' and each group is tied to one stem. For example, month 6 with 甲 is True, while month 6 with
    ''' 丙 is False because 丙 belongs only to months 1, 5 and 9.
    ''' </summary>
    Public Function IsTriadicStem(ByRef month As Short, ByRef sign As String) As Boolean
        If ((month = 1 Or month = 5 Or month = 9) And sign = "丙") Or ((month = 3 Or month = 7 Or month = 11) And sign = "壬") Or ((month = 2 Or month = 6 Or month = 10) And sign = "甲") Or ((month = 4 Or month = 8 Or month = 12) And sign = "庚") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedStemB(ByRef month As Short, ByRef sign As String) As Boolean
        ' This works without parentheses because And binds tighter than Or in VB. As in
        ' IsNumberedStemA, months 2, 5, 8 and 11 expect a branch (巳, 寅, 亥, 申) and the other months
        ' expect a stem, so month 5 with 寅 is True.
        If month = 1 And sign = "壬" Or month = 2 And sign = "巳" Or month = 3 And sign = "丁" Or month = 4 And sign = "丙" Or month = 5 And sign = "寅" Or month = 6 And sign = "己" Or month = 7 And sign = "戊" Or month = 8 And sign = "亥" Or month = 9 And sign = "辛" Or month = 10 And sign = "庚" Or month = 11 And sign = "申" Or month = 12 And sign = "乙" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same four month groups as IsTriadicStem, tied instead to 辛, 丁, 己 and 乙. For
    ''' instance, month 11 with 丁 is True.
    ''' </summary>
    Public Function IsTriadicStemB(ByRef month As Short, ByRef sign As String) As Boolean
        If (month = 1 Or month = 5 Or month = 9) And sign = "辛" Or (month = 3 Or month = 7 Or month = 11) And sign = "丁" Or (month = 2 Or month = 6 Or month = 10) And sign = "己" Or (month = 4 Or month = 8 Or month = 12) And sign = "乙" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Each month maps to the branch one step after the previous month's, in twelve-branch
        ' order: month 1 is 戌, month 2 亥, month 3 子, through month 12 酉. Only one branch per month
        ' returns True.
        If month = 12 And branch = "酉" Or month = 11 And branch = "申" Or month = 10 And branch = "未" Or month = 9 And branch = "午" Or month = 8 And branch = "巳" Or month = 7 And branch = "辰" Or month = 6 And branch = "卯" Or month = 5 And branch = "寅" Or month = 4 And branch = "丑" Or month = 3 And branch = "子" Or month = 2 And branch = "亥" Or month = 1 And branch = "戌" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Months six apart share a branch, so for months 1 to 12 only (month - 1) mod 6 matters. Each
    ''' month moves two branches forward, from 未 at months 1 and 7 to 巳 at months 6 and 12.
    ''' </summary>
    Public Function IsSixBranchPairA(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "未" Or (month = 2 Or month = 8) And branch = "酉" Or (month = 3 Or month = 9) And branch = "亥" Or (month = 4 Or month = 10) And branch = "丑" Or (month = 5 Or month = 11) And branch = "卯" Or (month = 6 Or month = 12) And branch = "巳" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same six-month pattern as IsSixBranchPairA, but each month's branch sits three
    ''' places further on. Month 1 gives 戌 where A gives 未, and month 2 gives 子 where A gives 酉.
    ''' </summary>
    Public Function IsSixBranchPairB(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "戌" Or (month = 2 Or month = 8) And branch = "子" Or (month = 3 Or month = 9) And branch = "寅" Or (month = 4 Or month = 10) And branch = "辰" Or (month = 5 Or month = 11) And branch = "午" Or (month = 6 Or month = 12) And branch = "申" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsReverseBranch(ByRef month As Short, ByRef branch As String) As Boolean
        ' Month 1 matches 丑 and each later month matches the next branch, wrapping so that month
        ' 12 matches 子. IsReverseBranchB uses the branch one place earlier for every month.
        If month = 12 And branch = "子" Or month = 11 And branch = "亥" Or month = 10 And branch = "戌" Or month = 9 And branch = "酉" Or month = 8 And branch = "申" Or month = 7 And branch = "未" Or month = 6 And branch = "午" Or month = 5 And branch = "巳" Or month = 4 And branch = "辰" Or month = 3 And branch = "卯" Or month = 2 And branch = "寅" Or month = 1 And branch = "丑" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Repeats every six months with two-branch steps, starting at 午 for months 1 and 7. For
    ''' example, month 10 with 子 is True, the same as month 4.
    ''' </summary>
    Public Function IsSixBranchPairC(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "午" Or (month = 2 Or month = 8) And branch = "申" Or (month = 3 Or month = 9) And branch = "戌" Or (month = 4 Or month = 10) And branch = "子" Or (month = 5 Or month = 11) And branch = "寅" Or (month = 6 Or month = 12) And branch = "辰" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' For every month this picks the branch IsSixBranchPairC gives the previous month. Month 3
    ''' here matches 申, which C matches at month 2, and month 1 matches 辰, which C gives month 12.
    ''' </summary>
    Public Function IsSixBranchPairD(ByRef month As Short, ByRef branch As String) As Boolean
        If (month = 1 Or month = 7) And branch = "辰" Or (month = 2 Or month = 8) And branch = "午" Or (month = 3 Or month = 9) And branch = "申" Or (month = 4 Or month = 10) And branch = "戌" Or (month = 5 Or month = 11) And branch = "子" Or (month = 6 Or month = 12) And branch = "寅" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Unlike the month-number predicates, this one takes the month as a branch character. The
    ''' twelve branches split into four groups of three spaced four apart (子辰申, 丑巳酉, 寅午戌, 卯未亥), and
    ''' each group pairs with one day stem, so 午 with 丙 is True.
    ''' </summary>
    Public Function IsStemBranchTriad(ByRef monthBranch As String, ByRef dayStem As String) As Boolean
        If ((monthBranch = "子" Or monthBranch = "辰" Or monthBranch = "申") And dayStem = "壬") Or ((monthBranch = "丑" Or monthBranch = "巳" Or monthBranch = "酉") And dayStem = "庚") Or ((monthBranch = "寅" Or monthBranch = "午" Or monthBranch = "戌") And dayStem = "丙") Or ((monthBranch = "卯" Or monthBranch = "未" Or monthBranch = "亥") And dayStem = "甲") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsReverseBranchB(ByRef month As Short, ByRef branch As String) As Boolean
        If month = 12 And branch = "亥" Or month = 11 And branch = "戌" Or month = 10 And branch = "酉" Or month = 9 And branch = "申" Or month = 8 And branch = "未" Or month = 7 And branch = "午" Or month = 6 And branch = "巳" Or month = 5 And branch = "辰" Or month = 4 And branch = "卯" Or month = 3 And branch = "寅" Or month = 2 And branch = "丑" Or month = 1 And branch = "子" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsSixtyCycleFirstHalf(ByRef dayPillar As String) As Boolean
        ' This is an exact membership test over 15 listed pillars, not a range of the sixty-cycle.
        ' 戊辰 is followed in the list by 己卯, and a pillar such as 己巳 returns False.
        If dayPillar = "甲子" Or dayPillar = "乙丑" Or dayPillar = "丙寅" Or dayPillar = "丁卯" Or dayPillar = "戊辰" Or dayPillar = "己卯" Or dayPillar = "庚辰" Or dayPillar = "辛巳" Or dayPillar = "壬午" Or dayPillar = "癸未" Or dayPillar = "己酉" Or dayPillar = "庚戌" Or dayPillar = "辛亥" Or dayPillar = "壬子" Or dayPillar = "癸丑" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsSixtyCycleSecondHalf(ByRef dayPillar As String) As Boolean
        ' Membership test over 23 listed pillars. Five of them (甲子, 乙丑, 丁卯, 戊辰, 庚戌) also appear in
        ' IsSixtyCycleFirstHalf's list, so a day can satisfy both.
        If dayPillar = "甲子" Or dayPillar = "乙丑" Or dayPillar = "丁卯" Or dayPillar = "戊辰" Or dayPillar = "辛未" Or dayPillar = "己丑" Or dayPillar = "辛卯" Or dayPillar = "甲午" Or dayPillar = "乙未" Or dayPillar = "丙申" Or dayPillar = "丁酉" Or dayPillar = "丙午" Or dayPillar = "丁未" Or dayPillar = "戊申" Or dayPillar = "庚戌" Or dayPillar = "乙酉" Or dayPillar = "乙卯" Or dayPillar = "丙辰" Or dayPillar = "丁巳" Or dayPillar = "戊午" Or dayPillar = "己未" Or dayPillar = "辛酉" Or dayPillar = "癸亥" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranchB(ByRef month As Short, ByRef branch As String) As Boolean
        ' Month 1 matches 辰 and each later month matches the next branch, ending with 卯 at month
        ' 12. So month 9 with 子 is True.
        If month = 1 And branch = "辰" Or month = 2 And branch = "巳" Or month = 3 And branch = "午" Or month = 4 And branch = "未" Or month = 5 And branch = "申" Or month = 6 And branch = "酉" Or month = 7 And branch = "戌" Or month = 8 And branch = "亥" Or month = 9 And branch = "子" Or month = 10 And branch = "丑" Or month = 11 And branch = "寅" Or month = 12 And branch = "卯" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsStemBranchPairSet(ByRef monthBranch As String, ByRef dayStem As String) As Boolean
        ' Splits the month branch into four runs of three consecutive branches starting at 寅, and
        ' each run allows two stems. For example, 未 with 丁 is True, while 未 with 甲 is False.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And (dayStem = "甲" Or dayStem = "乙")) Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And (dayStem = "丙" Or dayStem = "丁")) Or ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And (dayStem = "庚" Or dayStem = "辛")) Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And (dayStem = "壬" Or dayStem = "癸")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' dayPillar is a full two-character sixty-cycle pair, not a single stem. Each season's three
    ''' branches match one pair; for example, 午 matches 甲午.
    ''' </summary>
    Public Function IsStemBranchPairSetB(ByRef monthBranch As String, ByRef dayPillar As String) As Boolean
        ' Every test is whole-string equality, so a month branch outside the twelve listed, or a
        ' single-character stem, always gives False.
        If ((monthBranch = "寅" Or monthBranch = "卯" Or monthBranch = "辰") And dayPillar = "戊寅") Or ((monthBranch = "巳" Or monthBranch = "午" Or monthBranch = "未") And dayPillar = "甲午") Or ((monthBranch = "申" Or monthBranch = "酉" Or monthBranch = "戌") And dayPillar = "戊申") Or ((monthBranch = "亥" Or monthBranch = "子" Or monthBranch = "丑") And dayPillar = "甲子") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsNumberedBranchC(ByRef month As Short, ByRef branch As String) As Boolean
        ' Months 1 to 6 map to 午, 巳, 巳, 未, 酉, 亥, and months 7 to 12 repeat the same list. So 巳
        ' passes for months 2, 3, 8 and 9, while each month still accepts exactly one branch.
        If month = 1 And branch = "午" Or month = 2 And branch = "巳" Or month = 3 And branch = "巳" Or month = 4 And branch = "未" Or month = 5 And branch = "酉" Or month = 6 And branch = "亥" Or month = 7 And branch = "午" Or month = 8 And branch = "巳" Or month = 9 And branch = "巳" Or month = 10 And branch = "未" Or month = 11 And branch = "酉" Or month = 12 And branch = "亥" Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
