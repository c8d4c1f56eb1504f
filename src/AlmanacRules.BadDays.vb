' Classifies calendar days against fixed almanac rules and records each result in shared module
' state. Each Is… check returns a Boolean, and on a match it also writes its label into a public
' field. A miss leaves that field as it was, so a label can still hold a value from an earlier
' call. AppendBedSettingAdvice reads FourSeparationLabel and FourExtinctionLabel, so the
' four-separation and four-extinction checks must run for the same day before it. The two advice
' subs append text to the shared Activities and AvoidActivities strings rather than returning a
' value.
Partial Module AlmanacRules

    ''' <summary>
    ''' Each label is assigned only by its own check and is never cleared in this module, so a value
    ''' stays until something outside resets it.
    ''' </summary>
    Public MonthBreakLabel, YearBreakLabel, FourSeparationLabel, FourExtinctionLabel, YangGongTabooLabel, TenEvilDayLabel As String
    Public EclipseLabel As String

    Public Function IsTenEvilDay(ByRef yearStem As String, ByRef month As Short, ByRef dayPillar As String) As Boolean
        ' And binds tighter than Or in VB, and neither short-circuits, so every comparison is
        ' evaluated. Each stem pair brackets its own month and pillar list. For example, stem 乙 in
        ' month 9 matches only 乙巳, while 戊 or 癸 match only month 6 with 己丑.
        If (yearStem = "甲" Or yearStem = "己") And (month = 3 And dayPillar = "戊戌" Or month = 7 And dayPillar = "癸亥" Or month = 10 And dayPillar = "丙申" Or month = 11 And dayPillar = "丁亥") Or _
                (yearStem = "乙" Or yearStem = "庚") And (month = 4 And dayPillar = "壬申" Or month = 9 And dayPillar = "乙巳") Or _
                (yearStem = "丙" Or yearStem = "辛") And (month = 3 And dayPillar = "辛巳" Or month = 9 And dayPillar = "庚辰" Or month = 10 And dayPillar = "甲辰") Or _
                (yearStem = "戊" Or yearStem = "癸") And (month = 6 And dayPillar = "己丑") Then
            TenEvilDayLabel = "十恶大败日"
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsYangGongTaboo(ByRef month As Short, ByRef day As Short) As Boolean
        ' Unbracketed And/Or rely on And binding first. The matching day falls two days earlier
        ' each month, from 13 in month 1 to 1 in month 7. It then wraps to 29 in month 7 and
        ' continues down to 19 in month 12, so month 7 has two matching days.
        If month = 1 And day = 13 Or month = 2 And day = 11 Or month = 3 And day = 9 Or month = 4 And day = 7 Or month = 5 And day = 5 Or month = 6 And day = 3 _
            Or month = 7 And day = 1 Or month = 7 And day = 29 Or month = 8 And day = 27 Or month = 9 And day = 25 Or month = 10 And day = 23 Or month = 11 And day = 21 Or month = 12 And day = 19 Then
            YangGongTabooLabel = "杨公忌日"
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsFourSeparation(ByRef month As Short, ByRef day As Short) As Boolean
        ' Matches the day just before the stored equinox or solstice day of months 3, 6, 9 and 12.
        ' With SpringEquinoxDay at 21, only day 20 of month 3 matches for spring. The result
        ' depends on those four day fields already holding the current year's values.
        If day = SpringEquinoxDay - 1 And month = 3 Or day = SummerSolsticeDay - 1 And month = 6 Or day = AutumnEquinoxDay - 1 And month = 9 Or day = WinterSolsticeDay - 1 And month = 12 Then
            FourSeparationLabel = "四离"
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsFourExtinction(ByRef month As Short, ByRef day As Short) As Boolean
        ' Same pattern, for months 2, 5, 8 and 11, against the start-of-season day fields.
        If day = SpringStartDay - 1 And month = 2 Or day = SummerStartDay - 1 And month = 5 Or day = AutumnStartDay - 1 And month = 8 Or day = WinterStartDay - 1 And month = 11 Then
            FourExtinctionLabel = "四绝"
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsYearBreak(ByRef firstBranch As String, ByRef secondBranch As String) As Boolean
        ' Year break and month break share this clash test and differ only in which label they
        ' set. The arguments are passed through to CalendarTables.IsClashingPair in the order
        ' given.
        If CalendarTables.IsClashingPair(firstBranch, secondBranch) Then
            YearBreakLabel = "岁破"
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsMonthBreak(ByRef firstBranch As String, ByRef secondBranch As String) As Boolean
        If CalendarTables.IsClashingPair(firstBranch, secondBranch) Then
            MonthBreakLabel = "月破"
            Return True
        Else
            Return False
        End If
    End Function
    Public EclipseDates() As Date
    Public Function IsEclipseDate(ByRef checkDate As Date) As Boolean
        Dim index As Short = 0
