' Finds the date and sixty-pillar name of a named solar term, then lists up to three later days
' that carry a given branch, twelve days apart. FindTermDay fills the shared fields BaseDate and
' SexagenaryDay, and ComputeFuDays reads them right after calling it. Results land in FuDates and
' FuNames, matched by index.
Partial Module AlmanacTaboos
    Public TermDates(50) As Date
    Public TermNames(50) As String
    Public BaseDate As Date
    Public SexagenaryDay As String

    ''' <summary>
    ''' Slots 0 to 3 are reset on each ComputeFuDays call, and slots 0 to 2 receive results.
    ''' </summary>
    Public FuDates(4) As Date
    Public FuNames(4) As String

    ''' <summary>
    ''' The sixty pillars, 1 甲子 to 60 癸亥.
    ''' </summary>
    Public GanzhiNames() As String = (" 甲子 乙丑 丙寅 丁卯 戊辰 己巳 庚午 辛未 壬申 癸酉 甲戌 乙亥 丙子 丁丑 戊寅 己卯 庚辰 辛巳 壬午 癸未" &
        " 甲申 乙酉 丙戌 丁亥 戊子 己丑 庚寅 辛卯 壬辰 癸巳 甲午 乙未 丙申 丁酉 戊戌 己亥 庚子 辛丑 壬寅 癸卯" &
        " 甲辰 乙巳 丙午 丁未 戊申 己酉 庚戌 辛亥 壬子 癸丑 甲寅 乙卯 丙辰 丁巳 戊午 己未 庚申 辛酉 壬戌 癸亥").Split(" "c)

    ''' <summary>
    ''' The number 1 to 60 of a pillar.
    ''' </summary>
    Public Function GanzhiIndex(ByVal pillar As String) As Short
        ' The split text starts with a space, so slot 0 is empty and the pillars sit at 1 to 60;
        ' an unknown pillar gives -1.
        Return Array.IndexOf(GanzhiNames, pillar)
    End Function

    ''' <summary>
    ''' The place 1 to 12 of a branch from 子: ComputeFuDays counts days in the twelve-day round of
    ''' the branches.
    ''' </summary>
    Public Function StemIndex(ByVal branch As String) As Short
        Return Array.IndexOf(CalendarTables.BranchNames, branch)
    End Function

    ''' <summary>
    ''' Sets BaseDate and SexagenaryDay to the date and pillar of the year's 节 or 中气 named termName.
    ''' </summary>
    Public Sub FindTermDay(ByVal year As Integer, ByVal termName As String)
        Dim month As Short = Array.IndexOf(CalendarTables.MonthTermNames, termName)
        Dim field As Short = 3
        ' A 节 name is looked up first and reads day field 3; otherwise the 中气 list and field 8 are
        ' used.
        If month < 1 Then month = Array.IndexOf(CalendarTables.MidTermNames, termName) : field = 8
        LunarCalendar.ParseDataLine(LunarCalendar.MonthIndex(year, month))
        BaseDate = DateSerial(year, month, LunarCalendar.DataValues(field))
        SexagenaryDay = GanzhiNames(CalendarTables.PillarNumber(BaseDate))
    End Sub

    Public Sub ComputeFuDays(ByVal year As Integer, ByVal termName As String, ByVal stem As String)
        Dim H As Short

        For H = 0 To 3
            ' Slots not filled below keep this fixed date and an empty name.
            FuDates(H) = New Date(599266080000000000)
            FuNames(H) = ""
        Next H

        FindTermDay(year, termName)

        Dim baseStem As Short
        Dim offset As Short

        ' The second character of a pillar is its branch, so this is the term day's place in the
        ' twelve-day round.
        baseStem = StemIndex(Mid(SexagenaryDay, 2, 1))
        offset = StemIndex(stem)


        ' A negative offset means the wanted branch came earlier in this round. For example,
        ' term-day branch 5 and wanted branch 3 give -2, so the first match is 10 days after.
        offset = offset - baseStem

        If offset >= 0 Then

            FuDates(0) = DateAdd(DateInterval.Day, offset, BaseDate)
            FuDates(1) = DateAdd(DateInterval.Day, offset + 12, BaseDate)

            H = GanzhiIndex(SexagenaryDay) + offset
            ' Every added offset is at most 27, so one subtraction keeps H in 1 to 60.
            If H > 60 Then H = H - 60
            FuNames(0) = GanzhiNames(H)

            H = GanzhiIndex(SexagenaryDay) + offset + 12
            If H > 60 Then H = H - 60
            FuNames(1) = GanzhiNames(H)

            ' A third match is added only within 27 days. For example, offset 2 gives days 2, 14
            ' and 26.
            If offset < 4 Then
                FuDates(2) = DateAdd(DateInterval.Day, offset + 24, BaseDate)

                H = GanzhiIndex(SexagenaryDay) + offset + 24
                If H > 60 Then H = H - 60
                FuNames(2) = GanzhiNames(H)
            End If
        End If


        If offset < 0 Then

            FuDates(0) = DateAdd(DateInterval.Day, offset + 12, BaseDate)
            FuDates(1) = DateAdd(DateInterval.Day, offset + 24, BaseDate)

            H = GanzhiIndex(SexagenaryDay) + offset + 12
            If H > 60 Then H = H - 60
            FuNames(0) = GanzhiNames(H)

            H = GanzhiIndex(SexagenaryDay) + offset + 24
            If H > 60 Then H = H - 60
            FuNames(1) = GanzhiNames(H)

            ' offset+36 stays within 27 days only for offsets -9 to -11.
            If offset < -8 Then
                FuDates(2) = DateAdd(DateInterval.Day, offset + 36, BaseDate)

                H = GanzhiIndex(SexagenaryDay) + offset + 36
                If H > 60 Then H = H - 60
                FuNames(2) = GanzhiNames(H)
            End If

        End If

    End Sub

End Module
