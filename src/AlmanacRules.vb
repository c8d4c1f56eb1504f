' Builds the text of an almanac day from rule tables keyed on lunar month, lunar day, month
' length, stem, branch, pillar and the officer of the day. ResetEntries clears the shared state
' first. Most Apply methods then write a fixed activity string into the DayEntries slot of the
' given day and raise a Boolean flag in AlmanacStars. The Append methods concatenate
' space-terminated tokens onto Activities and AvoidActivities, and the Get functions return one
' token to the caller. Nothing here clears itself, so flags and lists build up until the next
' ResetEntries call, and when two Apply methods match the same day the one called last decides the
' DayEntries text.
Partial Module AlmanacRules
    ''' <summary>
    ''' Space-separated lists of what to do and what to avoid on the current day. Every appended
    ''' token ends in a space, so joining needs no separator. Nothing removes duplicates: 建 run
    ''' through both AppendOfficerOutlook and AppendOfficerDetails leaves 出行 twice in Activities and
    ''' 开仓 twice in AvoidActivities.
    ''' </summary>
    Public Activities, AvoidActivities As String
    ''' <summary>
    ''' The entry text indexed by lunar day 1 to 30, with index 0 spare once ResetEntries sizes it
    ''' to 31 slots. Each Apply method writes only the slot equal to its dayNo, and a later write to
    ''' that slot replaces the earlier text.
    ''' </summary>
    Public DayEntries() As String
    ''' <summary>
    ''' The suitable list of the lunar day, indexed like DayEntries.
    ''' </summary>
    Public SuitableEntries() As String
    ''' <summary>
    ''' DayMansion is the day's mansion number 1 to 28, MonthMansion that of the lunar month's first
    ''' day, LunarMonthDays the length, 29 or 30, of the lunar month, YearStar and MonthStar the
    ''' year and month stars 1 to 9. RainWaterDay, GrainRainDay, HeatEndDay and FrostDescentDay keep
    ''' the 中气 day of February, April, August and October.
    ''' </summary>
    Public DayMansion, MonthMansion, LunarMonthDays, YearStar, MonthStar, RainWaterDay, GrainRainDay, HeatEndDay, FrostDescentDay As Short
    ''' <summary>
    ''' The pillars of the days 1 to 30 of the lunar month on show, filled by UpdateLunarInfo.
    ''' </summary>
    Public LunarMonthPillars(30) As String

    ''' <summary>
    ''' Clears what the modules leave to their caller before each day: the day lists, the
    ''' activities, the bad-day labels and every star name and flag of AlmanacStars.
    ''' </summary>
    Public Sub ResetEntries()
        ' ReDim without Preserve gives fresh arrays of Nothing, dropping every entry of the
        ' previous day. The numbers are upper bounds, so the day arrays take days 1 to 30 and
        ' DayConflicts holds indexes 0 to 12, enough for the dayNo <= 12 lookup in
        ' ApplyMonthDayEntries.
        ReDim DayEntries(30)
        ReDim SuitableEntries(30)
        ReDim DayConflicts(12)
        Activities = "" : AvoidActivities = "" : LunarPhase = "" : EclipseLabel = ""
        MonthBreakLabel = "" : YearBreakLabel = "" : FourSeparationLabel = "" : FourExtinctionLabel = "" : YangGongTabooLabel = "" : TenEvilDayLabel = ""
        ' The two star-name lists are cleared by name, while the Boolean flags are found by the
        ' loop below.
        AlmanacStars.GoodStars = "" : AlmanacStars.BadStars = ""
        ' GetFields() with no binding flags returns only public fields, so a new public Boolean
        ' flag in AlmanacStars is reset with no change here, while a non-public one is not.
        ' Passing Nothing as the target of SetValue addresses shared fields. Fields of other
        ' types, such as the star-name strings, fail the type test and are left alone.
        For Each flag As Reflection.FieldInfo In GetType(AlmanacStars).GetFields()
            If flag.FieldType Is GetType(Boolean) Then flag.SetValue(Nothing, False)
        Next
    End Sub

    ''' <summary>
    ''' The first of the day's entries: the travel conflicts that SetConflictsByMonth lists for the
    ''' lunar month, where dayNo is one of its days.
    ''' </summary>
    Public Sub ApplyMonthDayEntries(ByRef monthNo As Short, ByRef dayNo As Short)
        ' The call comes before the lookup so DayConflicts is read after SetConflictsByMonth has
        ' run for this month. Only days 1 to 12 are copied; days 13 to 30 keep whatever DayEntries
        ' already holds for them.
        SetConflictsByMonth(monthNo)
        If dayNo <= 12 Then DayEntries(dayNo) = DayConflicts(dayNo)
    End Sub

    ''' <summary>
    ''' Finds the day in the yang or yin table of its month and marks it: DayEntries(dayNo) gets the
    ''' office-and-school text, and UpWuDay or DownWuDay is set. Month m shares its table with month
    ''' m + 6, and each table flags ten days, five for each flag. A month outside 1 to 12, or a
    ''' polarity other than 阳 or 阴, changes nothing. The flags are set here and never cleared, so
    ''' ResetEntries has to run between days.
    ''' </summary>
    Public Sub ApplyYinYangEntries(ByRef pillar As String, ByRef monthNo As Short, ByRef dayNo As Short)
        Dim t As String = "上官 赴任 临政 亲民 入学 "
        ' Only the polarity of the pillar's stem selects the table; the whole pillar is handed to
        ' StemPolarity.
        Select Case CalendarTables.StemPolarity(pillar)
            Case "阳"
                ' Within a table the two flags alternate on days two apart and repeat every six
                ' days. For example, in months 1 and 7, days 4, 10, 16, 22 and 28 set UpWuDay,
                ' and days 6, 12, 18, 24 and 30 set DownWuDay.
                If monthNo = 1 Or monthNo = 7 Then
                    ' In a single-line If the statements after the colon belong to the If, so the
                    ' flag is set only when dayNo matches, not on every call.
                    If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 6 Then DayEntries(6) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 10 Then DayEntries(10) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 12 Then DayEntries(12) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 18 Then DayEntries(18) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 24 Then DayEntries(24) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 28 Then DayEntries(28) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 30 Then DayEntries(30) = t : AlmanacStars.DownWuDay = True
                End If
                ' Each following month pair moves both sequences one day earlier: UpWuDay starts
                ' on day 4, 3, 2 and 1 for months 1 to 4, and each Down day is two after its Up
                ' day, counted modulo six.
                If monthNo = 2 Or monthNo = 8 Then
                    If dayNo = 3 Then DayEntries(3) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 11 Then DayEntries(11) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 15 Then DayEntries(15) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 17 Then DayEntries(17) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 21 Then DayEntries(21) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 23 Then DayEntries(23) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 27 Then DayEntries(27) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 29 Then DayEntries(29) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 3 Or monthNo = 9 Then
                    If dayNo = 2 Then DayEntries(2) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 8 Then DayEntries(8) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 10 Then DayEntries(10) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 20 Then DayEntries(20) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 26 Then DayEntries(26) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 28 Then DayEntries(28) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 4 Or monthNo = 10 Then
                    If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 3 Then DayEntries(3) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 7 Then DayEntries(7) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 13 Then DayEntries(13) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 15 Then DayEntries(15) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 21 Then DayEntries(21) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 27 Then DayEntries(27) = t : AlmanacStars.DownWuDay = True
                End If
                ' Stepping back from day 1 wraps to day 6, so UpWuDay falls on 6, 12, 18, 24 and
                ' 30 and DownWuDay on 2, 8, 14, 20 and 26, before the Up days. The order of the If
                ' lines does not matter, since only the one matching dayNo acts.
                If monthNo = 5 Or monthNo = 11 Then
                    If dayNo = 6 Then DayEntries(6) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 2 Then DayEntries(2) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 12 Then DayEntries(12) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 8 Then DayEntries(8) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 18 Then DayEntries(18) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 24 Then DayEntries(24) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 20 Then DayEntries(20) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 30 Then DayEntries(30) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 26 Then DayEntries(26) = t : AlmanacStars.DownWuDay = True
                End If
                ' One more day back: UpWuDay falls on 5 through 29 and DownWuDay on 1 through 25.
                If monthNo = 6 Or monthNo = 12 Then
                    If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 11 Then DayEntries(11) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 7 Then DayEntries(7) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 17 Then DayEntries(17) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 13 Then DayEntries(13) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 23 Then DayEntries(23) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 29 Then DayEntries(29) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.DownWuDay = True
                End If
                Exit Select
            Case "阴"
                ' Each yin table equals the yang table three months further on in the cycle of
                ' six. Yin months 1 and 7 use the yang 4 and 10 days (Up 1, 7, 13, 19, 25; Down 3
                ' to 27), and yin months 4 and 10 use the yang 1 and 7 days.
                If monthNo = 1 Or monthNo = 7 Then
                    If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 3 Then DayEntries(3) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 7 Then DayEntries(7) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 13 Then DayEntries(13) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 15 Then DayEntries(15) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 21 Then DayEntries(21) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 27 Then DayEntries(27) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 2 Or monthNo = 8 Then
                    If dayNo = 6 Then DayEntries(6) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 2 Then DayEntries(2) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 12 Then DayEntries(12) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 8 Then DayEntries(8) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 18 Then DayEntries(18) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 24 Then DayEntries(24) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 20 Then DayEntries(20) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 30 Then DayEntries(30) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 26 Then DayEntries(26) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 3 Or monthNo = 9 Then
                    If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 11 Then DayEntries(11) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 7 Then DayEntries(7) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 17 Then DayEntries(17) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 13 Then DayEntries(13) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 23 Then DayEntries(23) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 29 Then DayEntries(29) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 4 Or monthNo = 10 Then
                    If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 6 Then DayEntries(6) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 10 Then DayEntries(10) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 12 Then DayEntries(12) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 18 Then DayEntries(18) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 24 Then DayEntries(24) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 28 Then DayEntries(28) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 30 Then DayEntries(30) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 5 Or monthNo = 11 Then
                    If dayNo = 3 Then DayEntries(3) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 11 Then DayEntries(11) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 15 Then DayEntries(15) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 17 Then DayEntries(17) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 21 Then DayEntries(21) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 23 Then DayEntries(23) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 27 Then DayEntries(27) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 29 Then DayEntries(29) = t : AlmanacStars.DownWuDay = True
                End If
                If monthNo = 6 Or monthNo = 12 Then
                    If dayNo = 2 Then DayEntries(2) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 8 Then DayEntries(8) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 10 Then DayEntries(10) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 20 Then DayEntries(20) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.DownWuDay = True
                    If dayNo = 26 Then DayEntries(26) = t : AlmanacStars.UpWuDay = True
                    If dayNo = 28 Then DayEntries(28) = t : AlmanacStars.DownWuDay = True
                End If
                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' Sets the 裁衣 纳财 text and LongShortStarDay on fixed days of each lunar month: two days in most
    ''' months, four in months 8 and 9, none for a monthNo outside 1 to 12. A yin pillar on month 1
    ''' day 7 is also flagged UpWuDay by ApplyYinYangEntries, so both flags end up set, but
    ''' DayEntries(7) keeps only the text of whichever method ran last.
    ''' </summary>
    Public Sub ApplyFavorableDayEntries(ByRef monthNo As Short, ByRef dayNo As Short)
        Dim t As String = "裁衣 纳财 "
        If monthNo = 1 Then
            If dayNo = 7 Then DayEntries(7) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 27 Then DayEntries(27) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 2 Then
            If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 3 Then
            If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 4 Then
            If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 5 Then
            If dayNo = 15 Then DayEntries(15) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 6 Then
            If dayNo = 10 Then DayEntries(10) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 20 Then DayEntries(20) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 7 Then
            If dayNo = 8 Then DayEntries(8) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 8 Then
            If dayNo = 2 Then DayEntries(2) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 18 Then DayEntries(18) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 19 Then DayEntries(19) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 9 Then
            If dayNo = 3 Then DayEntries(3) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 4 Then DayEntries(4) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 16 Then DayEntries(16) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 17 Then DayEntries(17) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 10 Then
            If dayNo = 1 Then DayEntries(1) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 11 Then
            If dayNo = 12 Then DayEntries(12) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 22 Then DayEntries(22) = t : AlmanacStars.LongShortStarDay = True
        End If
        If monthNo = 12 Then
            If dayNo = 9 Then DayEntries(9) = t : AlmanacStars.LongShortStarDay = True
            If dayNo = 25 Then DayEntries(25) = t : AlmanacStars.LongShortStarDay = True
        End If
    End Sub

    ''' <summary>
    ''' Picks brewing days by month length alone, not by month number: six days when monthDays is
    ''' 30, four when it is 29, none for any other value. No AlmanacStars flag is set, so the only
    ''' trace is the DayEntries text, which a later Apply call on the same day would replace.
    ''' </summary>
    Public Sub ApplyLateMonthEntries(ByRef monthDays As Short, ByRef dayNo As Short)
        Dim t As String = "造酒 合酱 "
        ' Days 7 and 12 appear in both lists, so they are marked whatever the length.
        If monthDays = 30 Then
            If dayNo = 1 Then DayEntries(1) = t
            If dayNo = 7 Then DayEntries(7) = t
            If dayNo = 12 Then DayEntries(12) = t
            If dayNo = 17 Then DayEntries(17) = t
            If dayNo = 23 Then DayEntries(23) = t
            If dayNo = 30 Then DayEntries(30) = t
        End If
        If monthDays = 29 Then
            If dayNo = 3 Then DayEntries(3) = t
            If dayNo = 7 Then DayEntries(7) = t
            If dayNo = 12 Then DayEntries(12) = t
            If dayNo = 26 Then DayEntries(26) = t
        End If
    End Sub
    ''' <summary>
    ''' Days 5, 14 and 23, nine apart, get the boating and moving text and set MoonTabooDay in every
    ''' month, whatever the month number or pillar.
    ''' </summary>
    Public Sub ApplyTravelDayEntries(ByRef dayNo As Short)
        Dim t As String = "行船 入宅 出行 "
        If dayNo = 5 Then DayEntries(5) = t : AlmanacStars.MoonTabooDay = True
        If dayNo = 14 Then DayEntries(14) = t : AlmanacStars.MoonTabooDay = True
        If dayNo = 23 Then DayEntries(23) = t : AlmanacStars.MoonTabooDay = True
    End Sub
    ''' <summary>
    ''' Maps one heavenly stem to its activity token, which ends in a space like the entries of
    ''' Activities. The match is exact, so a two-character pillar or any unknown text returns the
    ''' empty string. Every If is tested, but the stems are distinct, so at most one assigns t.
    ''' </summary>
    Public Function GetStemActivity(ByRef stem As String) As String
        Dim t As String = ""
        If stem = "甲" Then t = "开仓 "
        If stem = "乙" Then t = "栽植 "
        If stem = "丙" Then t = "修灶 "
        If stem = "丁" Then t = "剃头 "
        If stem = "戊" Then t = "受田 "
        If stem = "己" Then t = "立券 "
        If stem = "庚" Then t = "经线 "
        If stem = "辛" Then t = "合酱 "
        If stem = "壬" Then t = "决水 "
        If stem = "癸" Then t = "诉讼 "
        Return t
    End Function
    ''' <summary>
    ''' Same scheme for the twelve earthly branches: 巳 gives "出行 ", while "巳日" or any other text
    ''' gives the empty string.
    ''' </summary>
    Public Function GetBranchActivity(ByRef branch As String) As String
        Dim t As String = ""
        If branch = "子" Then t = "问卜 "
        If branch = "丑" Then t = "冠带 "
        If branch = "寅" Then t = "祭祀 "
        If branch = "卯" Then t = "穿井 "
        If branch = "辰" Then t = "哭丧 "
        If branch = "巳" Then t = "出行 "
        If branch = "午" Then t = "苫盖 "
        If branch = "未" Then t = "服药 "
        If branch = "申" Then t = "安床 "
        If branch = "酉" Then t = "会客 "
        If branch = "戌" Then t = "吃犬 "
        If branch = "亥" Then t = "嫁娶 "
        Return t
    End Function
    ''' <summary>
    ''' Appends the short outlook for an officer to Activities. For 建, 满, 危, 成, 收, 开 and 闭 it also
    ''' appends to AvoidActivities, and unknown text appends nothing. Because it only appends, a
    ''' second call for the same day repeats the tokens.
    ''' </summary>
    Public Sub AppendOfficerOutlook(ByRef officer As String)
        If officer = "建" Then
            Activities = Activities & "出行 "
            AvoidActivities = AvoidActivities & "开仓 "
        End If
        If officer = "除" Then Activities = Activities & "服药 针灸 "
        If officer = "满" Then
            Activities = Activities & "开市 "
            AvoidActivities = AvoidActivities & "服药 "
        End If
        If officer = "平" Then Activities = Activities & "涂泥 "
        If officer = "定" Then
            Activities = Activities & "纳畜 入学 "
        End If
        If officer = "执" Then Activities = Activities & "捕捉 "
        If officer = "破" Then Activities = Activities & "治病 "
        If officer = "危" Then
            Activities = Activities & "捕鱼 "
            AvoidActivities = AvoidActivities & "行船 "
        End If
        If officer = "成" Then
            Activities = Activities & "入学 "
            AvoidActivities = AvoidActivities & "诉讼 "
        End If
        If officer = "收" Then
            Activities = Activities & "纳财 " : AvoidActivities = AvoidActivities & "安葬 "
        End If
        If officer = "开" Then
            Activities = Activities & "求仕 " : AvoidActivities = AvoidActivities & "安葬 "
        End If
        If officer = "闭" Then
            Activities = Activities & "安床 " : AvoidActivities = AvoidActivities & "治目 "
        End If
    End Sub
    ''' <summary>
    ''' Appends the longer lists for an officer: 执 and 破 add only to Activities, 闭 only to
    ''' AvoidActivities, and 危 has no case here, so it adds nothing.
    ''' </summary>
    Public Sub AppendOfficerDetails(ByRef officer As String)
        If officer = "建" Then
            Activities = Activities & "裁衣 纳财 交易 出行 竖柱 "
            AvoidActivities = AvoidActivities & "乘船 开仓 动土 "
        End If
        If officer = "除" Then
            Activities = Activities & "沐浴 清洁 服药 "
            AvoidActivities = AvoidActivities & "婚礼 出行 开井 "
        End If
        ' As on the other single-line Ifs below, the append after the colon belongs to the If, so
        ' AvoidActivities changes only for that officer.
        If officer = "满" Then Activities = Activities & "造作 婚礼 旅行 " : AvoidActivities = AvoidActivities & "种植 开井 "
        If officer = "平" Then Activities = Activities & "婚礼 出行 修道 涂泥 " : AvoidActivities = AvoidActivities & "种植 掘沟 开井 "
        If officer = "定" Then
            Activities = Activities & "宴饮 协议 种植 造作 婚礼 旅行 动土 开井 " : AvoidActivities = AvoidActivities & "治病 诉讼 出师 "
        End If
        If officer = "执" Then
            ' The two appends run in turn, leaving eight tokens in Activities for 执.
            Activities = Activities & "种植 捕捉 造作 开井 婚礼 " : Activities = Activities & "出行 开市 开仓 "
        End If
        If officer = "破" Then Activities = Activities & "破垣 出渔 "
        If officer = "成" Then Activities = Activities & "开市 入学 嫁娶 上官 赴任 婚礼 造作 动土 旅行 " : AvoidActivities = AvoidActivities & "诉讼 "
        If officer = "收" Then Activities = Activities & "收获 开仓 交易 入学 婚礼 造作 动土 " : AvoidActivities = AvoidActivities & "出行 安葬 针灸 "
        If officer = "开" Then Activities = Activities & "学艺 就业 婚礼 出行 " : AvoidActivities = AvoidActivities & "安葬 "
        If officer = "闭" Then AvoidActivities = AvoidActivities & "修造 筑堤 "
    End Sub
    ''' <summary>
    ''' Matches whole two-character pillars. The two sets share no pillar, so a day gets 探病, or 入学
    ''' 求师, or nothing: 乙卯 adds 探病 and 乙丑 adds 入学 求师.
    ''' </summary>
    Public Sub AppendSexagenaryTaboos(ByRef pillar As String)
        If pillar = "壬寅" Or pillar = "壬午" Or pillar = "庚午" Or pillar = "甲寅" Or pillar = "乙卯" Or pillar = "己卯" Then AvoidActivities = AvoidActivities & "探病 "
        If pillar = "丙寅" Or pillar = "辛丑" Or pillar = "乙丑" Or pillar = "丁巳" Then AvoidActivities = AvoidActivities & "入学 求师 "
    End Sub
    ''' <summary>
    ''' Adds 求医 when the branch is one of the two listed for monthNo, or when it is 戌 in any month,
    ''' because = binds tighter than Or and the trailing test stands on its own. For example, month
    ''' 5 with 午 or 戌 adds the token, and month 5 with 未 does not. The first branch of each pair
    ''' steps one place per month, from 戌 in month 1 to 酉 in month 12.
    ''' </summary>
    Public Sub AppendMedicalTaboo(ByRef monthNo As Short, ByRef branch As String)
        If (monthNo = 1 And (branch = "戌" Or branch = "未")) Or (monthNo = 2 And (branch = "亥" Or branch = "戌")) Or _
                (monthNo = 3 And (branch = "子" Or branch = "辰")) Or (monthNo = 4 And (branch = "丑" Or branch = "寅")) Or _
                (monthNo = 5 And (branch = "寅" Or branch = "午")) Or (monthNo = 6 And (branch = "卯" Or branch = "子")) Or _
                (monthNo = 7 And (branch = "辰" Or branch = "酉")) Or (monthNo = 8 And (branch = "巳" Or branch = "申")) Or _
                (monthNo = 9 And (branch = "午" Or branch = "巳")) Or (monthNo = 10 And (branch = "未" Or branch = "亥")) Or _
                (monthNo = 11 And (branch = "申" Or branch = "丑")) Or (monthNo = 12 And (branch = "酉" Or branch = "卯")) Or branch = "戌" Then
            ' Appended once per call, so a repeated call for the same day adds a second 求医.
            AvoidActivities = AvoidActivities & "求医 "
        End If
    End Sub
End Module