Go_a:
        ' Uses Date equality, which includes the time of day, so a value carrying a time will not
        ' equal a midnight entry.
        If checkDate = EclipseDates(index) Then
            EclipseLabel = "月食"
            Return True
        Else
            index = index + 1
            ' The scan covers indexes 0 to 285, so EclipseDates must hold at least 286 entries or
            ' the lookup throws before it can return False.
            If index > 285 Then
                Return False
            Else
                GoTo Go_a
            End If
        End If
    End Function
    Public Sub AppendBedSettingAdvice(ByVal month As Short, ByVal dayPillar As String, ByVal dayOfficer As String, ByVal mansion As String)
        ' Only the pillars listed for each month qualify, and a month outside 1–12 never matches.
        ' For example, month 6 with 乙亥 passes this first gate.
        If month = 1 And (dayPillar = "乙卯" Or dayPillar = "丁酉" Or dayPillar = "癸酉" Or dayPillar = "乙丑" Or dayPillar = "丁丑" Or dayPillar = "癸丑" Or dayPillar = "己卯" Or dayPillar = "辛卯") Or _
            month = 2 And (dayPillar = "甲寅" Or dayPillar = "丙寅" Or dayPillar = "壬寅" Or dayPillar = "乙未" Or dayPillar = "丁未" Or dayPillar = "己未" Or dayPillar = "乙亥" Or dayPillar = "丁亥") Or _
            month = 3 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "庚子" Or dayPillar = "壬子" Or dayPillar = "乙巳" Or dayPillar = "丁巳" Or dayPillar = "癸卯" Or dayPillar = "乙卯" Or dayPillar = "己卯" Or dayPillar = "辛卯") Or _
            month = 4 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "庚子" Or dayPillar = "丁丑" Or dayPillar = "丙辰" Or dayPillar = "丙午" Or dayPillar = "乙卯" Or dayPillar = "辛卯" Or dayPillar = "庚午" Or dayPillar = "甲辰") Or _
            month = 5 And (dayPillar = "甲寅" Or dayPillar = "丙寅" Or dayPillar = "庚寅" Or dayPillar = "壬寅" Or dayPillar = "壬辰" Or dayPillar = "甲辰" Or dayPillar = "丙辰" Or dayPillar = "丁未") Or _
            month = 6 And (dayPillar = "甲寅" Or dayPillar = "丙寅" Or dayPillar = "壬寅" Or dayPillar = "乙亥" Or dayPillar = "丁亥") Or _
            month = 7 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "壬子" Or dayPillar = "庚子" Or dayPillar = "丙辰" Or dayPillar = "庚辰") Or _
            month = 8 And (dayPillar = "乙丑" Or dayPillar = "丁丑" Or dayPillar = "辛丑" Or dayPillar = "癸丑" Or dayPillar = "庚辰" Or dayPillar = "己丑" Or dayPillar = "甲辰" Or dayPillar = "丙辰" Or dayPillar = "壬辰") Or _
            month = 9 And (dayPillar = "甲午" Or dayPillar = "庚午" Or dayPillar = "丙午" Or dayPillar = "辛卯" Or dayPillar = "丁亥" Or dayPillar = "辛酉" Or dayPillar = "丁酉" Or dayPillar = "癸酉" Or dayPillar = "乙亥") Or _
            month = 10 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "庚子" Or dayPillar = "乙未" Or dayPillar = "辛未") Or _
            month = 11 And (dayPillar = "甲寅" Or dayPillar = "丙寅" Or dayPillar = "庚寅" Or dayPillar = "乙巳" Or dayPillar = "己巳" Or dayPillar = "辛未" Or dayPillar = "乙亥" Or dayPillar = "丁亥") Or _
            month = 12 And (dayPillar = "甲子" Or dayPillar = "丙子" Or dayPillar = "壬子" Or dayPillar = "甲寅" Or dayPillar = "丙寅") Then
            ' A qualifying day also needs at least one favourable star flag or a day officer of 开,
            ' 成, 定 or 危. It must not carry the 四离 or 四绝 label, and its mansion must be none of the
            ' eight listed. Only then is the bed text appended to Activities.
            If (AlmanacStars.HeavenlyVirtue Or AlmanacStars.MoonVirtue Or AlmanacStars.HeavenlyVirtueCombination Or AlmanacStars.MoonVirtueCombination Or AlmanacStars.HeavenlyJoy Or AlmanacStars.BenefitAfter Or AlmanacStars.LifeBreath Or dayOfficer = "开" Or dayOfficer = "成" Or dayOfficer = "定" Or dayOfficer = "危") And FourSeparationLabel <> "四离" And FourExtinctionLabel <> "四绝" And mansion <> "心" And mansion <> "昴" And mansion <> "箕" And mansion <> "娄" And mansion <> "奎" And mansion <> "尾" And mansion <> "参" And mansion <> "危" Then Activities = Activities + "设帐 安床 "
        End If
    End Sub
    Public Function GetHourSlotsByBranch(ByRef branch As String) As String
        Dim result As String = ""
        ' A branch not listed here leaves result at its initial empty string, so the caller gets
        ' "" rather than an error.
        Select Case branch
            Case "子"
                result = "子(23-01) 丑(01-03) 卯(05-07) 申(15-17) 酉(17-19) "
            Case "丑"
                result = "寅(03-05) 卯(05-07) 巳(09-11) 申(15-17) 戌(19-21) 亥(21-23)"
            Case "寅"
                result = "子(23-01) 丑(01-03) 辰(07-09) 巳(09-11) 未(13-15) 戌(19-21)  "
            Case "卯"
                result = "子(23-01) 寅(03-05) 卯(05-07) 午(11-13) 未(13-15)  "
            Case "辰"
                result = "寅(03-05) 辰(07-09) 巳(09-11) 申(15-17) 酉(17-19) 亥(21-23) "
            Case "巳"
                result = "丑(01-03) 辰(07-09) 午(11-13) 未(13-15) 戌(19-21) "
            Case "午"
                result = "丑(01-03) 卯(05-07) 午(11-13) 申(15-17) 酉(17-19) "
            Case "未"
                result = "寅(03-05) 卯(05-07) 巳(09-11) 申(15-17) 戌(19-21) 亥(21-23) "
            Case "申"
                result = "子(23-01) 丑(01-03) 辰(07-09) 巳(09-11) 未(13-15) 戌(19-21)  "
            Case "酉"
                result = "子(23-01) 寅(03-05) 午(11-13) 未(13-15) 酉(17-19) "
            Case "戌"
                result = "寅(03-05) 巳(09-11) 申(15-17) 酉(17-19) 亥(21-23) "
            Case "亥"
                result = "丑(01-03) 辰(07-09) 午(11-13) 未(13-15) 戌(19-21) 亥(21-23) "
        End Select
        Return result
    End Function
    Public Sub AddGateAdvice(ByRef monthDays As Short, ByRef day As Short, ByRef dayPillar As String)
        ' The five listed day pillars match regardless of date. Otherwise the matching days depend
        ' on month length. In a 29-day month, day 10 matches but day 11 does not, while in a
        ' 30-day month day 11 matches. Any other monthDays value relies on the pillar test alone.
        If dayPillar = "庚寅" Or dayPillar = "丙寅" Or dayPillar = "己巳" Or dayPillar = "庚午" Or dayPillar = "丁巳" Or monthDays = 30 And (day = 3 Or day = 11 Or day = 19 Or day = 27) Or monthDays = 29 And (day = 2 Or day = 10 Or day = 18 Or day = 26) Then
            AvoidActivities = AvoidActivities + "安门 "
        End If
    End Sub

End Module
