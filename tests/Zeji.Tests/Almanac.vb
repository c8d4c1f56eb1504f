<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's start-up of its modules, a data folder of the tests' own,
''' and the windows and message boxes that an action opens.
''' </summary>
Friend Module TestSupport
    ''' <summary>
    ''' Set only after every load in StartModules has finished. Each later call in the same test run
    ''' is a no-op, so all tests share one data folder and one set of loaded tables.
    ''' </summary>
    Private started As Boolean

    ''' <summary>
    ''' Loads the calendar data and the month-length table, as the window's start-up does.
    ''' </summary>
    Public Sub StartModules()
        If started Then Return
        ' A new folder under the temp path, named from a GUID in "N" format (32 hex digits, no
        ' hyphens), keeps the tests' database apart from the user's and from earlier runs.
        AppSettings.DatabaseFolder = IO.Path.Combine(IO.Path.GetTempPath(), "zeji-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(AppSettings.DatabaseFolder)
        LunarCalendar.LoadCalendarData()
        CalendarTables.InitDates()
        CalendarTables.InitLaterDates()
        ' Because this flag is set last, a load that throws leaves it False, and the next call
        ' starts again with a fresh folder.
        started = True
    End Sub

    ''' <summary>
    ''' Runs the day's chain as 确定 does, up to the month, for a date and clock time of the test's.
    ''' </summary>
    Public Sub ComputeDay(ByVal year As Short, ByVal month As Short, ByVal day As Short, Optional ByVal hour As Short = 12, Optional ByVal minute As Short = 0)
        StartModules()
        ' The date goes into the shared module fields before any step runs, and hour and minute
        ' default to 12:00. So ComputeDay(2026, 2, 4) falls after that day's 4:02 change of
        ' pillars and gives 丙午庚寅.
        CalendarTables.年 = year : CalendarTables.月 = month : CalendarTables.日 = day
        CalendarTables.時 = hour : CalendarTables.分 = minute
        ' Clears the entries, Activities and flags that the previous day's computation left
        ' behind.
        AlmanacRules.ResetEntries()
        CalendarTables.FillDayPillars(year, month)
        LunarCalendar.ComputeMonthInfo(year, month, day, hour, minute)
        ' Must follow ComputeMonthInfo, because it reads the LunarYear, LunarMonth and IsLeapMonth
        ' values that the call just set.
        CalendarTables.SetLunarMonthDays(CalendarTables.LunarYear, CalendarTables.LunarMonth, CalendarTables.IsLeapMonth)
    End Sub

    Friend Function StartWindow() As AuspiciousDayForm
        StartModules()
        Dim window As New AuspiciousDayForm()
        window.Show()
        ' Lets the form's start-up handlers and pending messages run, so the boxes already hold
        ' today's date when the window is returned.
        Application.DoEvents()
        Return window
    End Function

    ''' <summary>
    ''' Runs the action, closes the message box it opens and returns the box's text (Nothing if
    ''' none opened).
    ''' </summary>
    Public Function MessageOf(ByVal action As Action) As String
        Dim text As String = Nothing
        ' A Windows Forms timer ticks only while a message loop runs. The modal box that action
        ' opens runs one, so Tick fires while action() is still blocked inside it.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.GetType().Name = "MessageBoxForm" Then
                                           ' Reads the text from the private msgbox_text field of
                                           ' Mono's MessageBoxForm. Closing the box then lets
                                           ' action() return.
                                           text = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(open)
                                           timer.Stop()
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        ' Stays Nothing when no box opened during action. The timer is disposed either way, so a
        ' later box is not caught by it.
        Return text
    End Function

    ''' <summary>
    ''' Closes and returns the text viewer that an action opened.
    ''' </summary>
    Public Function TakeViewer() As TextViewerForm
        ' Last() takes the most recently opened viewer in OpenForms and throws if none is open.
        ' Closing it stops viewers from piling up across tests.
        Dim viewer As TextViewerForm = Application.OpenForms.OfType(Of TextViewerForm)().Last()
        viewer.Close()
        Return viewer
    End Function
End Module

''' <summary>
''' The program's window, started as the program starts it.
''' </summary>
Public Class AlmanacWindowTests

    <Fact>
    Public Sub OpensOnTodayWithTheYearsTheDataCovers()
        Using window As AuspiciousDayForm = StartWindow()
            Assert.Equal(CStr(Today.Year), window.YearBox.Text)
            Assert.Equal(CStr(Today.Month), window.MonthBox.Text)
            Assert.Equal(CStr(Today.Day), window.DayBox.Text)
            ' The year list runs from 1883 to 2060.
            Assert.Equal(1883, CInt(window.YearBox.Items(0)))
            Assert.Equal(2060, CInt(window.YearBox.Items(window.YearBox.Items.Count - 1)))
            Assert.Equal(12, window.MonthBox.Items.Count)
            Assert.Equal(31, window.DayBox.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ConfirmShowsTodaysAlmanacAsTheModulesComputeIt()
        Using window As AuspiciousDayForm = StartWindow()
            ' Cleared first, so the check below proves that the click wrote the lunar date again.
            window.Label20.Text = ""
            window.CalcButton.PerformClick()
            Dim lunar As String = LunarCalendar.FormatLunarDate(Today.Year, Today.Month, Today.Day)
            Dim dayPillar As String = AlmanacTaboos.GanzhiNames(CalendarTables.PillarNumber(Today))
            Assert.Equal(Today.Year & "年" & Today.Month & "月" & Today.Day & "日", window.Label21.Text)
            ' Only the part after "年" of the lunar date is compared with the label's ending.
            Assert.EndsWith(lunar.Substring(lunar.IndexOf("年") + 1), window.Label20.Text)
            Assert.StartsWith(dayPillar & "日(", window.Label18.Text)
            Assert.Equal(LunarCalendar.GetLunarMansion(Today.Year, Today.Month, Today.Day), window.Label16.Text)
            Assert.Equal(CalendarTables.WeekdayNames(Weekday(Today)), window.Label19.Text)
            ' Substring(1) takes the branch character of the day pillar.
            Assert.Equal("属" & CalendarTables.GetZodiacAnimal(CalendarTables.GetClashBranch(dayPillar.Substring(1))) & "犯冲", window.Label22.Text)
            Assert.Contains(window.Label23.Text, {"大吉", "中吉", "平日", "不吉"})
            Assert.Contains(window.Label14.Text, CalendarTables.OfficerNames)
            Assert.StartsWith("节气:" & CalendarTables.MonthTermNames(Today.Month), window.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConfirmRefusesAnImpossibleDateAndAnyDayButToday()
        Using window As AuspiciousDayForm = StartWindow()
            Dim shown As String = window.Label20.Text
            ' February 30 is refused as an impossible date. The second case, 2000-02-01, is a real
            ' date but not today.
            window.MonthBox.Text = "2" : window.DayBox.Text = "30"
            Assert.Equal("日期不对，请重新输入。", MessageOf(Sub() window.CalcButton.PerformClick()))
            window.YearBox.Text = "2000" : window.DayBox.Text = "1"
            Assert.Equal("未注册版本只能查询当天的日期。", MessageOf(Sub() window.CalcButton.PerformClick()))
            ' Neither refusal changes the shown almanac.
            Assert.Equal(shown, window.Label20.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ArrowsStepTheDateInTheBoxesToARealDate()
        Using window As AuspiciousDayForm = StartWindow()
            ' InvokeOnClick is protected on Control, so it is reached by reflection to raise the
            ' arrow label's Click.
            Dim click = Sub(arrow As Label) window.GetType().GetMethod("InvokeOnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, {arrow, EventArgs.Empty})
            window.YearBox.Text = "2026" : window.MonthBox.Text = "12" : window.DayBox.Text = "31"
            click(window.NextDayArrow)
            Assert.Equal({"2027", "1", "1"}, {window.YearBox.Text, window.MonthBox.Text, window.DayBox.Text})
            window.YearBox.Text = "2026" : window.MonthBox.Text = "3" : window.DayBox.Text = "31"
            ' 2026-03-31 stepped back one month becomes 02-28, the end of that month in 2026.
            click(window.PreviousMonthArrow)
            Assert.Equal({"2026", "2", "28"}, {window.YearBox.Text, window.MonthBox.Text, window.DayBox.Text})
            window.MonthBox.Text = "2" : window.DayBox.Text = "30"
            Assert.Equal("日期不对，请重新输入。", MessageOf(Sub() click(window.NextYearArrow)))
            ' After the refusal the boxes keep the invalid date as it was typed.
            Assert.Equal({"2026", "2", "30"}, {window.YearBox.Text, window.MonthBox.Text, window.DayBox.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Label3OpensTheHourTableOfTheDayOnShow()
        Using window As AuspiciousDayForm = StartWindow()
            Dim dayPillar As String = AlmanacTaboos.GanzhiNames(CalendarTables.PillarNumber(Today))
            ' The private handler is called directly through reflection.
            window.GetType().GetMethod("OnRefreshClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, {window, EventArgs.Empty})
            Dim viewer As TextViewerForm = TakeViewer()
            Assert.StartsWith(dayPillar, viewer.Text)
            Assert.Equal(AlmanacTaboos.GetHourFortune(dayPillar), viewer.ContentBox.Text)
            Assert.StartsWith("子时：", viewer.ContentBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MarriageDaysOfTheMonthOnShowHavePillarsOfTheMonthList()
        Using window As AuspiciousDayForm = StartWindow()
            Dim days As String = MarriageCalendar.FindMarriageDays(CalendarTables.LunarMonth, "子", "午")
            MarriageCalendar.FillMonthPillars(CalendarTables.LunarMonth)
            ' The date of lunar day 1: today minus (LunarDay - 1) days. For example, on lunar day
            ' 7 this is Today.AddDays(-6).
            Dim first As Date = Today.AddDays(1 - CalendarTables.LunarDay)
            ' Only the last line of the result holds day names, and they are separated by spaces.
            For Each name As String In days.Split(vbLf)(days.Split(vbLf).Length - 1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                If name = "本月没有适合结婚的日子。" Then Continue For
                ' The index of a name in LunarDayNames is its day number n, so that day is first +
                ' (n - 1).
                Dim pillar As String = AlmanacTaboos.GanzhiNames(CalendarTables.PillarNumber(first.AddDays(Array.IndexOf(CalendarTables.LunarDayNames, name) - 1)))
                Assert.Contains(pillar, MarriageCalendar.MonthPillars)
            Next
        End Using
    End Sub
End Class
