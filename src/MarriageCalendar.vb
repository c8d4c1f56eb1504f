''' <summary>
''' Looks up almanac directions, numbers and branch relations for heavenly stems, earthly branches
''' and two-character stem-branch pillars, and picks wedding days in a lunar month. Each lookup is a
''' chain of independent If tests on exact strings. Input that matches nothing yields an empty
''' string, and if two tests matched, the later one would win. FindMarriageDays drives the only
''' multi-step path. It calls FillMonthPillars to load the month's candidate pillars into the shared
''' MonthPillars array, marks slots whose branch conflicts with either partner's branch, and then
''' matches the remaining slots against the pillars of days 1 to 30 to build a list of day names.
''' </summary>
Module MarriageCalendar
    ''' <summary>
    ''' Upper bound 12 gives 13 slots, indexes 0 to 12. FillMonthPillars writes this shared state
    ''' and FindMarriageDays then overwrites rejected slots. After a call, callers see the "1"
    ''' markers, not the original table.
    ''' </summary>
    Public MonthPillars(12) As String

    ''' <summary>
    ''' stem is passed ByRef but never reassigned, so the caller's variable is unchanged.
    ''' Neighbouring stems share a direction, so "丙" and "丁" both give "正西". Any other string,
    ''' including "" or a full pillar, gives "".
    ''' </summary>
    Public Function GetWealthGodDirection(ByRef stem As String) As String
        Dim org As String = ""
        If stem = "甲" Or stem = "乙" Then org = "东南"
        If stem = "丙" Or stem = "丁" Then org = "正西"
        If stem = "戊" Or stem = "己" Then org = "正北"
        If stem = "庚" Or stem = "辛" Then org = "正东"
        If stem = "壬" Or stem = "癸" Then org = "正南"
        Return org
    End Function

    Public Function GetJoyGodDirection(ByRef stem As String) As String
        ' The five If lines test disjoint stem pairs, so their order does not matter. For example,
        ' "辛" matches only the 丙/辛 line and returns "西南".
        Dim org As String = ""
        ' Stems are paired five apart here: 甲 is 1st and 己 is 6th, 乙 is 2nd and 庚 is 7th.
        ' GetWealthGodDirection instead pairs neighbouring stems.
        If stem = "甲" Or stem = "己" Then org = "东北"
        If stem = "乙" Or stem = "庚" Then org = "西北"
        If stem = "丙" Or stem = "辛" Then org = "西南"
        If stem = "丁" Or stem = "壬" Then org = "正南"
        If stem = "戊" Or stem = "癸" Then org = "东南"
        Return org
    End Function

    Public Function GetFortuneGodDirection(ByRef stem As String) As String
        ' Unlike the other stem lookups, 戊/己 and 壬/癸 are split here and get separate directions,
        ' so there are seven results for ten stems. "戊" gives "正北" while "己" gives "正南".
        Dim org As String = ""
        If stem = "甲" Or stem = "乙" Then org = "东南"
        If stem = "丙" Or stem = "丁" Then org = "正东"
        If stem = "戊" Then org = "正北"
        If stem = "己" Then org = "正南"
        If stem = "庚" Or stem = "辛" Then org = "西南"
        If stem = "壬" Then org = "西北"
        If stem = "癸" Then org = "正西"
        Return org
    End Function


    Public Function GetNobleGodDirection(ByRef pillar As String) As String
        ' Keyed on the whole two-character pillar, not on a stem or branch alone. A pillar missing
        ' from every list, or a single character such as "丙", returns "".
        Dim org As String = ""
        If pillar = "丙戌" Or pillar = "丙申" Or pillar = "丁亥" Or pillar = "丙子" Or pillar = "丙寅" Or pillar = "丁巳" Or pillar = "丙辰" Then org = "正西"
        If pillar = "辛未" Or pillar = "辛亥" Then org = "正南"
        If pillar = "乙巳" Or pillar = "乙丑" Or pillar = "己丑" Then org = "正北"
        If pillar = "癸丑" Or pillar = "壬寅" Or pillar = "壬午" Or pillar = "癸亥" Or pillar = "壬戌" Or pillar = "壬子" Or pillar = "癸卯" Or pillar = "壬辰" Or pillar = "壬申" Or pillar = "癸未" Then org = "正东"
        If pillar = "己卯" Or pillar = "庚申" Or pillar = "己未" Or pillar = "戊午" Or pillar = "甲申" Or pillar = "己酉" Or pillar = "甲辰" Or pillar = "乙酉" Or pillar = "戊申" Or pillar = "甲午" Or pillar = "己巳" Or pillar = "乙卯" Or pillar = "己亥" Or pillar = "乙未" Or pillar = "乙亥" Or pillar = "庚午" Or pillar = "庚戌" Then org = "西南"
        If pillar = "丁未" Or pillar = "丙午" Or pillar = "丁酉" Or pillar = "丁丑" Or pillar = "丁卯" Then org = "西北"
        If pillar = "戊戌" Or pillar = "戊子" Or pillar = "戊寅" Or pillar = "甲寅" Or pillar = "庚子" Or pillar = "庚寅" Or pillar = "辛巳" Or pillar = "甲子" Or pillar = "辛酉" Or pillar = "庚辰" Or pillar = "辛丑" Or pillar = "辛卯" Or pillar = "甲戌" Or pillar = "戊辰" Then org = "东北"
        If pillar = "癸巳" Or pillar = "癸酉" Then org = "东南"
        Return org
    End Function

    Public Function GetPillarPosition(ByRef pillar As String) As String
        ' Each If line lists runs of pillars, and each run gets one direction. A pillar outside
        ' every list returns "".
        Dim org As String = ""
        If pillar = "丁丑" Or pillar = "戊寅" Or pillar = "己卯" Or pillar = "庚辰" Or pillar = "辛巳" Then org = "正西"
        If pillar = "丙寅" Or pillar = "丁卯" Or pillar = "戊辰" Or pillar = "己巳" Or pillar = "庚午" Then org = "正南"
        If pillar = "戊子" Or pillar = "己丑" Or pillar = "庚寅" Or pillar = "辛卯" Or pillar = "壬辰" Then org = "正北"
        If pillar = "乙卯" Or pillar = "丙辰" Or pillar = "丁巳" Or pillar = "戊午" Or pillar = "己未" Then org = "正东"
        If pillar = "辛未" Or pillar = "壬申" Or pillar = "癸酉" Or pillar = "甲戌" Or pillar = "乙亥" Or pillar = "丙子" Then org = "西南"
        If pillar = "壬午" Or pillar = "癸未" Or pillar = "甲申" Or pillar = "乙酉" Or pillar = "丙戌" Or pillar = "丁亥" Then org = "西北"
        If pillar = "己酉" Or pillar = "庚戌" Or pillar = "辛亥" Or pillar = "壬子" Or pillar = "癸丑" Or pillar = "甲寅" Then org = "东北"
        If pillar = "甲子" Or pillar = "乙丑" Or pillar = "庚申" Or pillar = "辛酉" Or pillar = "壬戌" Or pillar = "癸亥" Then org = "东南"
        ' This 16-pillar run, from 癸巳 through 戊申, gets "在天" instead of a compass direction.
        ' Callers that expect a direction must handle this value as well as "".
        If pillar = "癸巳" Or pillar = "甲午" Or pillar = "乙未" Or pillar = "丙申" Or pillar = "丁酉" Or pillar = "戊戌" Or pillar = "己亥" Or pillar = "庚子" Or pillar = "辛丑" Or pillar = "壬寅" Or pillar = "癸卯" Or pillar = "甲辰" Or pillar = "乙巳" Or pillar = "丙午" Or pillar = "丁未" Or pillar = "戊申" Then org = "在天"
        Return org
    End Function

    Public Function GetBranchNumber(ByRef branch As String) As String
        ' Neighbouring branches swap numerals in pairs: 寅 gives "二" and 卯 gives "正", and 巳 gives
        ' "三" while 辰 gives "四". The result is a numeral string, not a number, so converting it to
        ' an integer would fail.
        Dim org As String = ""
        If branch = "子" Then org = "十二"
        If branch = "丑" Then org = "十一"
        If branch = "寅" Then org = "二"
        If branch = "卯" Then org = "正"
        If branch = "辰" Then org = "四"
        If branch = "巳" Then org = "三"
        If branch = "午" Then org = "六"
        If branch = "未" Then org = "五"
        If branch = "申" Then org = "八"
        If branch = "酉" Then org = "七"
        If branch = "戌" Then org = "十"
        If branch = "亥" Then org = "九"
        Return org
    End Function

    Public Function GetOppositeBranch(ByRef branch As String) As String
        ' Each branch maps to the branch seven places later in the 子…亥 cycle, wrapping past 亥. For
        ' example, 午 is 7th, and 7+7=14 wraps to 2, which is 丑. The mapping is not its own
        ' inverse: 子 gives 未, but 未 gives 寅.
        Dim org As String = ""
        If branch = "子" Then org = "未"
        If branch = "丑" Then org = "申"
        If branch = "寅" Then org = "酉"
        If branch = "卯" Then org = "戌"
        If branch = "辰" Then org = "亥"
        If branch = "巳" Then org = "子"
        If branch = "午" Then org = "丑"
        If branch = "未" Then org = "寅"
        If branch = "申" Then org = "卯"
        If branch = "酉" Then org = "辰"
        If branch = "戌" Then org = "巳"
        If branch = "亥" Then org = "午"
        Return org
    End Function

    Public Function GetPairedBranch(ByRef branch As String) As String
        ' The mapping is symmetric, so applying it twice returns the input. Counting 子 as 1, each
        ' pair's positions sum to 5 or 17, which is 5 mod 12: 子(1)+卯(4), 丑(2)+寅(3), 辰(5)+亥(12),
        ' 巳(6)+戌(11).
        Dim org As String = ""
        If branch = "子" Then org = "卯"
        If branch = "丑" Then org = "寅"
        If branch = "寅" Then org = "丑"
        If branch = "卯" Then org = "子"
        If branch = "辰" Then org = "亥"
        If branch = "巳" Then org = "戌"
        If branch = "午" Then org = "酉"
        If branch = "未" Then org = "申"
        If branch = "申" Then org = "未"
        If branch = "酉" Then org = "午"
        If branch = "戌" Then org = "巳"
        If branch = "亥" Then org = "辰"
        Return org
    End Function

    Public Sub FillMonthPillars(ByRef month As Short)
        ' All 13 slots are cleared first so that pillars from a previously loaded month do not
        ' survive into a month that fills fewer slots.
        Dim X As Short = 0
        For X = 0 To 12
            MonthPillars(X) = ""
        Next
        ' Months 3, 8, 9 and 11 fill all 13 slots, month 6 fills only 0 to 10, and the rest fill 0
        ' to 11. Slots left as "" are skipped by FindMarriageDays. A month outside 1 to 12 leaves
        ' every slot empty, so no day can match.
        Select Case month
            Case Is = 1
                MonthPillars(0) = "丙子"
                MonthPillars(1) = "丙寅"
                MonthPillars(2) = "丁丑"
                MonthPillars(3) = "丁亥"
                MonthPillars(4) = "丁卯"
                MonthPillars(5) = "庚子"
                MonthPillars(6) = "庚寅"
                MonthPillars(7) = "辛亥"
                MonthPillars(8) = "辛丑"
                MonthPillars(9) = "辛卯"
                MonthPillars(10) = "己丑"
                MonthPillars(11) = "己卯"
            Case Is = 2 '二
                MonthPillars(0) = "庚戌"
                MonthPillars(1) = "庚子"
                MonthPillars(2) = "庚寅"
                MonthPillars(3) = "己亥"
                MonthPillars(4) = "己丑"
                MonthPillars(5) = "丁丑"
                MonthPillars(6) = "丁亥"
                MonthPillars(7) = "丙寅"
                MonthPillars(8) = "丙戌"
                MonthPillars(9) = "丙子"
                MonthPillars(10) = "乙丑"
                MonthPillars(11) = "乙亥"
            Case Is = 3
                MonthPillars(0) = "乙酉"
                MonthPillars(1) = "乙亥"
                MonthPillars(2) = "乙丑"
                MonthPillars(3) = "丁亥"
                MonthPillars(4) = "丁酉"
                MonthPillars(5) = "丁丑"
                MonthPillars(6) = "丙子"
                MonthPillars(7) = "丙戌"
                MonthPillars(8) = "己酉"
                MonthPillars(9) = "己亥"
                MonthPillars(10) = "己丑"
                MonthPillars(11) = "甲戌"
                MonthPillars(12) = "甲子"
            Case Is = 4 '四月
                MonthPillars(0) = "丁酉"
                MonthPillars(1) = "丁亥"
                MonthPillars(2) = "戊子"
                MonthPillars(3) = "丙子"
                MonthPillars(4) = "丙申"
                MonthPillars(5) = "丙戌"
                MonthPillars(6) = "乙酉"
                MonthPillars(7) = "乙亥"
                MonthPillars(8) = "甲子"
                MonthPillars(9) = "甲戌"
                MonthPillars(10) = "甲申"
                MonthPillars(11) = "戊申"
            Case Is = 5 '五月
                MonthPillars(0) = "丙申"
                MonthPillars(1) = "丙戌"
                MonthPillars(2) = "乙酉"
                MonthPillars(3) = "乙未"
                MonthPillars(4) = "甲申"
                MonthPillars(5) = "乙亥"
                MonthPillars(6) = "甲戌"
                MonthPillars(7) = "戊申"
                MonthPillars(8) = "戊戌"
                MonthPillars(9) = "癸亥"
                MonthPillars(10) = "癸酉"
                MonthPillars(11) = "癸未"
            Case Is = 6 '六月
                MonthPillars(0) = "乙酉"
                MonthPillars(1) = "乙亥"
                MonthPillars(2) = "甲申"
                MonthPillars(3) = "甲午"
                MonthPillars(4) = "戊午"
                MonthPillars(5) = "戊申"
                MonthPillars(6) = "癸酉"
                MonthPillars(7) = "癸未"
                MonthPillars(8) = "壬午"
                MonthPillars(9) = "壬申"
                MonthPillars(10) = "壬戌"
            Case Is = 7 '七月
                MonthPillars(0) = "乙未"
                MonthPillars(1) = "乙巳"
                MonthPillars(2) = "乙酉"
                MonthPillars(3) = "甲申"
                MonthPillars(4) = "甲午"
                MonthPillars(5) = "戊午"
                MonthPillars(6) = "戊申"
                MonthPillars(7) = "癸未"
                MonthPillars(8) = "癸巳"
                MonthPillars(9) = "癸酉"
                MonthPillars(10) = "壬午"
                MonthPillars(11) = "壬申"
            Case Is = 8 '八月
                MonthPillars(0) = "甲午"
                MonthPillars(1) = "甲申"
                MonthPillars(2) = "甲辰"
                MonthPillars(3) = "戊辰"
                MonthPillars(4) = "戊午"
                MonthPillars(5) = "戊申"
                MonthPillars(6) = "癸未"
                MonthPillars(7) = "癸巳"
                MonthPillars(8) = "壬辰"
                MonthPillars(9) = "壬申"
                MonthPillars(10) = "壬午"
                MonthPillars(11) = "辛巳"
                MonthPillars(12) = "辛未"
            Case Is = 9 '九月
                MonthPillars(0) = "己巳"
                MonthPillars(1) = "己卯"
                MonthPillars(2) = "己未"
                MonthPillars(3) = "癸卯"
                MonthPillars(4) = "癸巳"
                MonthPillars(5) = "癸未"
                MonthPillars(6) = "壬辰"
                MonthPillars(7) = "壬午"
                MonthPillars(8) = "辛巳"
                MonthPillars(9) = "辛卯"
                MonthPillars(10) = "辛未"
                MonthPillars(11) = "庚午"
                MonthPillars(12) = "庚辰"
            Case Is = 10 '十月
                MonthPillars(0) = "癸巳"
                MonthPillars(1) = "癸卯"
                MonthPillars(2) = "壬辰"
                MonthPillars(3) = "壬寅"
                MonthPillars(4) = "壬午"
                MonthPillars(5) = "辛卯"
                MonthPillars(6) = "庚寅"
                MonthPillars(7) = "辛巳"
                MonthPillars(8) = "庚辰"
                MonthPillars(9) = "庚午"
                MonthPillars(10) = "己巳"
                MonthPillars(11) = "己卯"
            Case Is = 11 '十一月
                MonthPillars(0) = "壬辰"
                MonthPillars(1) = "壬寅"
                MonthPillars(2) = "辛丑"
                MonthPillars(3) = "辛巳"
                MonthPillars(4) = "辛卯"
                MonthPillars(5) = "庚辰"
                MonthPillars(6) = "庚寅"
                MonthPillars(7) = "己卯"
                MonthPillars(8) = "己丑"
                MonthPillars(9) = "己巳"
                MonthPillars(10) = "丁丑"
                MonthPillars(11) = "丁卯"
                MonthPillars(12) = "丁巳"
            Case Is = 12
                MonthPillars(0) = "辛丑"
                MonthPillars(1) = "辛卯"
                MonthPillars(2) = "庚寅"
                MonthPillars(3) = "庚辰"
                MonthPillars(4) = "己丑"
                MonthPillars(5) = "庚子"
                MonthPillars(6) = "己卯"
                MonthPillars(7) = "丁卯"
                MonthPillars(8) = "丁丑"
                MonthPillars(9) = "丙子"
                MonthPillars(10) = "丙辰"
                MonthPillars(11) = "丙寅"
        End Select
    End Sub

    ''' <summary>
    ''' The result depends on FillMonthPillars running first, because this function reads and then
    ''' rewrites the shared MonthPillars array. Calling it for another month reloads the table.
    ''' Calling FillMonthPillars alone afterwards restores the unmarked table.
    ''' </summary>
    Public Function FindMarriageDays(ByRef month As Short, ByRef groomBranch As String, ByRef brideBranch As String) As String
        Dim org As String = ""
        FillMonthPillars(month)
        Dim X As Short = 0
        For X = 0 To 12
            ' An empty slot has no branch to test, so it is skipped rather than marked.
            If MonthPillars(X) = "" Then Continue For
            ' Mid(…, 2, 1) takes the second character, the branch, of a two-character pillar.
            ' groomBranch and brideBranch must each be a single branch character. If any one of the
            ' eight checks is true, the slot is excluded, so both partners are tested on equal
            ' terms.
            Dim unsuitable As Boolean = CalendarTables.IsClashingPair(Mid(MonthPillars(X), 2, 1), groomBranch) Or CalendarTables.IsHarmingPair(Mid(MonthPillars(X), 2, 1), groomBranch) Or CalendarTables.IsClashingPair(Mid(MonthPillars(X), 2, 1), brideBranch) Or CalendarTables.IsHarmingPair(Mid(MonthPillars(X), 2, 1), brideBranch) Or AlmanacStars.ArePairedBranchesA(groomBranch, Mid(MonthPillars(X), 2, 1)) Or AlmanacStars.ArePairedBranchesB(groomBranch, Mid(MonthPillars(X), 2, 1)) Or AlmanacStars.ArePairedBranchesA(brideBranch, Mid(MonthPillars(X), 2, 1)) Or AlmanacStars.ArePairedBranchesB(brideBranch, Mid(MonthPillars(X), 2, 1))
            ' The rejected slot gets "1" instead of "", so it stays non-empty but can no longer
            ' equal any two-character pillar in the comparison below.
            If unsuitable = True Then MonthPillars(X) = "1"
        Next
        ' Days run from 1 to 30, so AlmanacRules.LunarMonthPillars and CalendarTables.LunarDayNames
        ' must accept indexes 1 through 30.
        For X = 1 To 30
            ' Every slot is scanned for each day. If a day's pillar equalled two slots, its name
            ' would be appended twice.
            Dim a1 As Short = 0
            For a1 = 0 To 12
                ' VB's And does not short-circuit, so both sides are evaluated. The empty-slot
                ' test stops a day whose pillar lookup is "" from matching a cleared slot. Each
                ' name is followed by a space, so the list ends with a trailing space and runs in
                ' day order.
                If AlmanacRules.LunarMonthPillars(X) = MonthPillars(a1) And Not MonthPillars(a1) = "" Then org &= CalendarTables.LunarDayNames(X) & " "
            Next
        Next
        ' An empty org means no day survived, which includes the case of an invalid month. In that
        ' case a fixed message is returned instead of the header line, CRLF and list.
        If Not org = "" Then
            Return "本月适合结婚的日子如下：" & vbCrLf & org
        Else
            Return "本月没有适合结婚的日子。"
        End If
    End Function

    Public Function GetBranchDirection(ByRef branch As String) As String
        ' Branches are grouped in runs of three consecutive branches, and each run gets one
        ' direction with a 向 prefix. For example, 午 falls in the 巳/午/未 run and returns "向北". Any
        ' other input returns "".
        Dim org As String = ""
        If branch = "寅" Or branch = "卯" Or branch = "辰" Then org = "向西"
        If branch = "巳" Or branch = "午" Or branch = "未" Then org = "向北"
        If branch = "申" Or branch = "酉" Or branch = "戌" Then org = "向东"
        If branch = "亥" Or branch = "子" Or branch = "丑" Then org = "向南"
        Return org
    End Function

End Module
