' Shows the traditional almanac for one date: it reads year, month and day from three combo boxes,
' checks the date, derives day pillar, mansion, weekday and lunar date, then runs a long chain of
' rule calls that append to shared suitable and avoid lists before rating the day and filling the
' labels. All state passes through shared fields on CalendarTables, AlmanacRules and AlmanacStars,
' so each calculation step relies on the ones before it. Load fills the boxes, wires the text
' menus and calculates today at once. The arrows only change the boxes, and the button
' recalculates.
Partial Friend Class AuspiciousDayForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents BalloonTips As System.Windows.Forms.ToolTip
    Friend WithEvents HelpHints As System.Windows.Forms.HelpProvider
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShichenCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LunarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SolarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FestivalMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FortuneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmanacMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GanzhiMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZodiacMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConflictMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HourMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReminderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekdayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TermMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HourNameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents JoyGodDirectionLabel As System.Windows.Forms.Label
    Public WithEvents FortuneGodCaption As System.Windows.Forms.Label
    Public WithEvents WealthGodCaption As System.Windows.Forms.Label
    Public WithEvents JoyGodCaption As System.Windows.Forms.Label
    Public WithEvents DirectionsCaption As System.Windows.Forms.Label
    Friend WithEvents DatePanel As System.Windows.Forms.Panel
    Friend WithEvents YearCaption As System.Windows.Forms.Label
    Friend WithEvents MonthCaption As System.Windows.Forms.Label
    Public WithEvents NextDayArrow As System.Windows.Forms.Label
    Friend WithEvents DayCaption As System.Windows.Forms.Label
    Public WithEvents PreviousDayArrow As System.Windows.Forms.Label
    Public WithEvents YearBox As System.Windows.Forms.ComboBox
    Public WithEvents NextMonthArrow As System.Windows.Forms.Label
    Public WithEvents MonthBox As System.Windows.Forms.ComboBox
    Public WithEvents PreviousMonthArrow As System.Windows.Forms.Label
    Public WithEvents DayBox As System.Windows.Forms.ComboBox
    Public WithEvents NextYearArrow As System.Windows.Forms.Label
    Public WithEvents CalcButton As System.Windows.Forms.Button
    Public WithEvents PreviousYearArrow As System.Windows.Forms.Label
    Public WithEvents MonthNotePanel As System.Windows.Forms.Panel
    Public WithEvents MonthNoteLabel As System.Windows.Forms.Label
    Private _statusMessage As String

    ''' <summary>
    ''' Works in fixed stages: reset, validate, derive the day's pillar, mansion, weekday and lunar
    ''' date, run the rule chain, merge and count the lists, rate the day, possibly override the
    ''' result with a bad-day verdict, then write every label. Labels are set only at the end, so
    ''' any early Return leaves the previous day's results on screen.
    ''' </summary>
    Private Sub OnCalcButtonClick(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim rating As String = ""
        ReadDateBoxes()
        AlmanacRules.ResetEntries()
        ' The clock's hour and minute are stored here and passed to ComputeMonthInfo below, so the
        ' lunar calculation depends on the time of the click as well as on the date.
        CalendarTables.時 = Hour(TimeOfDay)
        CalendarTables.分 = Minute(TimeOfDay)
        Dim yearPillar, officer, dayPillar As String
        Dim ratio As Single
        Dim suitableCount As Short
        Dim d As Date
        Try
            ' An impossible date such as February 30 throws here. The message is shown and nothing
            ' is displayed, but ReadDateBoxes and ResetEntries have already run.
            d = CDate(CalendarTables.年 & "-" & CalendarTables.月 & "-" & CalendarTables.日)
        Catch
            ' The message is shown and nothing is displayed. The labels still hold the last
            ' successful result.
            MessageBox.Show("日期不对，请重新输入。")
            Return
        End Try
        ' Unless AppSettings.大事不宜 is set, only today's date passes on. Any other date only shows
        ' the message stored in Load. CDate gives midnight, so it compares equal to Today.
        If Not AppSettings.大事不宜 And d <> Today Then
            MsgBox(_statusMessage, , Nothing)
        Else
            CalendarTables.FillDayPillars(CalendarTables.年, CalendarTables.月)
            ' Mansion index in the range 1 to 28. Mod 28 yields 0 to 27, and 0 maps to 28. For
            ' example, FirstDayMansion = 5 and 日 = 24 gives 28 Mod 28 = 0, so the index is 28.
            ' MansionNames is indexed from 1 to 28.
            AlmanacRules.DayMansion = (CalendarTables.FirstDayMansion + CalendarTables.日 - 1) Mod 28
            If AlmanacRules.DayMansion = 0 Then AlmanacRules.DayMansion = 28
            ' 干支(5) and 干支(6) are the first and second characters of DayPillars(0). Together they
            ' form dayPillar below, and most rules and several labels take them one at a time.
            CalendarTables.干支(5) = Mid(CalendarTables.DayPillars(0), 1, 1)
            CalendarTables.干支(6) = Mid(CalendarTables.DayPillars(0), 2, 1)
            ' Weekday index in the range 1 to 7, built the same way as the mansion index. For
            ' example, MonthFirstWeekday = 3 and 日 = 12 gives 14 Mod 7 = 0, so the index is 7.
            Dim weekdayIndex As Short = (CalendarTables.MonthFirstWeekday + CalendarTables.日 - 1) Mod 7
            If weekdayIndex = 0 Then weekdayIndex = 7
            LunarCalendar.ComputeMonthInfo(CalendarTables.年, CalendarTables.月, CalendarTables.日, CalendarTables.時, CalendarTables.分)
            CalendarTables.SetLunarMonthDays(CalendarTables.LunarYear, CalendarTables.LunarMonth, CalendarTables.IsLeapMonth)
            AlmanacRules.ApplyMonthDayEntries(CalendarTables.LunarMonth, CalendarTables.LunarDay)
            AlmanacRules.ApplyYinYangEntries(CalendarTables.干支(1), CalendarTables.LunarMonth, CalendarTables.LunarDay)
            AlmanacRules.ApplyFavorableDayEntries(CalendarTables.LunarMonth, CalendarTables.LunarDay)
            AlmanacRules.ApplyLateMonthEntries(AlmanacRules.LunarMonthDays, CalendarTables.LunarDay)
            AlmanacRules.ApplyTravelDayEntries(CalendarTables.LunarDay)
            ' DayEntries at the lunar day holds the avoid text, and SuitableEntries holds the
            ' suitable text. The stem and branch activities go straight into the avoid text. Most
            ' calls below build up AlmanacRules.Activities and AvoidActivities instead.
            AlmanacRules.DayEntries(CalendarTables.LunarDay) = AlmanacRules.DayEntries(CalendarTables.LunarDay) & AlmanacRules.GetStemActivity(CalendarTables.干支(5))
            AlmanacRules.DayEntries(CalendarTables.LunarDay) = AlmanacRules.DayEntries(CalendarTables.LunarDay) & AlmanacRules.GetBranchActivity(CalendarTables.干支(6))
            ' Captured once and passed to many rules below. The same DayOfficer value is shown
            ' again in Label14.
            officer = CalendarTables.DayOfficer
            yearPillar = CalendarTables.干支(1) & CalendarTables.干支(2)
            dayPillar = CalendarTables.干支(5) & CalendarTables.干支(6)
            AlmanacRules.ApplyRenovationRules(CalendarTables.LunarMonth, dayPillar)
            AlmanacStars.BuildStarNotes()
            ' GodPresent is read only after BuildStarNotes has run, as are FourUnluckyDays and
            ' HeavenlyThiefDay further down. Keep BuildStarNotes ahead of these checks.
            If AlmanacStars.GodPresent Then
                ' The activity lists are space-separated and each piece ends with a space, so
                ' later appends stay separate items.
                AlmanacRules.Activities &= "祭祀 祈福 造寺庙 开光 "
            End If
            AlmanacRules.AppendMarriageAuspice(CalendarTables.LunarMonth, dayPillar)
            AlmanacRules.AppendConstructionTaboo(CalendarTables.LunarMonth, dayPillar)
            AlmanacRules.AppendTravelNote(CalendarTables.LunarMonth, dayPillar)
            AlmanacRules.AppendOfficerOutlook(officer)
            AlmanacRules.AppendOfficerDetails(officer)
            AlmanacRules.AppendSexagenaryTaboos(dayPillar)
            AlmanacRules.AppendMedicalTaboo(CalendarTables.LunarMonth, CalendarTables.干支(6))
            AlmanacRules.AddSuitableForMonthPillar(CalendarTables.LunarMonth, dayPillar)
            AlmanacRules.AddAvoidForBuildStatus(officer, dayPillar)
            AlmanacRules.AddSuitableForAppointment(officer, dayPillar)
            AlmanacRules.AddSuitableForExams(CalendarTables.LunarMonth, dayPillar)
            AlmanacRules.AddSuitableForSchool(officer, dayPillar)
            AlmanacRules.AddHaircutRules(CalendarTables.LunarDay, CalendarTables.干支(5))
            AlmanacRules.AddTravelByBranch(CalendarTables.LunarMonth, CalendarTables.干支(6))
            AlmanacRules.AddSeasonalAvoidances(CalendarTables.月, CalendarTables.日)
            AlmanacRules.AddTravelByDayAndBranch(CalendarTables.干支(6), officer, CalendarTables.LunarDay)
            AlmanacRules.AddTradeSuitable(dayPillar, officer)
            AlmanacRules.CheckBoatTravel(dayPillar, AlmanacRules.LunarMonthDays, CalendarTables.LunarDay)
            AlmanacRules.CheckAvoidBoatTravel(CalendarTables.LunarMonth, CalendarTables.LunarDay)
            AlmanacRules.CheckOpeningMarket(dayPillar, officer)
            AlmanacRules.CheckSignContract(dayPillar, officer)
            AlmanacRules.CheckEnterHouse(dayPillar)
            AlmanacRules.CheckPurchaseLand(dayPillar, officer)
            AlmanacRules.CheckLendMoney(dayPillar, officer)
            AlmanacRules.CheckReceiveIncome(dayPillar, officer)
            AlmanacRules.CheckStoreGoods(dayPillar, officer)
            AlmanacRules.CheckDivideFamily(dayPillar, CalendarTables.LunarMonth)
            AlmanacRules.CheckRepair(dayPillar)
            AlmanacRules.CheckBuildRoof(dayPillar)
            AlmanacRules.CheckBreakGround(dayPillar, officer)
            AlmanacRules.CheckErectPillar(dayPillar)
            AlmanacRules.AddStorageEntry(CalendarTables.干支(4), dayPillar)
            AlmanacRules.AddKitchenRepair(dayPillar, officer)
            AlmanacRules.AddStoveRepair(CalendarTables.干支(6), CalendarTables.LunarMonth)
            AlmanacRules.AddBedSetup(CalendarTables.干支(6), dayPillar, officer)
            AlmanacRules.AddCoffinAndGrave(CalendarTables.干支(4), CalendarTables.干支(6))
            AlmanacRules.AddFarming(dayPillar)
            AlmanacRules.AddGrainSoaking(dayPillar)
            AlmanacRules.AddSeedlingPlanting(dayPillar)
            AlmanacRules.AddRiceHarvesting(dayPillar, officer)
            AlmanacRules.AddPondDigging(dayPillar, officer, CalendarTables.LunarDay)
            AlmanacRules.AddWellDrilling(dayPillar)
            AlmanacRules.AddWellRepair(dayPillar)
            AlmanacRules.AddDitchDigging(dayPillar, officer)
            AlmanacRules.AddToiletBuilding(dayPillar, officer)
            AlmanacRules.AddMedicalTreatment(dayPillar, officer)
            AlmanacRules.AddBurial(CalendarTables.LunarMonth, dayPillar, officer)
            AlmanacRules.AddHorseBuying(dayPillar, officer)
            AlmanacRules.AddHorseStableBuild(dayPillar)
            AlmanacRules.AddCattleBuying(dayPillar, officer)
            AlmanacRules.AddCattlePenBuild(dayPillar)
            AlmanacRules.AddSilkwormRelease(dayPillar, officer)
            AlmanacRules.AddWineBrewing(dayPillar, officer)
            AlmanacRules.AddPigBuying(dayPillar)
            AlmanacRules.AddPigBuyingNote(dayPillar, CalendarTables.干支(6))
            AlmanacRules.AddPigPenBuild(dayPillar)
            AlmanacRules.AddPoultryBuying(dayPillar)
            AlmanacRules.AddCatAdoption(dayPillar)
            AlmanacRules.AddDogAdoption(dayPillar)
            AlmanacRules.AddBetrothal(dayPillar, officer)
            ' MansionNames is indexed here with DayMansion, which the 0-to-28 mapping above keeps
            ' within 1 to 28.
            AlmanacRules.AppendBedSettingAdvice(CalendarTables.LunarMonth, dayPillar, officer, CalendarTables.MansionNames(AlmanacRules.DayMansion))
            AlmanacRules.AddGateAdvice(AlmanacRules.LunarMonthDays, CalendarTables.LunarDay, dayPillar)
            If AlmanacStars.FourUnluckyDays Then
                AlmanacRules.AvoidActivities &= "上官 赴任 临政 亲民 "
            End If
            If AlmanacStars.HeavenlyThiefDay Then
                AlmanacRules.AvoidActivities &= "竖柱 迁宅 动土 开仓库 "
            End If
            ' The accumulated avoid and suitable activities are moved into the per-day entries
            ' only here, after every rule has run. A rule added below this point would not reach
            ' the display.
            AlmanacRules.DayEntries(CalendarTables.LunarDay) = AlmanacRules.DayEntries(CalendarTables.LunarDay) & AlmanacRules.AvoidActivities
            AlmanacRules.SuitableEntries(CalendarTables.LunarDay) = AlmanacRules.SuitableEntries(CalendarTables.LunarDay) & AlmanacRules.Activities
            ' Order matters. avoidCount is read from ItemCount right after the avoid text is
            ' deduplicated, and suitableCount only after the suitable text has been deduplicated
            ' and filtered against the avoid text by RemoveConflicts. Moving a read would count
            ' the wrong list.
            AlmanacRules.DayEntries(CalendarTables.LunarDay) = CalendarTables.RemoveDuplicates(AlmanacRules.DayEntries(CalendarTables.LunarDay))
            Dim avoidCount As Short = CalendarTables.ItemCount
            AlmanacRules.SuitableEntries(CalendarTables.LunarDay) = CalendarTables.RemoveDuplicates(AlmanacRules.SuitableEntries(CalendarTables.LunarDay))
            AlmanacRules.SuitableEntries(CalendarTables.LunarDay) = CalendarTables.RemoveConflicts(AlmanacRules.DayEntries(CalendarTables.LunarDay), AlmanacRules.SuitableEntries(CalendarTables.LunarDay))
            suitableCount = CalendarTables.ItemCount
            ' Worked cases: 6 suitable and 3 avoid give ratio 2, so 大吉. 3 suitable and 4 avoid
            ' give 0.75, so 平日. With no avoid items the ratio is the suitable count alone, so 1
            ' suitable gives 中吉 and 0 gives 平日.
            If avoidCount <> 0 Then
                ratio = suitableCount / avoidCount
            Else
                ratio = suitableCount
            End If
            ' The three tests cover every ratio, so rating is always set before it is shown.
            If ratio >= 2 Then
                rating = "大吉"
            End If
            If ratio < 2 And ratio >= 1 Then
                rating = "中吉"
            End If
            If ratio < 1 Then
                rating = "平日"
            End If

            Dim s As String
            Try
                ' Or, unlike OrElse, calls every check even after one returns True. Each check
                ' therefore runs before the label fields are read below.
                Dim isBadDay As Boolean = AlmanacRules.IsYangGongTaboo(CalendarTables.LunarMonth, CalendarTables.LunarDay) Or AlmanacRules.IsTenEvilDay(CalendarTables.干支(1), CalendarTables.LunarMonth, dayPillar) Or AlmanacRules.IsUpShuo(CalendarTables.干支(1), dayPillar) Or AlmanacRules.IsFourSeparation(CalendarTables.月, CalendarTables.日) Or AlmanacRules.IsFourExtinction(CalendarTables.月, CalendarTables.日) Or AlmanacRules.IsYearBreak(CalendarTables.干支(2), CalendarTables.干支(6)) Or AlmanacRules.IsMonthBreak(CalendarTables.干支(4), CalendarTables.干支(6))
                ' A bad day replaces the computed avoid text with the list of labels that apply,
                ' clears the suitable text and rates the day 不吉. This overrides the ratio rating
                ' above.
                If isBadDay Or AlmanacRules.IsEclipseDate(d) Then
                    s = "日值"
                    If AlmanacRules.YearBreakLabel <> "" Then s &= AlmanacRules.YearBreakLabel & "、"
                    If AlmanacRules.MonthBreakLabel <> "" Then s &= AlmanacRules.MonthBreakLabel & "、"
                    If AlmanacRules.FourSeparationLabel <> "" Then s &= AlmanacRules.FourSeparationLabel & "、"
                    If AlmanacRules.FourExtinctionLabel <> "" Then s &= AlmanacRules.FourExtinctionLabel & "、"
                    If AlmanacRules.LunarPhase <> "" Then s &= AlmanacRules.LunarPhase & "、"
                    If AlmanacRules.YangGongTabooLabel <> "" Then s &= AlmanacRules.YangGongTabooLabel & "、"
                    If AlmanacRules.TenEvilDayLabel <> "" Then s &= AlmanacRules.TenEvilDayLabel & "、"
                    If AlmanacRules.EclipseLabel <> "" Then s &= AlmanacRules.EclipseLabel & "、"
                    ' Each label is followed by "、", so the last one is trimmed. For example, with
                    ' only the year-break and month-break labels set, s ends as "日值" + both labels
                    ' joined by a single "、".
                    If Strings.Right(s, 1) = "、" Then s = Strings.Left(s, Len(s) - 1)
                    AlmanacRules.DayEntries(CalendarTables.LunarDay) = s & "，大事不宜。"
                    AlmanacRules.SuitableEntries(CalendarTables.LunarDay) = ""
                    rating = "不吉"
                End If
            Catch
                ' Any exception from the bad-day checks is reported as a bad date and ends the
                ' method before any label is updated.
                MessageBox.Show("日期不对，请重新输入。")
                Return
            End Try

            CalendarTables.UpdateLunarInfo(CalendarTables.LunarYear, CalendarTables.LunarMonth)
            Label21.Text = CalendarTables.年 & "年" & CalendarTables.月 & "月" & CalendarTables.日 & "日"
            If Not CalendarTables.IsLeapMonth Then
                ' The leap-month branch differs only in the 闰 placed before the month name.
                Label20.Text = yearPillar & "年" & CalendarTables.LunarMonthNames(CalendarTables.LunarMonth) & "月" & CalendarTables.LunarDayNames(CalendarTables.LunarDay)
            Else
                Label20.Text = yearPillar & "年闰" & CalendarTables.LunarMonthNames(CalendarTables.LunarMonth) & "月" & CalendarTables.LunarDayNames(CalendarTables.LunarDay)
            End If
            Label19.Text = CalendarTables.WeekdayNames(weekdayIndex)
            Label18.Text = dayPillar & "日(" & AlmanacTaboos.GetGanzhiPhrase(dayPillar) & ")"

            Label23.Text = rating
            ' Colour follows the rating: red for the two good ratings, dark red for 平日, black for
            ' 不吉.
            If rating = "大吉" Or rating = "中吉" Then Label23.ForeColor = Color.Red
            If rating = "平日" Then Label23.ForeColor = Color.DarkRed
            If rating = "不吉" Then Label23.ForeColor = Color.Black
            ' The zodiac animal of the branch that clashes with the day branch 干支(6) is shown as
            ' the one in conflict with the day.
            Label22.Text = "属" & CalendarTables.GetZodiacAnimal(CalendarTables.GetClashBranch(CalendarTables.干支(6))) & "犯冲"
            Label29.Text = AlmanacRules.SuitableEntries(CalendarTables.LunarDay)
            Label28.Text = AlmanacRules.DayEntries(CalendarTables.LunarDay)
            Label32.Text = AlmanacRules.GetHourSlotsByBranch(CalendarTables.干支(6))
            JoyGodDirectionLabel.Text = MarriageCalendar.GetJoyGodDirection(CalendarTables.干支(5))
            Label37.Text = MarriageCalendar.GetWealthGodDirection(CalendarTables.干支(5))
            Label36.Text = MarriageCalendar.GetFortuneGodDirection(CalendarTables.干支(5))
            Label16.Text = CalendarTables.MansionNames(AlmanacRules.DayMansion)
            Label14.Text = CalendarTables.DayOfficer
            Label26.Text = AlmanacStars.GoodStars
            Label24.Text = AlmanacStars.BadStars
            Label34.Text = MarriageCalendar.GetNobleGodDirection(dayPillar)
            Label12.Text = CalendarTables.MansionNames(AlmanacRules.MonthMansion)
            ' Runs before YearStar is read on the next line, so keep this order.
            CalendarTables.ComputeYearStar(CalendarTables.年, CalendarTables.月, CalendarTables.日)
            Label9.Text = CalendarTables.StarNames(AlmanacRules.YearStar)
            ' Runs before MonthStar is read on the next line, so keep this order.
            CalendarTables.ComputeMonthStar(CalendarTables.干支(2), CalendarTables.干支(4))
            Label7.Text = CalendarTables.StarNames(AlmanacRules.MonthStar)
            ' Both rules may run. When both flags are set, the ascending rule runs last, before
            ' DayStar is read for Label5.
            If CalendarTables.DescendingDayStars Then
                CalendarTables.ComputeDescendingDayStar(CalendarTables.干支(5) & CalendarTables.干支(6), CalendarTables.月, CalendarTables.日)
            End If
            If CalendarTables.AscendingDayStars Then
                CalendarTables.ComputeAscendingDayStar(CalendarTables.干支(5) & CalendarTables.干支(6), CalendarTables.月, CalendarTables.日)
            End If
            Label5.Text = CalendarTables.StarNames(AlmanacRules.DayStar)
            Label3.Text = CalendarTables.GetDayBranchNote(CalendarTables.干支(6), CalendarTables.月, CalendarTables.日)
            ' DayNote1 and DayNote2 are read only after GetDayBranchNote has run on the line
            ' above. Keep them after it.
            Label2.Text = CalendarTables.DayNote1
            Label1.Text = CalendarTables.DayNote2
            ' Runs before MonthNote is read on the next line, so keep this order.
            CalendarTables.ComputeMonthNote(CalendarTables.月, CalendarTables.LunarMonth)
            MonthNoteLabel.Text = CalendarTables.MonthNote
        End If
    End Sub

    ''' <summary>
    ''' Label3_Click ignores its arguments, so passing Label3 and empty EventArgs opens the same
    ''' hour table as clicking Label3.
    ''' </summary>
    Private Sub OnRefreshClick(sender As Object, e As EventArgs)
        Label3_Click(Label3, New EventArgs())
    End Sub

    ''' <summary>
    ''' Start-up: loads the calendar data and the month-length table, unpacks the database, fills
    ''' the date boxes with the years the data covers and shows today's almanac.
    ''' </summary>
    Private Sub AuspiciousDayForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Calendar data and date tables are loaded before anything else, because the calculation
        ' at the end of Load needs them. CreateDirectory does nothing if the folder already
        ' exists, so the folder is always present before EnsureDatabase runs.
        LunarCalendar.LoadCalendarData()
        CalendarTables.InitDates()
        CalendarTables.InitLaterDates()
        IO.Directory.CreateDirectory(AppSettings.DatabaseFolder)
        DatabaseSetup.EnsureDatabase()
        ' Shown by OnCalcButtonClick whenever a date other than today is asked for and the 大事不宜
        ' setting is off.
        _statusMessage = "未注册版本只能查询当天的日期。"
        For year As Short = 1883 To 2060
            YearBox.Items.Add(year)
        Next
        ' One loop fills both boxes: months 1 to 12 and days 1 to 31. The day list does not depend
        ' on the month, so impossible dates are caught later by CDate.
        For day As Short = 1 To 31
            If day <= 12 Then MonthBox.Items.Add(day)
            DayBox.Items.Add(day)
        Next
        ' Leaf items under these four menus are found recursively. The four items in the next loop
        ' are wired directly to the same handler.
        HandleTextMenus(Menu_Zazhan.DropDownItems)
        HandleTextMenus(Menu_ZejiZhishi.DropDownItems)
        HandleTextMenus(Menu_Ziliao.DropDownItems)
        HandleTextMenus(Menu_ruanjian.DropDownItems)
        For Each item As ToolStripMenuItem In {ToolStripMenuItem1, ToolStripMenuItem2, ToolStripMenuItem3, ToolStripMenuItem4}
            AddHandler item.Click, AddressOf OnTextMenuClick
        Next
        ' Putting today in the boxes and calling the button handler directly shows today's almanac
        ' at start-up. Today always passes the date check in OnCalcButtonClick.
        YearBox.Text = Today.Year
        MonthBox.Text = Today.Month
        DayBox.Text = Today.Day
        OnCalcButtonClick(CalcButton, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Reads the three date boxes into CalendarTables.年, 月 and 日.
    ''' </summary>
    Private Sub ReadDateBoxes()
        ' Val reads leading digits and returns 0 for text with none. An empty box therefore gives
        ' 0, and the CDate call that follows rejects the date.
        CalendarTables.年 = Val(YearBox.Text)
        CalendarTables.月 = Val(MonthBox.Text)
        CalendarTables.日 = Val(DayBox.Text)
    End Sub

    ''' <summary>
    ''' The arrows beside the date boxes: ← and → step the date in the boxes one year (beside 年),
    ''' one month (beside 月) or one day (beside 日) back or on, always to a real date.
    ''' </summary>
    Private Sub OnDateArrowClick(sender As Object, e As EventArgs) Handles PreviousYearArrow.Click, NextYearArrow.Click, PreviousMonthArrow.Click, NextMonthArrow.Click, PreviousDayArrow.Click, NextDayArrow.Click
        Dim d As Date
        ReadDateBoxes()
        Try
            d = CDate(CalendarTables.年 & "-" & CalendarTables.月 & "-" & CalendarTables.日)
        Catch
            MessageBox.Show("日期不对，请重新输入。")
            Return
        End Try
        ' Date arithmetic keeps the result a real date: January 31 plus one month becomes the last
        ' day of February, and February 29 minus one year becomes February 28. Only one of these
        ' tests matches the sender.
        If sender Is PreviousYearArrow Then d = d.AddYears(-1)
        If sender Is NextYearArrow Then d = d.AddYears(1)
        If sender Is PreviousMonthArrow Then d = d.AddMonths(-1)
        If sender Is NextMonthArrow Then d = d.AddMonths(1)
        If sender Is PreviousDayArrow Then d = d.AddDays(-1)
        If sender Is NextDayArrow Then d = d.AddDays(1)
        ' Only the boxes change. The almanac labels keep the old day until the button is clicked.
        YearBox.Text = d.Year
        MonthBox.Text = d.Month
        DayBox.Text = d.Day
    End Sub

    ''' <summary>
    ''' Shows the hour table of the day on show.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Dim viewer As New TextViewerForm
        ' Uses 干支(5) and 干支(6) from the last calculation, so the table matches the day on show,
        ' not whatever is now in the date boxes.
        viewer.Text = CalendarTables.干支(5) & CalendarTables.干支(6) & "日时辰吉凶"
        viewer.ContentBox.Text = AlmanacTaboos.GetHourFortune(CalendarTables.干支(5) & CalendarTables.干支(6))
        viewer.Show()
    End Sub

    ''' <summary>
    ''' Every leaf item under these items opens the text of its own Name from the database.
    ''' </summary>
    Private Sub HandleTextMenus(ByVal items As ToolStripItemCollection)
        ' OfType skips separators and other items that are not menu items. Only leaves get the
        ' handler, so parent items just open their submenus.
        For Each item As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            If item.HasDropDownItems Then
                HandleTextMenus(item.DropDownItems)
            Else
                AddHandler item.Click, AddressOf OnTextMenuClick
            End If
        Next
    End Sub

    Private Sub OnTextMenuClick(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = sender
        ' The text before "(&" is the title, so a menu text such as "Notes(&N)" gives "Notes".
        ' Text without "(&" is used whole. The item's Name selects the content.
        TextbookViewer.ShowTextbook(Split(item.Text, "(&")(0), item.Name)
    End Sub

    ''' <summary>
    ''' Asks for the two partners' birth-year branches and lists the days of the lunar month on show
    ''' that suit their marriage.
    ''' </summary>
    Private Sub Menu_Jiehunjiri_Click(sender As Object, e As EventArgs) Handles Menu_Jiehunjiri.Click
        Dim branch1 As String = InputBox("男方出生年的地支（子至亥）：", "结婚吉日-玉匣记法")
        ' IndexOf below 1 covers both a missing answer and a match at index 0, so only entries
        ' from index 1 up are accepted. Any other input, including a cancelled box, ends the
        ' command.
        If Array.IndexOf(CalendarTables.BranchNames, branch1) < 1 Then Return
        Dim branch2 As String = InputBox("女方出生年的地支（子至亥）：", "结婚吉日-玉匣记法")
        If Array.IndexOf(CalendarTables.BranchNames, branch2) < 1 Then Return
        ' Uses CalendarTables.LunarMonth as left by the last calculation.
        MsgBox(MarriageCalendar.FindMarriageDays(CalendarTables.LunarMonth, branch1, branch2), , "结婚吉日-玉匣记法")
    End Sub
End Class
