Partial Module AlmanacRules

    ''' <summary>
    ''' Each method here only appends its words to the shared Activities string and never clears it,
    ''' so a second call for the same day adds the text again. 入仓 is also appended by
    ''' CheckOpeningMarket and CheckStoreGoods, so it can appear more than once. For example,
    ''' monthBranch 申 with dayPillar 壬午 and HeavenlyAccomplishment True appends it. 己巳 passes in the
    ''' 寅卯辰 group and the 巳午未 group only.
    ''' </summary>
    Public Sub AddStorageEntry(ByRef monthBranch As String, ByRef dayPillar As String)
        ' monthBranch is a single branch, and the branches are grouped in threes. Each group allows
        ' its own set of stem-branch pairs for dayPillar. A match also needs
        ' AlmanacStars.HeavenlyAccomplishment, so that flag must already be set for the day. VB's Or
        ' and And evaluate every comparison, with no short-circuit.
        If ((((monthBranch = "寅") Or (monthBranch = "卯") Or (monthBranch = "辰")) And ((dayPillar = "己巳") Or (dayPillar = "丁巳") Or (dayPillar = "丁未"))) Or (((monthBranch = "巳") Or (monthBranch = "午") Or (monthBranch = "未")) And ((dayPillar = "己巳") Or (dayPillar = "甲午"))) Or (((monthBranch = "申") Or (monthBranch = "酉") Or (monthBranch = "戌")) And ((dayPillar = "乙亥") Or (dayPillar = "壬午"))) Or (((monthBranch = "亥") Or (monthBranch = "子") Or (monthBranch = "丑")) And ((dayPillar = "辛未") Or (dayPillar = "庚寅") Or (dayPillar = "壬辰") Or (dayPillar = "乙未") Or (dayPillar = "乙亥") Or (dayPillar = "丙辰")))) And AlmanacStars.HeavenlyAccomplishment Then Activities &= "入仓 "
    End Sub

    ''' <summary>
    ''' Needs one of twelve listed pairs and officer 成 or 开. For example, 丙寅 on a 开 day appends the
    ''' entry, while the same pair on 除 adds nothing.
    ''' </summary>
    Public Sub AddKitchenRepair(ByRef dayPillar As String, ByRef officer As String)
        If ((dayPillar = "丙寅") Or (dayPillar = "己巳") Or (dayPillar = "辛未") Or (dayPillar = "戊寅") Or (dayPillar = "己卯") Or (dayPillar = "甲申") Or (dayPillar = "乙酉") Or (dayPillar = "壬子") Or (dayPillar = "甲寅") Or (dayPillar = "乙卯") Or (dayPillar = "乙未") Or (dayPillar = "庚申")) And ((officer = "成") Or (officer = "开")) Then Activities &= "修作厨房 "
    End Sub

    ''' <summary>
    ''' This tests only the branch, while ApplyRenovationRules adds 修灶 to AvoidActivities by full
    ''' pair. Given the same month, both can fire. For example, 甲子 in month 2 matches here through
    ''' branch 子 and is also on the month-2 avoid list there, so the day carries 修灶 in both lists.
    ''' </summary>
    Public Sub AddStoveRepair(ByRef dayBranch As String, ByRef month As Short)
        ' Months pair up two at a time, each pair with its own two branches. For example, month 5
        ' or 6 with 寅 or 巳 matches. A month outside 1 to 12 never matches.
        If ((month = 1 Or month = 2) And (dayBranch = "子" Or dayBranch = "丑")) Or ((month = 3 Or month = 4) And (dayBranch = "子" Or dayBranch = "卯")) Or ((month = 5 Or month = 6) And (dayBranch = "寅" Or dayBranch = "巳")) Or ((month = 7 Or month = 8) And (dayBranch = "辰" Or dayBranch = "未")) Or ((month = 9 Or month = 10) And (dayBranch = "午" Or dayBranch = "酉")) Or ((month = 11 Or month = 12) And (dayBranch = "申" Or dayBranch = "亥")) Then Activities &= "修灶 "
    End Sub

    ''' <summary>
    ''' AppendBedSettingAdvice appends 安床 under its own month and star rules, so a day passing both
    ''' gets it twice. For example, 丙寅 with dayBranch 寅 and officer 危 appends here; the same pair on
    ''' a 开 day with dayBranch 申 does not.
    ''' </summary>
    Public Sub AddBedSetup(ByRef dayBranch As String, ByRef dayPillar As String, ByRef officer As String)
        ' Only officer 开 or 危 can pass, and branch 申 in dayBranch always blocks.
        If ((dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "丙寅") Or (dayPillar = "丁卯") Or (dayPillar = "己巳") Or (dayPillar = "庚午") Or (dayPillar = "辛未") Or (dayPillar = "甲戌") Or (dayPillar = "丙子") Or (dayPillar = "丁丑") Or (dayPillar = "庚辰") Or (dayPillar = "辛巳") Or (dayPillar = "乙酉") Or (dayPillar = "丙戌") Or (dayPillar = "丁亥") Or (dayPillar = "戊子") Or (dayPillar = "癸酉") Or (dayPillar = "丁酉") Or (dayPillar = "戊戌") Or (dayPillar = "己亥") Or (dayPillar = "庚子") Or (dayPillar = "壬寅") Or (dayPillar = "癸卯") Or (dayPillar = "甲辰") Or (dayPillar = "乙巳") Or (dayPillar = "丙午") Or (dayPillar = "甲寅") Or (dayPillar = "己卯") Or (dayPillar = "丙辰") Or (dayPillar = "丁巳") Or (dayPillar = "戊午") Or (dayPillar = "己未") Or (dayPillar = "辛酉") Or (dayPillar = "壬戌")) And (dayBranch <> "申") And (officer <> "建") And (officer <> "破") And (officer <> "平") And (officer <> "收") And ((officer = "开") Or (officer = "危")) Then Activities &= "安床 "
    End Sub

    ''' <summary>
    ''' No pair or officer is tested. FourFallenMain enables this entry, while AddSuitableForSchool
    ''' treats the same flag as a bar. For example, FourFallenMain True, all blocking flags False,
    ''' monthBranch 寅 and dayBranch 子 appends; dayBranch 寅 adds nothing.
    ''' </summary>
    Public Sub AddCoffinAndGrave(ByRef monthBranch As String, ByRef dayBranch As String)
        ' This depends only on star flags that must already be set. At least one of the first two
        ' flags has to be on, and all seven blocking flags off. The two arguments must also
        ' differ.
        If (AlmanacStars.FourFallenMain Or AlmanacStars.GreatSmallEmptyDay) And (Not AlmanacStars.HeavenlyPlague) And (Not AlmanacStars.DoubleMourning) And (Not AlmanacStars.ReceiveDeath) And (Not AlmanacStars.HeavenEarthTurnSha) And (Not AlmanacStars.MoonBreak) And (Not AlmanacStars.WoodCallSha) And (Not AlmanacStars.WoodMarrowSha) And (monthBranch <> dayBranch) Then Activities &= "合寿木 开生坟 "
    End Sub

    ''' <summary>
    ''' Only the pair is tested, with no month, officer or star flag. Matching is whole-string
    ''' equality against the 47 listed pairs.
    ''' </summary>
    Public Sub AddFarming(ByRef dayPillar As String)
        If (dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "癸酉") Or (dayPillar = "丁卯") Or (dayPillar = "己巳") Or (dayPillar = "庚午") Or (dayPillar = "辛未") Or (dayPillar = "乙亥") Or (dayPillar = "丙子") Or (dayPillar = "丁丑") Or (dayPillar = "庚辰") Or (dayPillar = "辛巳") Or (dayPillar = "乙酉") Or (dayPillar = "丙戌") Or (dayPillar = "丁亥") Or (dayPillar = "戊子") Or (dayPillar = "戊寅") Or (dayPillar = "己卯") Or (dayPillar = "戊戌") Or (dayPillar = "己亥") Or (dayPillar = "庚子") Or (dayPillar = "壬寅") Or (dayPillar = "癸卯") Or (dayPillar = "甲辰") Or (dayPillar = "壬午") Or (dayPillar = "丙午") Or (dayPillar = "甲寅") Or (dayPillar = "癸未") Or (dayPillar = "丙辰") Or (dayPillar = "丁巳") Or (dayPillar = "戊午") Or (dayPillar = "己未") Or (dayPillar = "庚申") Or (dayPillar = "辛酉") Or (dayPillar = "壬戌") Or (dayPillar = "甲申") Or (dayPillar = "己丑") Or (dayPillar = "辛卯") Or (dayPillar = "壬辰") Or (dayPillar = "癸巳") Or (dayPillar = "甲午") Or (dayPillar = "乙未") Or (dayPillar = "丙申") Or (dayPillar = "辛丑") Or (dayPillar = "戊申") Or (dayPillar = "己酉") Or (dayPillar = "癸丑") Then Activities &= "耕种 "
    End Sub

    ''' <summary>
    ''' Six pairs, no officer test. 壬午, 乙酉 and 乙卯 are also in AddSeedlingPlanting's list, so on
    ''' those days both 浸谷 and 下秧 are appended.
    ''' </summary>
    Public Sub AddGrainSoaking(ByRef dayPillar As String)
        If (dayPillar = "甲戌") Or (dayPillar = "乙亥") Or (dayPillar = "壬午") Or (dayPillar = "乙酉") Or (dayPillar = "壬辰") Or (dayPillar = "乙卯") Then Activities &= "浸谷 "
    End Sub

    ''' <summary>
    ''' Twelve pairs with no officer test. Its overlap with the soaking list means a day can get
    ''' both farming entries.
    ''' </summary>
    Public Sub AddSeedlingPlanting(ByRef dayPillar As String)
        If (dayPillar = "辛未") Or (dayPillar = "癸酉") Or (dayPillar = "壬午") Or (dayPillar = "庚寅") Or (dayPillar = "甲辰") Or (dayPillar = "乙巳") Or (dayPillar = "丙午") Or (dayPillar = "丁未") Or (dayPillar = "戊申") Or (dayPillar = "乙酉") Or (dayPillar = "乙卯") Or (dayPillar = "辛酉") Then Activities &= "下秧 "
    End Sub

    ''' <summary>
    ''' Needs a listed pair and officer 收, 成 or 开. For example, 甲午 on a 收 day appends 割禾, and 甲午 on
    ''' a 满 day does not.
    ''' </summary>
    Public Sub AddRiceHarvesting(ByRef dayPillar As String, ByRef officer As String)
        If ((dayPillar = "庚午") Or (dayPillar = "壬申") Or (dayPillar = "癸酉") Or (dayPillar = "己卯") Or (dayPillar = "辛巳") Or (dayPillar = "壬午") Or (dayPillar = "甲午") Or (dayPillar = "癸未") Or (dayPillar = "癸卯") Or (dayPillar = "甲辰") Or (dayPillar = "己酉")) And ((officer = "收") Or (officer = "成") Or (officer = "开")) Then Activities &= "割禾 "
    End Sub

    ''' <summary>
    ''' KuiGang, DeathBreath and EarthPlague must already be set for the day. For example, 甲子 on a 开
    ''' day with lunarDay 5 adds nothing; with lunarDay 6 and all three flags False it appends.
    ''' </summary>
    Public Sub AddPondDigging(ByRef dayPillar As String, ByRef officer As String, ByRef lunarDay As Short)
        ' The listed lunarDay numbers block the entry even when the pair and the officer qualify.
        If ((dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "甲申") Or (dayPillar = "壬午") Or (dayPillar = "庚子") Or (dayPillar = "辛丑") Or (dayPillar = "辛亥") Or (dayPillar = "癸巳") Or (dayPillar = "癸丑") Or (dayPillar = "辛酉") Or (dayPillar = "戊戌") Or (dayPillar = "乙巳") Or (dayPillar = "丁巳") Or (dayPillar = "癸亥")) And ((officer = "成") Or (officer = "开")) And (lunarDay <> 5) And (lunarDay <> 7) And (lunarDay <> 13) And (lunarDay <> 16) And (lunarDay <> 17) And (lunarDay <> 19) And (lunarDay <> 21) And (lunarDay <> 27) And (lunarDay <> 29) And (Not AlmanacStars.KuiGang) And (Not AlmanacStars.DeathBreath) And (Not AlmanacStars.EarthPlague) Then Activities &= "开凿池塘 "
    End Sub

    ''' <summary>
    ''' Ten pairs with no officer test. 庚子, 辛丑, 乙巳 and 辛亥 are also in AddWellRepair, so those days
    ''' get both 穿井 and 修井 when both run.
    ''' </summary>
    Public Sub AddWellDrilling(ByRef dayPillar As String)
        If (dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "甲午") Or (dayPillar = "庚子") Or (dayPillar = "辛丑") Or (dayPillar = "壬寅") Or (dayPillar = "乙巳") Or (dayPillar = "辛亥") Or (dayPillar = "癸酉") Or (dayPillar = "辛酉") Then Activities &= "穿井 "
    End Sub

    ''' <summary>
    ''' Seven pairs, the same set that AddDitchDigging uses except that 庚子 and 辛丑 here replace 甲子
    ''' and 乙丑 there.
    ''' </summary>
    Public Sub AddWellRepair(ByRef dayPillar As String)
        If (dayPillar = "庚子") Or (dayPillar = "辛丑") Or (dayPillar = "甲申") Or (dayPillar = "癸丑") Or (dayPillar = "乙巳") Or (dayPillar = "丁巳") Or (dayPillar = "辛亥") Then Activities &= "修井 "
    End Sub

    ''' <summary>
    ''' Unlike AddWellRepair, this also needs officer 平 or 开. For example, 辛亥 on a 平 day appends 开沟,
    ''' and on 成 it does not.
    ''' </summary>
    Public Sub AddDitchDigging(ByRef dayPillar As String, ByRef officer As String)
        If ((dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "甲申") Or (dayPillar = "癸丑") Or (dayPillar = "乙巳") Or (dayPillar = "丁巳") Or (dayPillar = "辛亥")) And ((officer = "平") Or (officer = "开")) Then Activities &= "开沟 "
    End Sub

    ''' <summary>
    ''' Only officer 闭 passes, which AddSuitableForAppointment excludes, so this entry and 上官 赴任
    ''' from that method never come from the same day.
    ''' </summary>
    Public Sub AddToiletBuilding(ByRef dayPillar As String, ByRef officer As String)
        If ((dayPillar = "甲子") Or (dayPillar = "乙丑") Or (dayPillar = "丙寅") Or (dayPillar = "丁卯") Or (dayPillar = "戊辰") Or (dayPillar = "乙卯") Or (dayPillar = "丙申") Or (dayPillar = "辛巳") Or (dayPillar = "庚子") Or (dayPillar = "乙未") Or (dayPillar = "壬子") Or (dayPillar = "丁酉") Or (dayPillar = "丙辰") Or (dayPillar = "己亥") Or (dayPillar = "辛丑") Or (dayPillar = "辛亥") Or (dayPillar = "癸丑") Or (dayPillar = "辛酉")) And (officer = "闭") Then Activities &= "作厕 "
    End Sub

    ''' <summary>
    ''' GodPresent or HeavenlyPhysician must already be set for the day. For example, 丙辰 on a 执 day
    ''' with HeavenlyPhysician True appends; with both flags False nothing is added whatever the
    ''' officer.
    ''' </summary>
    Public Sub AddMedicalTreatment(ByRef dayPillar As String, ByRef officer As String)
        ' Both activities are added together as a single entry.
        If ((dayPillar = "己酉") Or (dayPillar = "丙辰") Or (dayPillar = "壬辰")) And ((officer = "除") Or (officer = "执") Or (officer = "成") Or (officer = "开")) And ((AlmanacStars.GodPresent) Or (AlmanacStars.HeavenlyPhysician)) Then Activities &= "求医 治病 "
    End Sub

End Module
