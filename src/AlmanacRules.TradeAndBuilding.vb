' Decides which activities suit or should be avoided on a day by testing its pillar string, and
' for some tests its officer character, lunar month, lunar day or month length, against fixed
' lists. Each matching test appends space-terminated labels to the shared Activities or
' AvoidActivities strings. Nothing here clears either string, so every call adds to whatever
' earlier calls left, and the same label can appear more than once. The ByRef parameters are only
' read, so the caller's values stay unchanged. Of all the methods, only CheckBreakGround also
' reads state held outside its parameters.
Partial Module AlmanacRules

    Public DayStar As Int16

    Public Sub CheckBoatTravel(ByRef dayPillar As String, ByRef monthDays As Int16, ByRef lunarDay As Int16)
        ' monthDays is compared only with 30 and 29, so any other value adds nothing to either list.
        ' And binds tighter than Or, so each length is paired with its own excluded days. The days
        ' excluded here are the ones the next check avoids, so this method never puts boat travel in
        ' both lists.
        If (dayPillar = "甲子" Or dayPillar = "丙寅" Or dayPillar = "丁卯" Or dayPillar = "戊辰" Or dayPillar = "己巳" Or dayPillar = "辛未" Or dayPillar = "戊寅" Or dayPillar = "壬午" Or dayPillar = "乙酉" Or dayPillar = "戊子" Or dayPillar = "辛卯" Or dayPillar = "癸巳" Or dayPillar = "甲午" Or dayPillar = "乙未" Or dayPillar = "庚子" Or dayPillar = "辛丑" Or dayPillar = "壬寅" Or dayPillar = "癸卯" Or dayPillar = "丙辰" Or dayPillar = "戊午" Or dayPillar = "己巳" Or dayPillar = "辛酉") And (monthDays = 30 And Not lunarDay = 1 And Not lunarDay = 7 And Not lunarDay = 11 And Not lunarDay = 17 And Not lunarDay = 23 And Not lunarDay = 30 Or monthDays = 29 And Not lunarDay = 1 And Not lunarDay = 7 And Not lunarDay = 12 And Not lunarDay = 26) Then Activities += "行船 "
        ' This ignores the day name: the listed days are avoided whatever dayPillar is.
        If monthDays = 30 And (lunarDay = 1 Or lunarDay = 7 Or lunarDay = 11 Or lunarDay = 17 Or lunarDay = 23 Or lunarDay = 30) Or monthDays = 29 And (lunarDay = 1 Or lunarDay = 7 Or lunarDay = 12 Or lunarDay = 26) Then
            ' With monthDays 29 and lunarDay 11, nothing is added here, even though day 11 is
            ' avoided in 30-day months, because each month length has its own day set.
            AvoidActivities += "行船 " : End If
    End Sub
    ''' <summary>
    ''' This appends without checking Activities, so a day can end up with boat travel in both
    ''' lists. Only month values 1 to 10 can match.
    ''' </summary>
    Public Sub CheckAvoidBoatTravel(ByRef month As Int16, ByRef lunarDay As Int16)
        ' Comparisons are exact, so month 7 with lunarDay 15 adds the label, while month 6 with
        ' lunarDay 15 does not. If CheckBoatTravel has already avoided the same day, the label
        ' appears twice in AvoidActivities.
        If month = 1 And (lunarDay = 3 Or lunarDay = 8 Or lunarDay = 11 Or lunarDay = 25) _
        Or (month = 2 And (lunarDay = 3 Or lunarDay = 9 Or lunarDay = 12)) _
        Or (month = 3 And (lunarDay = 3 Or lunarDay = 7 Or lunarDay = 27)) _
        Or (month = 4 And (lunarDay = 8 Or lunarDay = 12 Or lunarDay = 17 Or lunarDay = 19)) _
        Or (month = 5 And (lunarDay = 5 Or lunarDay = 11 Or lunarDay = 29)) _
        Or (month = 6 And (lunarDay = 9 Or lunarDay = 27)) _
        Or (month = 7 And (lunarDay = 7 Or lunarDay = 9 Or lunarDay = 15 Or lunarDay = 27)) _
        Or (month = 8 And (lunarDay = 3 Or lunarDay = 8 Or lunarDay = 27)) _
        Or (month = 9 And (lunarDay = 8 Or lunarDay = 15 Or lunarDay = 17)) _
        Or (month = 10 And (lunarDay = 8 Or lunarDay = 15 Or lunarDay = 27)) _
        Then AvoidActivities += "行船 "
    End Sub
    ''' <summary>
    ''' Needs both a listed pillar and one of three officers, so "甲子" with officer "建" adds nothing.
    ''' </summary>
    Public Sub CheckOpeningMarket(ByRef dayPillar As String, ByRef officer As String)
        If (dayPillar = "甲子" Or dayPillar = "丙寅" Or dayPillar = "乙丑" Or dayPillar = "庚午" Or dayPillar = "己巳" Or dayPillar = "辛未" Or dayPillar = "甲戌" Or dayPillar = "乙亥" Or dayPillar = "丙子" Or dayPillar = "乙卯" Or dayPillar = "壬子" Or dayPillar = "癸未" Or dayPillar = "甲申" Or dayPillar = "庚寅" Or dayPillar = "辛卯" Or dayPillar = "乙未" Or dayPillar = "庚子" Or dayPillar = "癸卯" Or dayPillar = "壬子" Or dayPillar = "甲寅" Or dayPillar = "己卯" Or dayPillar = "己未" Or dayPillar = "庚申" Or dayPillar = "辛酉") And (officer = "成" Or officer = "满" Or officer = "开") Then
            ' The four labels are added as one block. For "乙丑" with officer "满", CheckStoreGoods
            ' also matches, so "入仓 " appears twice if both methods run for that day.
            Activities += "开市 入仓 出宝 藏宝 "
        End If
    End Sub
    Public Sub CheckSignContract(ByRef dayPillar As String, ByRef officer As String)
        ' Only officers "成" and "执" qualify, so a listed pillar such as "辛未" with officer "满" adds
        ' nothing.
        If (dayPillar = "辛未" Or dayPillar = "丙子" Or dayPillar = "丁丑" Or dayPillar = "壬午" Or dayPillar = "癸未" Or dayPillar = "甲申" Or dayPillar = "辛卯" Or dayPillar = "乙未" Or dayPillar = "壬辰" Or dayPillar = "庚子" Or dayPillar = "戊申" Or dayPillar = "壬子" Or dayPillar = "癸卯" Or dayPillar = "丁未" Or dayPillar = "乙未" Or dayPillar = "甲寅" Or dayPillar = "乙卯" Or dayPillar = "辛酉") And (officer = "成" Or officer = "执") Then
            Activities += "立契 "
        End If
    End Sub
    ''' <summary>
    ''' Unlike most checks here, this one ignores the officer and decides on the pillar string
    ''' alone.
    ''' </summary>
    Public Sub CheckEnterHouse(ByRef dayPillar As String)
        If dayPillar = "甲子" Or dayPillar = "乙丑" Or dayPillar = "丙寅" Or dayPillar = "戊辰" Or dayPillar = "庚午" _
        Or dayPillar = "丁丑" Or dayPillar = "戊寅" Or dayPillar = "乙酉" Or dayPillar = "庚寅" Or dayPillar = "壬辰" Or dayPillar = "癸巳" Or dayPillar = "乙未" Or dayPillar = "壬寅" Or dayPillar = "癸卯" _
        Or dayPillar = "甲辰" Or dayPillar = "丙午" Or dayPillar = "辛亥" Or dayPillar = "癸丑" Or dayPillar = "丙辰" Or dayPillar = "丁巳" Or dayPillar = "壬戌" Then
            Activities += "入宅 " : End If
    End Sub
    Public Sub CheckPurchaseLand(ByRef dayPillar As String, ByRef officer As String)
        ' The officer must be "成" or "定". For example, "丙子" with "定" adds both labels, but the
        ' same pillar with "执" adds neither.
        If (dayPillar = "辛未" Or dayPillar = "丙子" Or dayPillar = "丁丑" Or dayPillar = "壬午" Or dayPillar = "癸未" Or dayPillar = "甲申" Or dayPillar = "辛卯" Or dayPillar = "壬辰" Or dayPillar = "乙未" Or dayPillar = "庚子" Or dayPillar = "癸卯" Or dayPillar = "丁未" Or dayPillar = "戊申" Or dayPillar = "壬子" Or dayPillar = "甲寅" Or dayPillar = "乙卯" Or dayPillar = "己未" Or dayPillar = "辛酉") And (officer = "成" Or officer = "定") Then
            Activities += "置地 购房 "
        End If
    End Sub
    ''' <summary>
    ''' The narrowest list in the module: six pillars, and only officers "成" or "满".
    ''' </summary>
    Public Sub CheckLendMoney(ByRef dayPillar As String, ByRef officer As String)
        If (dayPillar = "丁丑" Or dayPillar = "乙酉" Or dayPillar = "庚辰" Or dayPillar = "辛亥" Or dayPillar = "辛酉" Or dayPillar = "己巳") And (officer = "成" Or officer = "满") Then
            Activities += "放债 "
        End If
    End Sub
    Public Sub CheckReceiveIncome(ByRef dayPillar As String, ByRef officer As String)
        ' "庚寅" with officer "收" matches here and also in CheckStoreGoods, which accepts the same
        ' three officers. That day therefore gets both "纳财 收债 " and "入仓 ".
        If (dayPillar = "乙丑" Or dayPillar = "丙寅" Or dayPillar = "壬午" Or dayPillar = "庚寅" Or dayPillar = "庚子" Or dayPillar = "乙巳" Or dayPillar = "丙午" Or dayPillar = "甲寅" Or dayPillar = "辛酉") And (officer = "平" Or officer = "满" Or officer = "收") Then
            Activities += "纳财 收债 "
        End If
    End Sub
    Public Sub CheckStoreGoods(ByRef dayPillar As String, ByRef officer As String)
        ' Accepts the same officer set as CheckReceiveIncome but uses a different pillar list, so
        ' the two labels are decided independently.
        If (dayPillar = "庚午" Or dayPillar = "己卯" Or dayPillar = "辛巳" Or dayPillar = "壬午" Or dayPillar = "乙丑" Or dayPillar = "庚寅" Or dayPillar = "癸卯") And (officer = "平" Or officer = "满" Or officer = "收") Then
            Activities += "入仓 "
        End If
    End Sub
    ''' <summary>
    ''' No branch is given for month = 8, so that value never adds "分家".
    ''' </summary>
    Public Sub CheckDivideFamily(ByRef dayPillar As String, ByRef month As Int16)
        ' Each month value has its own pillar set. For example, month 6 with "己卯" adds the label,
        ' while month 1 with "己卯" also adds it through the first branch. Month values outside 1 to
        ' 12 never match.
        If month = 1 And (dayPillar = "癸卯" Or dayPillar = "己卯" Or dayPillar = "丙午" Or dayPillar = "壬午") _
        Or month = 2 And (dayPillar = "己酉" Or dayPillar = "辛未" Or dayPillar = "癸未" Or dayPillar = "乙未" Or dayPillar = "己亥" Or dayPillar = "己未") _
        Or month = 3 And (dayPillar = "甲子" Or dayPillar = "己卯" Or dayPillar = "辛卯" Or dayPillar = "癸卯") _
        Or month = 4 And (dayPillar = "乙丑" Or dayPillar = "庚午" Or dayPillar = "壬午" Or dayPillar = "辛亥" Or dayPillar = "己卯" Or dayPillar = "癸卯") _
        Or month = 5 And (dayPillar = "辛未" Or dayPillar = "丙辰" Or dayPillar = "己未" Or dayPillar = "甲辰" Or dayPillar = "戊辰") _
        Or month = 6 And (dayPillar = "乙亥" Or dayPillar = "己卯" Or dayPillar = "辛卯" Or dayPillar = "乙亥" Or dayPillar = "癸卯") _
        Or month = 7 And (dayPillar = "丙辰" Or dayPillar = "戊辰" Or dayPillar = "庚辰" Or dayPillar = "壬辰") _
        Or month = 9 And (dayPillar = "庚午" Or dayPillar = "丙午" Or dayPillar = "辛酉" Or dayPillar = "壬午") _
        Or month = 10 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "戊子" Or dayPillar = "庚子") _
        Or month = 11 And (dayPillar = "乙丑" Or dayPillar = "乙亥" Or dayPillar = "丁丑" Or dayPillar = "己丑" Or dayPillar = "癸丑") _
        Or month = 12 And (dayPillar = "辛卯" Or dayPillar = "庚申" Or dayPillar = "乙卯" Or dayPillar = "壬申") Then
            Activities += "分家 " : End If
    End Sub
    ''' <summary>
    ''' Decided by the pillar string alone. The eight listed pillars each add "修造 ".
    ''' </summary>
    Public Sub CheckRepair(ByRef dayPillar As String)
        If dayPillar = "壬子" Or dayPillar = "癸丑" Or dayPillar = "丙辰" Or dayPillar = "丁巳" Or dayPillar = "戊午" Or dayPillar = "己未" Or dayPillar = "庚申" Or dayPillar = "辛酉" _
            Then Activities += "修造 "
    End Sub
    ''' <summary>
    ''' Decided by the pillar string alone. No officer, month or star flag affects whether "盖屋 " is
    ''' added.
    ''' </summary>
    Public Sub CheckBuildRoof(ByRef dayPillar As String)
        If dayPillar = "甲子" Or dayPillar = "戊子" Or dayPillar = "壬子" Or dayPillar = "乙巳" Or dayPillar = "辛丑" Or dayPillar = "甲寅" Or dayPillar = "戊寅" Or dayPillar = "庚寅" Or dayPillar = "己卯" Or dayPillar = "癸卯" Or dayPillar = "甲辰" Or dayPillar = "戊辰" Or dayPillar = "己巳" Or dayPillar = "癸巳" Or dayPillar = "癸未" Or dayPillar = "乙未" Or dayPillar = "甲申" Or dayPillar = "戊申" Or dayPillar = "癸酉" Or dayPillar = "乙酉" Or dayPillar = "己亥" Or dayPillar = "辛亥" _
            Then Activities += "盖屋 "
    End Sub
    ''' <summary>
    ''' Every condition must hold together. For example, "甲子" with officer "开" still adds nothing
    ''' unless at least one of HeavenlyGrace, HeavenlyVirtue or MoonVirtue is true.
    ''' </summary>
    Public Sub CheckBreakGround(ByRef dayPillar As String, ByRef officer As String)
        ' This reads the AlmanacStars flags and CalendarTables.干支 as they stand. They must
        ' already hold values for the same day, or the result mixes days. Days where 干支(4) and
        ' 干支(6) are equal are excluded.
        If (dayPillar = "甲子" Or dayPillar = "癸酉" Or dayPillar = "戊寅" Or dayPillar = "己卯" Or dayPillar = "庚辰" Or dayPillar = "辛巳" Or dayPillar = "甲申" Or dayPillar = "丙戌" Or dayPillar = "甲午" Or dayPillar = "丙申" Or dayPillar = "戊戌" Or dayPillar = "己亥" Or dayPillar = "庚子" Or dayPillar = "甲辰" Or dayPillar = "癸丑") And (officer = "除" Or officer = "定" Or officer = "执" Or officer = "成" Or officer = "开") And (AlmanacStars.HeavenlyGrace Or AlmanacStars.HeavenlyVirtue Or AlmanacStars.MoonVirtue) And Not AlmanacStars.EarthPalace And Not AlmanacStars.EarthPlague And Not AlmanacStars.EarthTaboo And Not AlmanacStars.HeavenEarthTurnSha And Not CalendarTables.干支(4) = CalendarTables.干支(6) Then
            ' Both labels are always added together. A later edit that splits them must change
            ' this line and the matching avoid line together.
            Activities += "动土 开基 " : End If
        ' This check ignores the officer and the star flags, so "戊午" is always avoided. None of
        ' the three pillars here is in the suitable list above, so break-ground never ends up in
        ' both strings.
        If dayPillar = "癸未" Or dayPillar = "乙未" Or dayPillar = "戊午" Then
            AvoidActivities += "动土 开基 " : End If
    End Sub

    Public Sub CheckErectPillar(ByRef dayPillar As String)
        ' Only these four pillars add "竖柱 ". The method has no avoid branch, so no pillar puts
        ' this label in AvoidActivities.
        If dayPillar = "丙寅" Or dayPillar = "辛巳" Or dayPillar = "戊申" Or dayPillar = "己亥" Then
            Activities += "竖柱 " : End If
    End Sub

End Module
