' Works out which almanac activities a day suits by matching the day's pillar string against fixed
' lists, with some rules also checking the lunar month, the day officer or star flags read from
' AlmanacStars. Each Add procedure stands alone: it reads its arguments, appends at most one label
' followed by a space to the shared Activities string (or AvoidActivities for the pig-buying
' caution) and returns. Calling several in turn therefore builds a space-separated list. No
' procedure here clears either string, so labels pile up across calls. IsUpShuo is a separate
' yes/no test on the year stem and day pillar that also records its hit in LunarPhase.
Partial Friend Module AlmanacRules
    ''' <summary>
    ''' Only IsUpShuo writes this field here, and only when it returns True. Nothing here ever
    ''' resets it, so after a False result it still holds whatever it held before.
    ''' </summary>
    Public LunarPhase As String
    ''' <summary>
    ''' The ByRef parameters are only read, never assigned, so the caller's variables are left
    ''' unchanged. A month outside 1 to 12 matches no branch, and nothing is appended.
    ''' </summary>
    Public Sub AddBurial(ByRef month As Short, ByRef dayPillar As String, ByRef dayOfficer As String)
        ' VB's And binds tighter than Or, so this reads as (month = 1 And (...)) Or (month = 2 And
        ' (...)) and so on: the pillar only has to appear in the list for its own month. And and
        ' Or do not short-circuit, so every comparison runs. Example: month 3 with "丙午" passes,
        ' but month 4 with "丙午" fails because that pillar is not in the month-4 list.
        If month = 1 And (dayPillar = "癸酉" Or dayPillar = "丁酉" _
                Or dayPillar = "己酉" Or dayPillar = "丙午" _
                Or dayPillar = "丙寅" Or dayPillar = "壬午" _
                Or dayPillar = "乙酉" Or dayPillar = "辛酉") _
                Or month = 2 And (dayPillar = "壬申" _
                Or dayPillar = "甲申" Or dayPillar = "庚寅" _
                Or dayPillar = "丙申" Or dayPillar = "丙寅" _
                Or dayPillar = "壬寅" Or dayPillar = "己未" _
                Or dayPillar = "庚申") Or month = 3 And (dayPillar = "癸酉" _
                Or dayPillar = "壬申" Or dayPillar = "甲申" _
                Or dayPillar = "丙申" Or dayPillar = "丁酉" _
                Or dayPillar = "丙午" Or dayPillar = "乙酉" _
                Or dayPillar = "庚申" Or dayPillar = "辛酉") _
                Or month = 4 And (dayPillar = "癸酉" _
                Or dayPillar = "甲申" Or dayPillar = "庚寅" _
                Or dayPillar = "丙申" Or dayPillar = "己酉" _
                Or dayPillar = "辛酉") Or month = 5 And (dayPillar = "壬申" _
                Or dayPillar = "甲申" Or dayPillar = "庚寅" _
                Or dayPillar = "丙申" Or dayPillar = "壬寅" _
                Or dayPillar = "甲寅" Or dayPillar = "庚寅") _
                Or month = 6 And (dayPillar = "癸酉" _
                Or dayPillar = "壬申" Or dayPillar = "己酉" _
                Or dayPillar = "甲申" Or dayPillar = "庚寅" _
                Or dayPillar = "丙申" Or dayPillar = "戊寅" _
                Or dayPillar = "甲寅" Or dayPillar = "庚申" _
                Or dayPillar = "辛酉") Or month = 7 And (dayPillar = "癸酉" _
                Or dayPillar = "丁酉" Or dayPillar = "己酉" _
                Or dayPillar = "乙酉" Or dayPillar = "壬申" _
                Or dayPillar = "丙子" Or dayPillar = "甲申" _
                Or dayPillar = "壬辰" Or dayPillar = "壬申" _
                Or dayPillar = "丙辰" Or dayPillar = "壬子") _
                Or month = 8 And (dayPillar = "壬申" Or dayPillar = "甲申" _
                Or dayPillar = "庚寅" Or dayPillar = "壬辰" _
                Or dayPillar = "壬寅" Or dayPillar = "丙辰" _
                Or dayPillar = "庚申" Or dayPillar = "乙巳" _
                Or dayPillar = "己巳") Or month = 9 And (dayPillar = "丙寅" _
                Or dayPillar = "壬午" Or dayPillar = "庚寅" _
                Or dayPillar = "丙午") Or month = 10 And (dayPillar = "庚午" _
                Or dayPillar = "丙子" Or dayPillar = "甲辰" _
                Or dayPillar = "丙午" Or dayPillar = "丙辰") _
                Or month = 11 And (dayPillar = "壬申" Or dayPillar = "甲申" _
                Or dayPillar = "庚寅" Or dayPillar = "丙申" _
                Or dayPillar = "壬寅" Or dayPillar = "甲辰" _
                Or dayPillar = "甲寅" Or dayPillar = "庚申" _
                Or dayPillar = "壬子") Or month = 12 And (dayPillar = "癸酉" _
                Or dayPillar = "壬申" Or dayPillar = "甲申" _
                Or dayPillar = "乙酉" Or dayPillar = "丙申" _
                Or dayPillar = "壬寅" Or dayPillar = "甲寅" _
                Or dayPillar = "庚申" Or dayPillar = "壬子") Then
            ' A matching pillar is still rejected on a "建", "破" or "收" officer day. Example: month
            ' 3, "丙午" with officer "破" appends nothing, while the same day with "成" goes on to the
            ' star checks.
            If dayOfficer <> "建" And dayOfficer <> "破" _
                    And dayOfficer <> "收" Then
                ' The four nested tests act as one AND: "安葬 " is appended only when KuiGang,
                ' DoubleMourning, HookStrangle and IceMeltTileBreak are all False. A True value
                ' from any one of them blocks the label.
                If Not (AlmanacStars.KuiGang) Then
                    If Not (AlmanacStars.DoubleMourning) Then
                        If Not (AlmanacStars.HookStrangle) Then
                            If Not (AlmanacStars.IceMeltTileBreak) Then Activities = Activities & "安葬 "
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs both conditions together: the pillar must be in the list and the officer must be "成"
    ''' or "收". Example: "壬辰" on a "开" day adds nothing.
    ''' </summary>
    Public Sub AddHorseBuying(ByRef dayPillar As String, ByRef dayOfficer As String)
        If (dayPillar = "乙亥" Or dayPillar = "乙酉" _
                            Or dayPillar = "戊子" Or dayPillar = "壬辰" _
                            Or dayPillar = "乙巳" Or dayPillar = "壬子" _
                            Or dayPillar = "己未") And (dayOfficer = "成" _
                                                  Or dayOfficer = "收") Then Activities = Activities & "买马 "
    End Sub
    ''' <summary>
    ''' Depends on the pillar alone, with no month, officer or star check.
    ''' </summary>
    Public Sub AddHorseStableBuild(ByRef dayPillar As String)
        If dayPillar = "甲子" Or dayPillar = "丁卯" _
            Or dayPillar = "辛未" Or dayPillar = "乙亥" _
            Or dayPillar = "己卯" Or dayPillar = "甲申" _
            Or dayPillar = "辛卯" Or dayPillar = "丁酉" _
            Or dayPillar = "戊戌" Or dayPillar = "庚子" _
            Or dayPillar = "乙巳" Or dayPillar = "壬子" Then Activities = Activities & "作马坊 "
    End Sub
    ''' <summary>
    ''' Accepts three officers, "成", "收" and "开", one more than the horse rule allows.
    ''' </summary>
    Public Sub AddCattleBuying(ByRef dayPillar As String, ByRef dayOfficer As String)
        If (dayPillar = "丙寅" Or dayPillar = "丁卯" _
                            Or dayPillar = "庚午" Or dayPillar = "丁丑" _
                            Or dayPillar = "癸未" Or dayPillar = "甲申" _
                            Or dayPillar = "辛卯" Or dayPillar = "丁酉" _
                            Or dayPillar = "戊戌" Or dayPillar = "庚子" _
                            Or dayPillar = "庚戌" Or dayPillar = "辛亥" _
                            Or dayPillar = "戊午" Or dayPillar = "壬戌") And (dayOfficer = "成" _
                                                                  Or dayOfficer = "收" _
                                                                  Or dayOfficer = "开") Then Activities = Activities & "买牛 "
    End Sub
    ''' <summary>
    ''' Like the stable rule, this depends on the pillar alone.
    ''' </summary>
    Public Sub AddCattlePenBuild(ByRef dayPillar As String)
        If dayPillar = "甲子" Or dayPillar = "乙巳" _
            Or dayPillar = "庚午" Or dayPillar = "甲戌" _
            Or dayPillar = "乙亥" Or dayPillar = "丙子" _
            Or dayPillar = "壬午" Or dayPillar = "癸未" _
            Or dayPillar = "庚寅" Or dayPillar = "庚子" _
            Or dayPillar = "戊辰" Or dayPillar = "戊午" _
            Or dayPillar = "己未" Or dayPillar = "辛酉" Then Activities = Activities & "作牛栏 "
    End Sub
    ''' <summary>
    ''' Takes the same three officers as the cattle rule, paired with a different pillar list.
    ''' </summary>
    Public Sub AddSilkwormRelease(ByRef dayPillar As String, ByRef dayOfficer As String)
        If (dayPillar = "甲子" Or dayPillar = "庚午" _
                            Or dayPillar = "癸酉" Or dayPillar = "乙酉" _
                            Or dayPillar = "甲午" Or dayPillar = "乙巳" _
                            Or dayPillar = "甲申" Or dayPillar = "壬午" _
                            Or dayPillar = "乙未" Or dayPillar = "癸卯" _
                            Or dayPillar = "丙午" Or dayPillar = "丁未" _
                            Or dayPillar = "戊申" Or dayPillar = "甲寅" _
                            Or dayPillar = "戊午") And (dayOfficer = "成" _
                                                  Or dayOfficer = "收" _
                                                  Or dayOfficer = "开") Then Activities = Activities & "出蚕 "
    End Sub
    ''' <summary>
    ''' Only "成" or "开" officer days qualify, and "收" does not.
    ''' </summary>
    Public Sub AddWineBrewing(ByRef dayPillar As String, ByRef dayOfficer As String)
        If (dayPillar = "丁卯" Or dayPillar = "癸未" _
                            Or dayPillar = "庚午" Or dayPillar = "甲午" _
                            Or dayPillar = "己未") And (dayOfficer = "成" _
                                                  Or dayOfficer = "开") Then Activities = Activities & "造酒 "
    End Sub
    ''' <summary>
    ''' A pillar in the list is still dropped when AlmanacStars.IsSpecialPillarB reports True for
    ''' it. That same test sends the day to AddPigBuyingNote's avoid list instead.
    ''' </summary>
    Public Sub AddPigBuying(ByRef dayPillar As String)
        If (dayPillar = "甲子" Or dayPillar = "乙丑" _
                                Or dayPillar = "癸未" Or dayPillar = "乙未" _
                                Or dayPillar = "甲辰" Or dayPillar = "壬子" _
                                Or dayPillar = "癸丑" Or dayPillar = "丙辰" _
                                Or dayPillar = "壬戌") And Not (AlmanacStars.IsSpecialPillarB(dayPillar)) Then
            Activities = Activities & "买猪 "
        End If
    End Sub
    ''' <summary>
    ''' Writes to AvoidActivities rather than Activities. It fires on a "亥" branch or on any pillar
    ''' that IsSpecialPillarB flags, whether or not the pillar is in AddPigBuying's list.
    ''' </summary>
    Public Sub AddPigBuyingNote(ByRef dayPillar As String, ByRef dayBranch As String)
        If dayBranch = "亥" Or AlmanacStars.IsSpecialPillarB(dayPillar) Then
            AvoidActivities = AvoidActivities & "买猪 "
        End If
    End Sub
    Public Sub AddPigPenBuild(ByRef dayPillar As String)
        If dayPillar = "甲子" Or dayPillar = "戊辰" _
            Or dayPillar = "壬申" Or dayPillar = "甲戌" _
            Or dayPillar = "庚辰" Or dayPillar = "戊子" _
            Or dayPillar = "辛卯" Or dayPillar = "辛巳" _
            Or dayPillar = "甲午" Or dayPillar = "乙未" _
            Or dayPillar = "庚子" Or dayPillar = "壬寅" _
            Or dayPillar = "癸卯" Or dayPillar = "甲辰" _
            Or dayPillar = "乙巳" Or dayPillar = "戊申" _
            Or dayPillar = "壬子" Then Activities = Activities & "作猪圈 "
    End Sub
    ''' <summary>
    ''' Uses the same IsSpecialPillarB veto as AddPigBuying, but no avoid note pairs with it here.
    ''' </summary>
    Public Sub AddPoultryBuying(ByRef dayPillar As String)
        If (dayPillar = "甲子" Or dayPillar = "乙丑" _
                            Or dayPillar = "壬申" Or dayPillar = "甲戌" _
                            Or dayPillar = "壬午" Or dayPillar = "癸未" _
                            Or dayPillar = "甲午" Or dayPillar = "丁未" _
                            Or dayPillar = "甲辰" Or dayPillar = "乙巳") And Not (AlmanacStars.IsSpecialPillarB(dayPillar)) Then
            Activities = Activities & "买鸡鸭鹅 "
        End If
    End Sub
    ''' <summary>
    ''' Needs three things together: a pillar from the list, at least one of HeavenlyVirtue,
    ''' MoonVirtue or LifeBreath set, and FeiLian False. Example: "甲子" with only MoonVirtue True and
    ''' FeiLian False passes, but setting FeiLian True blocks it.
    ''' </summary>
    Public Sub AddCatAdoption(ByRef dayPillar As String)
        If (dayPillar = "甲子" Or dayPillar = "乙丑" _
                            Or dayPillar = "丙午" Or dayPillar = "丙辰" _
                            Or dayPillar = "壬午" Or dayPillar = "庚午" _
                            Or dayPillar = "壬子") And (AlmanacStars.HeavenlyVirtue _
                                                  Or AlmanacStars.MoonVirtue _
                                                  Or AlmanacStars.LifeBreath) And AlmanacStars.FeiLian = False Then Activities = Activities & "纳猫 "
    End Sub
    ''' <summary>
    ''' Depends on the pillar alone.
    ''' </summary>
    Public Sub AddDogAdoption(ByRef dayPillar As String)
        If dayPillar = "辛巳" Or dayPillar = "壬午" _
            Or dayPillar = "乙酉" Or dayPillar = "壬辰" _
            Or dayPillar = "甲午" Or dayPillar = "乙未" _
            Or dayPillar = "丙午" Or dayPillar = "丙辰" _
            Or dayPillar = "戊午" Then Activities = Activities & "纳犬 "
    End Sub
    ''' <summary>
    ''' Besides the pillar list, HookStrangle must be False. Taken together, the officer tests pass
    ''' only when the officer is "定" or "成".
    ''' </summary>
    Public Sub AddBetrothal(ByRef dayPillar As String, ByRef dayOfficer As String)
        If (dayPillar = "丙寅" Or dayPillar = "丁卯" _
                            Or dayPillar = "戊寅" Or dayPillar = "己卯" _
                            Or dayPillar = "丙戌" Or dayPillar = "戊子" _
                            Or dayPillar = "壬辰" Or dayPillar = "癸巳" _
                            Or dayPillar = "壬寅" Or dayPillar = "癸卯" _
                            Or dayPillar = "丙午" Or dayPillar = "丁未" _
                            Or dayPillar = "壬子" Or dayPillar = "甲寅" _
                            Or dayPillar = "乙卯" Or dayPillar = "丁巳" _
                            Or dayPillar = "戊午" Or dayPillar = "己未") _
                            And AlmanacStars.HookStrangle = False And dayOfficer <> "建" _
                            And dayOfficer <> "破" And (dayOfficer = "定" _
                                                 Or dayOfficer = "成") Then Activities = Activities & "纳婿定亲 "
    End Sub
    ''' <summary>
    ''' Pairs each of the ten year stems with exactly one day pillar. Example: stem "甲" with "癸亥"
    ''' returns True, while "甲" with "己巳" returns False, because "己巳" belongs to "乙". A stem outside
    ''' the ten never matches.
    ''' </summary>
    Public Function IsUpShuo(ByRef yearStem As String, ByRef dayPillar As String) As Boolean
        If yearStem = "甲" And dayPillar = "癸亥" _
            Or yearStem = "乙" And dayPillar = "己巳" _
            Or yearStem = "丙" And dayPillar = "乙亥" _
            Or yearStem = "丁" And dayPillar = "辛巳" _
            Or yearStem = "戊" And dayPillar = "丁亥" _
            Or yearStem = "己" And dayPillar = "癸巳" _
            Or yearStem = "庚" And dayPillar = "己亥" _
            Or yearStem = "辛" And dayPillar = "乙巳" _
            Or yearStem = "壬" And dayPillar = "辛亥" _
            Or yearStem = "癸" And dayPillar = "丁巳" Then
            ' Sets the field before returning, so callers can read LunarPhase right after a True
            ' result.
            LunarPhase = "上朔"
            Return True
        Else
            ' Leaves LunarPhase untouched, so it may still show "上朔" from an earlier call.
            Return False
        End If
    End Function
End Module
