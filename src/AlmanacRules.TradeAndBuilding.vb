Partial Module AlmanacRules

    Public DayStar As Int16

    ''' <summary>
    ''' No method in this module assigns its ByRef arguments, so the caller's values never change.
    ''' </summary>
    Public Sub CheckBoatTravel(ByRef A_0 As String, ByRef A_1 As Int16, ByRef A_2 As Int16)
        ' A_1 is compared only with 30 and 29, so any other value adds nothing to either list. And
        ' binds tighter than Or, so each length is paired with its own excluded days. The days
        ' excluded here are the ones the next check avoids, so this method never puts boat travel
        ' in both lists.
        If (A_0 = "甲子" Or A_0 = "丙寅" Or A_0 = "丁卯" Or A_0 = "戊辰" Or A_0 = "己巳" Or A_0 = "辛未" Or A_0 = "戊寅" Or A_0 = "壬午" Or A_0 = "乙酉" Or A_0 = "戊子" Or A_0 = "辛卯" Or A_0 = "癸巳" Or A_0 = "甲午" Or A_0 = "乙未" Or A_0 = "庚子" Or A_0 = "辛丑" Or A_0 = "壬寅" Or A_0 = "癸卯" Or A_0 = "丙辰" Or A_0 = "戊午" Or A_0 = "己巳" Or A_0 = "辛酉") And (A_1 = 30 And Not A_2 = 1 And Not A_2 = 7 And Not A_2 = 11 And Not A_2 = 17 And Not A_2 = 23 And Not A_2 = 30 Or A_1 = 29 And Not A_2 = 1 And Not A_2 = 7 And Not A_2 = 12 And Not A_2 = 26) Then Activities += "行船 "
        ' This ignores the day name: the listed days are avoided whatever A_0 is.
        If A_1 = 30 And (A_2 = 1 Or A_2 = 7 Or A_2 = 11 Or A_2 = 17 Or A_2 = 23 Or A_2 = 30) Or A_1 = 29 And (A_2 = 1 Or A_2 = 7 Or A_2 = 12 Or A_2 = 26) Then
            AvoidActivities += "行船 " : End If
    End Sub
    ''' <summary>
    ''' This appends without checking Activities, so a day can end up with boat travel in both
    ''' lists. Only A_0 values 1 to 10 can match.
    ''' </summary>
    Public Sub CheckAvoidBoatTravel(ByRef A_0 As Int16, ByRef A_1 As Int16)
        If A_0 = 1 And (A_1 = 3 Or A_1 = 8 Or A_1 = 11 Or A_1 = 25) _
        Or (A_0 = 2 And (A_1 = 3 Or A_1 = 9 Or A_1 = 12)) _
        Or (A_0 = 3 And (A_1 = 3 Or A_1 = 7 Or A_1 = 27)) _
        Or (A_0 = 4 And (A_1 = 8 Or A_1 = 12 Or A_1 = 17 Or A_1 = 19)) _
        Or (A_0 = 5 And (A_1 = 5 Or A_1 = 11 Or A_1 = 29)) _
        Or (A_0 = 6 And (A_1 = 9 Or A_1 = 27)) _
        Or (A_0 = 7 And (A_1 = 7 Or A_1 = 9 Or A_1 = 15 Or A_1 = 27)) _
        Or (A_0 = 8 And (A_1 = 3 Or A_1 = 8 Or A_1 = 27)) _
        Or (A_0 = 9 And (A_1 = 8 Or A_1 = 15 Or A_1 = 17)) _
        Or (A_0 = 10 And (A_1 = 8 Or A_1 = 15 Or A_1 = 27)) _
        Then AvoidActivities += "行船 "
    End Sub
    ''' <summary>
    ''' "入仓" is also appended by CheckStoreGoods, so it can appear twice when both match.
    ''' </summary>
    Public Sub CheckOpeningMarket(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "甲子" Or A_0 = "丙寅" Or A_0 = "乙丑" Or A_0 = "庚午" Or A_0 = "己巳" Or A_0 = "辛未" Or A_0 = "甲戌" Or A_0 = "乙亥" Or A_0 = "丙子" Or A_0 = "乙卯" Or A_0 = "壬子" Or A_0 = "癸未" Or A_0 = "甲申" Or A_0 = "庚寅" Or A_0 = "辛卯" Or A_0 = "乙未" Or A_0 = "庚子" Or A_0 = "癸卯" Or A_0 = "壬子" Or A_0 = "甲寅" Or A_0 = "己卯" Or A_0 = "己未" Or A_0 = "庚申" Or A_0 = "辛酉") And (A_1 = "成" Or A_1 = "满" Or A_1 = "开") Then
            Activities += "开市 入仓 出宝 藏宝 "
        End If
    End Sub
    Public Sub CheckSignContract(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "辛未" Or A_0 = "丙子" Or A_0 = "丁丑" Or A_0 = "壬午" Or A_0 = "癸未" Or A_0 = "甲申" Or A_0 = "辛卯" Or A_0 = "乙未" Or A_0 = "壬辰" Or A_0 = "庚子" Or A_0 = "戊申" Or A_0 = "壬子" Or A_0 = "癸卯" Or A_0 = "丁未" Or A_0 = "乙未" Or A_0 = "甲寅" Or A_0 = "乙卯" Or A_0 = "辛酉") And (A_1 = "成" Or A_1 = "执") Then
            Activities += "立契 "
        End If
    End Sub
    Public Sub CheckEnterHouse(ByRef A_0 As String)
        If A_0 = "甲子" Or A_0 = "乙丑" Or A_0 = "丙寅" Or A_0 = "戊辰" Or A_0 = "庚午" _
        Or A_0 = "丁丑" Or A_0 = "戊寅" Or A_0 = "乙酉" Or A_0 = "庚寅" Or A_0 = "壬辰" Or A_0 = "癸巳" Or A_0 = "乙未" Or A_0 = "壬寅" Or A_0 = "癸卯" _
        Or A_0 = "甲辰" Or A_0 = "丙午" Or A_0 = "辛亥" Or A_0 = "癸丑" Or A_0 = "丙辰" Or A_0 = "丁巳" Or A_0 = "壬戌" Then
            Activities += "入宅 " : End If
    End Sub
    Public Sub CheckPurchaseLand(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "辛未" Or A_0 = "丙子" Or A_0 = "丁丑" Or A_0 = "壬午" Or A_0 = "癸未" Or A_0 = "甲申" Or A_0 = "辛卯" Or A_0 = "壬辰" Or A_0 = "乙未" Or A_0 = "庚子" Or A_0 = "癸卯" Or A_0 = "丁未" Or A_0 = "戊申" Or A_0 = "壬子" Or A_0 = "甲寅" Or A_0 = "乙卯" Or A_0 = "己未" Or A_0 = "辛酉") And (A_1 = "成" Or A_1 = "定") Then
            Activities += "置地 购房 "
        End If
    End Sub
    Public Sub CheckLendMoney(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "丁丑" Or A_0 = "乙酉" Or A_0 = "庚辰" Or A_0 = "辛亥" Or A_0 = "辛酉" Or A_0 = "己巳") And (A_1 = "成" Or A_1 = "满") Then
            Activities += "放债 "
        End If
    End Sub
    Public Sub CheckReceiveIncome(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "乙丑" Or A_0 = "丙寅" Or A_0 = "壬午" Or A_0 = "庚寅" Or A_0 = "庚子" Or A_0 = "乙巳" Or A_0 = "丙午" Or A_0 = "甲寅" Or A_0 = "辛酉") And (A_1 = "平" Or A_1 = "满" Or A_1 = "收") Then
            Activities += "纳财 收债 "
        End If
    End Sub
    Public Sub CheckStoreGoods(ByRef A_0 As String, ByRef A_1 As String)
        If (A_0 = "庚午" Or A_0 = "己卯" Or A_0 = "辛巳" Or A_0 = "壬午" Or A_0 = "乙丑" Or A_0 = "庚寅" Or A_0 = "癸卯") And (A_1 = "平" Or A_1 = "满" Or A_1 = "收") Then
            Activities += "入仓 "
        End If
    End Sub
    ''' <summary>
    ''' No branch is given for A_1 = 8, so that value never adds "分家".
    ''' </summary>
    Public Sub CheckDivideFamily(ByRef A_0 As String, ByRef A_1 As Int16)
        If A_1 = 1 And (A_0 = "癸卯" Or A_0 = "己卯" Or A_0 = "丙午" Or A_0 = "壬午") _
        Or A_1 = 2 And (A_0 = "己酉" Or A_0 = "辛未" Or A_0 = "癸未" Or A_0 = "乙未" Or A_0 = "己亥" Or A_0 = "己未") _
        Or A_1 = 3 And (A_0 = "甲子" Or A_0 = "己卯" Or A_0 = "辛卯" Or A_0 = "癸卯") _
        Or A_1 = 4 And (A_0 = "乙丑" Or A_0 = "庚午" Or A_0 = "壬午" Or A_0 = "辛亥" Or A_0 = "己卯" Or A_0 = "癸卯") _
        Or A_1 = 5 And (A_0 = "辛未" Or A_0 = "丙辰" Or A_0 = "己未" Or A_0 = "甲辰" Or A_0 = "戊辰") _
        Or A_1 = 6 And (A_0 = "乙亥" Or A_0 = "己卯" Or A_0 = "辛卯" Or A_0 = "乙亥" Or A_0 = "癸卯") _
        Or A_1 = 7 And (A_0 = "丙辰" Or A_0 = "戊辰" Or A_0 = "庚辰" Or A_0 = "壬辰") _
        Or A_1 = 9 And (A_0 = "庚午" Or A_0 = "丙午" Or A_0 = "辛酉" Or A_0 = "壬午") _
        Or A_1 = 10 And (A_0 = "甲子" Or A_0 = "丙子" Or A_0 = "戊子" Or A_0 = "庚子") _
        Or A_1 = 11 And (A_0 = "乙丑" Or A_0 = "乙亥" Or A_0 = "丁丑" Or A_0 = "己丑" Or A_0 = "癸丑") _
        Or A_1 = 12 And (A_0 = "辛卯" Or A_0 = "庚申" Or A_0 = "乙卯" Or A_0 = "壬申") Then
            Activities += "分家 " : End If
    End Sub
    Public Sub CheckRepair(ByRef A_0 As String)
        If A_0 = "壬子" Or A_0 = "癸丑" Or A_0 = "丙辰" Or A_0 = "丁巳" Or A_0 = "戊午" Or A_0 = "己未" Or A_0 = "庚申" Or A_0 = "辛酉" _
            Then Activities += "修造 "
    End Sub
    Public Sub CheckBuildRoof(ByRef A_0 As String)
        If A_0 = "甲子" Or A_0 = "戊子" Or A_0 = "壬子" Or A_0 = "乙巳" Or A_0 = "辛丑" Or A_0 = "甲寅" Or A_0 = "戊寅" Or A_0 = "庚寅" Or A_0 = "己卯" Or A_0 = "癸卯" Or A_0 = "甲辰" Or A_0 = "戊辰" Or A_0 = "己巳" Or A_0 = "癸巳" Or A_0 = "癸未" Or A_0 = "乙未" Or A_0 = "甲申" Or A_0 = "戊申" Or A_0 = "癸酉" Or A_0 = "乙酉" Or A_0 = "己亥" Or A_0 = "辛亥" _
            Then Activities += "盖屋 "
    End Sub
    Public Sub CheckBreakGround(ByRef A_0 As String, ByRef A_1 As String)
        ' This reads the AlmanacStars flags and CalendarTables.Entries as they stand. They must
        ' already hold values for the same day, or the result mixes days. Days where entries 4 and
        ' 6 are equal are excluded.
        If (A_0 = "甲子" Or A_0 = "癸酉" Or A_0 = "戊寅" Or A_0 = "己卯" Or A_0 = "庚辰" Or A_0 = "辛巳" Or A_0 = "甲申" Or A_0 = "丙戌" Or A_0 = "甲午" Or A_0 = "丙申" Or A_0 = "戊戌" Or A_0 = "己亥" Or A_0 = "庚子" Or A_0 = "甲辰" Or A_0 = "癸丑") And (A_1 = "除" Or A_1 = "定" Or A_1 = "执" Or A_1 = "成" Or A_1 = "开") And (AlmanacStars.HeavenlyGrace Or AlmanacStars.HeavenlyVirtue Or AlmanacStars.MoonVirtue) And Not AlmanacStars.EarthPalace And Not AlmanacStars.EarthPlague And Not AlmanacStars.EarthTaboo And Not AlmanacStars.HeavenEarthTurnSha And Not CalendarTables.干支(4) = CalendarTables.干支(6) Then
            Activities += "动土 开基 " : End If
        ' None of these three names are in the list above, so this check never conflicts with it.
        If A_0 = "癸未" Or A_0 = "乙未" Or A_0 = "戊午" Then
            AvoidActivities += "动土 开基 " : End If
    End Sub

    Public Sub CheckErectPillar(ByRef A_0 As String)
        If A_0 = "丙寅" Or A_0 = "辛巳" Or A_0 = "戊申" Or A_0 = "己亥" Then
            Activities += "竖柱 " : End If
    End Sub

End Module
