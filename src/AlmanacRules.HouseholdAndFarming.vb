Partial Module AlmanacRules

    Public Sub AddStorageEntry(ByRef A_0 As String, ByRef A_1 As String)
        ' A_0 is a single branch, and the branches are grouped in threes. Each group allows its
        ' own set of stem-branch pairs for A_1. A match also needs
        ' AlmanacStars.HeavenlyAccomplishment, so that flag must already be set for the day. VB's
        ' Or and And evaluate every comparison, with no short-circuit.
        If ((((A_0 = "寅") Or (A_0 = "卯") Or (A_0 = "辰")) And ((A_1 = "己巳") Or (A_1 = "丁巳") Or (A_1 = "丁未"))) Or (((A_0 = "巳") Or (A_0 = "午") Or (A_0 = "未")) And ((A_1 = "己巳") Or (A_1 = "甲午"))) Or (((A_0 = "申") Or (A_0 = "酉") Or (A_0 = "戌")) And ((A_1 = "乙亥") Or (A_1 = "壬午"))) Or (((A_0 = "亥") Or (A_0 = "子") Or (A_0 = "丑")) And ((A_1 = "辛未") Or (A_1 = "庚寅") Or (A_1 = "壬辰") Or (A_1 = "乙未") Or (A_1 = "乙亥") Or (A_1 = "丙辰")))) And AlmanacStars.HeavenlyAccomplishment Then Activities &= "入仓 "
    End Sub

    Public Sub AddKitchenRepair(ByRef A_0 As String, ByRef A_1 As String)
        If ((A_0 = "丙寅") Or (A_0 = "己巳") Or (A_0 = "辛未") Or (A_0 = "戊寅") Or (A_0 = "己卯") Or (A_0 = "甲申") Or (A_0 = "乙酉") Or (A_0 = "壬子") Or (A_0 = "甲寅") Or (A_0 = "乙卯") Or (A_0 = "乙未") Or (A_0 = "庚申")) And ((A_1 = "成") Or (A_1 = "开")) Then Activities &= "修作厨房 "
    End Sub

    Public Sub AddStoveRepair(ByRef A_0 As String, ByRef A_1 As Short)
        ' Months pair up two at a time, each pair with its own two branches. For example, month 5
        ' or 6 with 寅 or 巳 matches. A month outside 1 to 12 never matches.
        If ((A_1 = 1 Or A_1 = 2) And (A_0 = "子" Or A_0 = "丑")) Or ((A_1 = 3 Or A_1 = 4) And (A_0 = "子" Or A_0 = "卯")) Or ((A_1 = 5 Or A_1 = 6) And (A_0 = "寅" Or A_0 = "巳")) Or ((A_1 = 7 Or A_1 = 8) And (A_0 = "辰" Or A_0 = "未")) Or ((A_1 = 9 Or A_1 = 10) And (A_0 = "午" Or A_0 = "酉")) Or ((A_1 = 11 Or A_1 = 12) And (A_0 = "申" Or A_0 = "亥")) Then Activities &= "修灶 "
    End Sub

    Public Sub AddBedSetup(ByRef A_0 As String, ByRef A_1 As String, ByRef A_2 As String)
        ' Only officer 开 or 危 can pass, and branch 申 in A_0 always blocks.
        If ((A_1 = "甲子") Or (A_1 = "乙丑") Or (A_1 = "丙寅") Or (A_1 = "丁卯") Or (A_1 = "己巳") Or (A_1 = "庚午") Or (A_1 = "辛未") Or (A_1 = "甲戌") Or (A_1 = "丙子") Or (A_1 = "丁丑") Or (A_1 = "庚辰") Or (A_1 = "辛巳") Or (A_1 = "乙酉") Or (A_1 = "丙戌") Or (A_1 = "丁亥") Or (A_1 = "戊子") Or (A_1 = "癸酉") Or (A_1 = "丁酉") Or (A_1 = "戊戌") Or (A_1 = "己亥") Or (A_1 = "庚子") Or (A_1 = "壬寅") Or (A_1 = "癸卯") Or (A_1 = "甲辰") Or (A_1 = "乙巳") Or (A_1 = "丙午") Or (A_1 = "甲寅") Or (A_1 = "己卯") Or (A_1 = "丙辰") Or (A_1 = "丁巳") Or (A_1 = "戊午") Or (A_1 = "己未") Or (A_1 = "辛酉") Or (A_1 = "壬戌")) And (A_0 <> "申") And (A_2 <> "建") And (A_2 <> "破") And (A_2 <> "平") And (A_2 <> "收") And ((A_2 = "开") Or (A_2 = "危")) Then Activities &= "安床 "
    End Sub

    Public Sub AddCoffinAndGrave(ByRef A_0 As String, ByRef A_1 As String)
        ' This depends only on star flags that must already be set. At least one of the first two
        ' flags has to be on, and all seven blocking flags off. The two arguments must also
        ' differ.
        If (AlmanacStars.FourFallenMain Or AlmanacStars.GreatSmallEmptyDay) And (Not AlmanacStars.HeavenlyPlague) And (Not AlmanacStars.DoubleMourning) And (Not AlmanacStars.ReceiveDeath) And (Not AlmanacStars.HeavenEarthTurnSha) And (Not AlmanacStars.MoonBreak) And (Not AlmanacStars.RuleFlag63) And (Not AlmanacStars.RuleFlag64) And (A_0 <> A_1) Then Activities &= "合寿木 开生坟 "
    End Sub

    Public Sub AddFarming(ByRef A_0 As String)
        If (A_0 = "甲子") Or (A_0 = "乙丑") Or (A_0 = "癸酉") Or (A_0 = "丁卯") Or (A_0 = "己巳") Or (A_0 = "庚午") Or (A_0 = "辛未") Or (A_0 = "乙亥") Or (A_0 = "丙子") Or (A_0 = "丁丑") Or (A_0 = "庚辰") Or (A_0 = "辛巳") Or (A_0 = "乙酉") Or (A_0 = "丙戌") Or (A_0 = "丁亥") Or (A_0 = "戊子") Or (A_0 = "戊寅") Or (A_0 = "己卯") Or (A_0 = "戊戌") Or (A_0 = "己亥") Or (A_0 = "庚子") Or (A_0 = "壬寅") Or (A_0 = "癸卯") Or (A_0 = "甲辰") Or (A_0 = "壬午") Or (A_0 = "丙午") Or (A_0 = "甲寅") Or (A_0 = "癸未") Or (A_0 = "丙辰") Or (A_0 = "丁巳") Or (A_0 = "戊午") Or (A_0 = "己未") Or (A_0 = "庚申") Or (A_0 = "辛酉") Or (A_0 = "壬戌") Or (A_0 = "甲申") Or (A_0 = "己丑") Or (A_0 = "辛卯") Or (A_0 = "壬辰") Or (A_0 = "癸巳") Or (A_0 = "甲午") Or (A_0 = "乙未") Or (A_0 = "丙申") Or (A_0 = "辛丑") Or (A_0 = "戊申") Or (A_0 = "己酉") Or (A_0 = "癸丑") Then Activities &= "耕种 "
    End Sub

    Public Sub AddGrainSoaking(ByRef A_0 As String)
        If (A_0 = "甲戌") Or (A_0 = "乙亥") Or (A_0 = "壬午") Or (A_0 = "乙酉") Or (A_0 = "壬辰") Or (A_0 = "乙卯") Then Activities &= "浸谷 "
    End Sub

    Public Sub AddSeedlingPlanting(ByRef A_0 As String)
        If (A_0 = "辛未") Or (A_0 = "癸酉") Or (A_0 = "壬午") Or (A_0 = "庚寅") Or (A_0 = "甲辰") Or (A_0 = "乙巳") Or (A_0 = "丙午") Or (A_0 = "丁未") Or (A_0 = "戊申") Or (A_0 = "乙酉") Or (A_0 = "乙卯") Or (A_0 = "辛酉") Then Activities &= "下秧 "
    End Sub

    Public Sub AddRiceHarvesting(ByRef A_0 As String, ByRef A_1 As String)
        If ((A_0 = "庚午") Or (A_0 = "壬申") Or (A_0 = "癸酉") Or (A_0 = "己卯") Or (A_0 = "辛巳") Or (A_0 = "壬午") Or (A_0 = "甲午") Or (A_0 = "癸未") Or (A_0 = "癸卯") Or (A_0 = "甲辰") Or (A_0 = "己酉")) And ((A_1 = "收") Or (A_1 = "成") Or (A_1 = "开")) Then Activities &= "割禾 "
    End Sub

    Public Sub AddPondDigging(ByRef A_0 As String, ByRef A_1 As String, ByRef A_2 As Short)
        ' The listed A_2 numbers block the entry even when the pair and the officer qualify.
        If ((A_0 = "甲子") Or (A_0 = "乙丑") Or (A_0 = "甲申") Or (A_0 = "壬午") Or (A_0 = "庚子") Or (A_0 = "辛丑") Or (A_0 = "辛亥") Or (A_0 = "癸巳") Or (A_0 = "癸丑") Or (A_0 = "辛酉") Or (A_0 = "戊戌") Or (A_0 = "乙巳") Or (A_0 = "丁巳") Or (A_0 = "癸亥")) And ((A_1 = "成") Or (A_1 = "开")) And (A_2 <> 5) And (A_2 <> 7) And (A_2 <> 13) And (A_2 <> 16) And (A_2 <> 17) And (A_2 <> 19) And (A_2 <> 21) And (A_2 <> 27) And (A_2 <> 29) And (Not AlmanacStars.KuiGang) And (Not AlmanacStars.DeathBreath) And (Not AlmanacStars.EarthPlague) Then Activities &= "开凿池塘 "
    End Sub

    Public Sub AddWellDrilling(ByRef A_0 As String)
        If (A_0 = "甲子") Or (A_0 = "乙丑") Or (A_0 = "甲午") Or (A_0 = "庚子") Or (A_0 = "辛丑") Or (A_0 = "壬寅") Or (A_0 = "乙巳") Or (A_0 = "辛亥") Or (A_0 = "癸酉") Or (A_0 = "辛酉") Then Activities &= "穿井 "
    End Sub

    Public Sub AddWellRepair(ByRef A_0 As String)
        If (A_0 = "庚子") Or (A_0 = "辛丑") Or (A_0 = "甲申") Or (A_0 = "癸丑") Or (A_0 = "乙巳") Or (A_0 = "丁巳") Or (A_0 = "辛亥") Then Activities &= "修井 "
    End Sub

    Public Sub AddDitchDigging(ByRef A_0 As String, ByRef A_1 As String)
        If ((A_0 = "甲子") Or (A_0 = "乙丑") Or (A_0 = "甲申") Or (A_0 = "癸丑") Or (A_0 = "乙巳") Or (A_0 = "丁巳") Or (A_0 = "辛亥")) And ((A_1 = "平") Or (A_1 = "开")) Then Activities &= "开沟 "
    End Sub

    Public Sub AddToiletBuilding(ByRef A_0 As String, ByRef A_1 As String)
        If ((A_0 = "甲子") Or (A_0 = "乙丑") Or (A_0 = "丙寅") Or (A_0 = "丁卯") Or (A_0 = "戊辰") Or (A_0 = "乙卯") Or (A_0 = "丙申") Or (A_0 = "辛巳") Or (A_0 = "庚子") Or (A_0 = "乙未") Or (A_0 = "壬子") Or (A_0 = "丁酉") Or (A_0 = "丙辰") Or (A_0 = "己亥") Or (A_0 = "辛丑") Or (A_0 = "辛亥") Or (A_0 = "癸丑") Or (A_0 = "辛酉")) And (A_1 = "闭") Then Activities &= "作厕 "
    End Sub

    Public Sub AddMedicalTreatment(ByRef A_0 As String, ByRef A_1 As String)
        ' Both activities are added together as a single entry.
        If ((A_0 = "己酉") Or (A_0 = "丙辰") Or (A_0 = "壬辰")) And ((A_1 = "除") Or (A_1 = "执") Or (A_1 = "成") Or (A_1 = "开")) And ((AlmanacStars.GodPresent) Or (AlmanacStars.HeavenlyPhysician)) Then Activities &= "求医 治病 "
    End Sub

End Module
