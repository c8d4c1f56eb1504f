''' <summary>
''' The reference texts: the menus open them from the database that start-up unpacks.
''' </summary>
Public Class TextTests

    Private Shared Sub AddText(ByVal name As String, ByVal text As String)
        ' Writes straight into the SQLite file at DatabasePath with named parameters. This is the
        ' same file that ShowTextbook queries through OleDbConnection.
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DatabaseSetup.DatabasePath)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO textbook (TName, Ttext) VALUES (@name, @text)", connection)
                command.Parameters.AddWithValue("@name", name)
                command.Parameters.AddWithValue("@text", text)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AMenuItemOpensItsTextAndAnItemWithoutTextAnEmptyWindow()
        Using window As AuspiciousDayForm = StartWindow()
            AddText("Menu_Zerifa", "择日先看年月。")
            window.Menu_Zerifa.PerformClick()
            Dim viewer As TextViewerForm = TakeViewer()
            ' The window title comes from the menu item, not from the row name.
            Assert.Equal("择日之法", viewer.Text)
            ' ShowTextbook always adds vbCrLf, so a menu item with no row shows only vbCrLf.
            Assert.Equal("择日先看年月。" & vbCrLf, viewer.ContentBox.Text)
            Assert.True(viewer.ContentBox.ReadOnly)
            window.MenuItem1.PerformClick()
            viewer = TakeViewer()
            Assert.Equal("弟子规", viewer.Text)
            Assert.Equal(vbCrLf, viewer.ContentBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnpackingKeepsAnExistingCopyAndTellsOfAMissingOrBrokenSource()
        StartModules()
        Dim source As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "ZijiCld.mdb")
        Dim kept As String = source & ".kept"
        Dim folder As String = AppSettings.DatabaseFolder
        ' The database folder is pointed at a new, empty sub-folder before EnsureDatabase runs.
        AppSettings.DatabaseFolder = IO.Path.Combine(folder, "unpack")
        IO.Directory.CreateDirectory(AppSettings.DatabaseFolder)
        ' Moving the shipped file aside makes it missing for the first call.
        IO.File.Move(source, kept)
        Try
            Assert.Equal("找不到数据库文件。", MessageOf(Sub() DatabaseSetup.EnsureDatabase()))
            ' A source file that is not gzip data leads to the processing-error message.
            IO.File.WriteAllText(source, "not gzip")
            Assert.Equal("处理数据库文件出错。", MessageOf(Sub() DatabaseSetup.EnsureDatabase()))
            ' With a file already at DatabasePath, no message appears and the file is left as
            ' written, even though the source is still broken.
            IO.File.WriteAllText(DatabaseSetup.DatabasePath, "a copy of the user's")
            Assert.Null(MessageOf(Sub() DatabaseSetup.EnsureDatabase()))
            Assert.Equal("a copy of the user's", IO.File.ReadAllText(DatabaseSetup.DatabasePath))
        Finally
            ' Deleted first because File.Move fails when the destination exists. The real source
            ' and folder are restored for the tests that follow.
            IO.File.Delete(source)
            IO.File.Move(kept, source)
            AppSettings.DatabaseFolder = folder
        End Try
    End Sub

    <Fact>
    Public Sub PackingOverALargerFileLeavesJustTheNewArchive()
        StartModules()
        Dim source As String = IO.Path.Combine(AppSettings.DatabaseFolder, "pack.db")
        IO.File.WriteAllText(source, "textbook")
        DatabaseSetup.CompressDatabase(source, source & ".new")
        ' A 4096-byte file is larger than the archive of the 8-byte source. Equal bytes afterwards
        ' show that no old tail remains.
        IO.File.WriteAllBytes(source & ".gz", New Byte(4095) {})
        DatabaseSetup.CompressDatabase(source, source & ".gz")
        Assert.Equal(IO.File.ReadAllBytes(source & ".new"), IO.File.ReadAllBytes(source & ".gz"))
    End Sub
End Class

''' <summary>
''' Marriage days: the lunar month's days whose pillars suit both partners.
''' </summary>
Public Class MarriageTests

    <Fact>
    Public Sub PartnersBranchesAndTheMonthDecideTheDays()
        ComputeDay(2026, 12, 15)
        ' UpdateLunarInfo prepares the pillars of the eleventh lunar month for FindMarriageDays.
        CalendarTables.UpdateLunarInfo(2026, 11)
        Assert.Equal("本月适合结婚的日子如下：" & vbCrLf & "初一 十三 廿四 廿五 ", MarriageCalendar.FindMarriageDays(11, "子", "午"))
        ' 亥 clashes with the 巳 of 初一, 十三 and 廿五 (丁巳, 己巳, 辛巳).
        Assert.Equal("本月适合结婚的日子如下：" & vbCrLf & "廿四 ", MarriageCalendar.FindMarriageDays(11, "亥", "午"))
        ' A month number of 13 gives the no-days message.
        Assert.Equal("本月没有适合结婚的日子。", MarriageCalendar.FindMarriageDays(13, "子", "午"))
        ComputeDay(1885, 4, 15)
        CalendarTables.UpdateLunarInfo(1885, 3)
        Assert.Equal("本月没有适合结婚的日子。", MarriageCalendar.FindMarriageDays(3, "子", "午"))
        ' A 29-day month has no 三十.
        ComputeDay(2025, 8, 5)
        CalendarTables.UpdateLunarInfo(2025, 6)
        Assert.Equal("癸亥", AlmanacRules.LunarMonthPillars(29))
        ' Appending "" turns a Nothing for day 30 into "", which the test expects.
        Assert.Equal("", AlmanacRules.LunarMonthPillars(30) & "")
    End Sub
End Class

''' <summary>
''' The AlmanacTaboos rules on real calendar values.
''' </summary>
Public Class TabooTests

    <Fact>
    Public Sub FuDaysAreTheDaysOfTheBranchInThe28DaysFromTheTerm()
        ' Loads the calendar data that ComputeFuDays reads.
        StartModules()
        ' 夏至 2026 falls on 06-21, a 丙寅 day.
        AlmanacTaboos.ComputeFuDays(2026, "夏至", "未")
        ' Starting from 06-21, the 未 days are 06-26 and 07-08. The next one, 07-20, lies past the
        ' 28 days, so the third name is "".
        Assert.Equal({#6/26/2026#, #7/8/2026#}, AlmanacTaboos.FuDates.Take(2))
        Assert.Equal({"辛未", "癸未", ""}, AlmanacTaboos.FuNames.Take(3))
        AlmanacTaboos.ComputeFuDays(2026, "夏至", "寅")
        ' The term day itself counts when its branch matches, as 06-21 丙寅 does.
        Assert.Equal({#6/21/2026#, #7/3/2026#, #7/15/2026#}, AlmanacTaboos.FuDates.Take(3))
        AlmanacTaboos.ComputeFuDays(2026, "夏至", "子")
        Assert.Equal({#7/1/2026#, #7/13/2026#}, AlmanacTaboos.FuDates.Take(2))
        Assert.Equal({"丙子", "戊子", ""}, AlmanacTaboos.FuNames.Take(3))
    End Sub

    <Fact>
    Public Sub PillarNamesWrapRoundTheSixtyAndUnknownDaysHaveNoHours()
        ' Stepping wraps around the sixty: 癸亥 + 1 gives 甲子, and 甲子 - 1 gives 癸亥.
        Assert.Equal("甲子", AlmanacTaboos.GetSexagenaryName("癸亥", 1))
        Assert.Equal("癸亥", AlmanacTaboos.GetSexagenaryName("甲子", -1))
        Assert.Equal("甲子", AlmanacTaboos.GetSexagenaryName(1984))
        ' A pillar that is not in the sixty gives "".
        Assert.Equal("", AlmanacTaboos.GetHourFortune("甲丑"))
    End Sub

    <Fact>
    Public Sub BirthWarningsHourNotesAndDayPhrasesKeepTheirCycles()
        ' A 未 birth's 六甲旬空 days are 乙酉 and 癸巳, whatever its stem.
        For Each birth As String In {"乙未", "丁未", "己未", "辛未", "癸未"}
            Assert.Equal({True, True, False}, {"乙酉", "癸巳", "癸酉"}.Select(Function(day) AlmanacTaboos.GetWarnings(birth, day).Contains("六甲旬空")))
        Next
        ' 天兵日 hours run 丁亥 丙申 丁巳 丙寅 from the 寅 block on, four blocks at a time.
        Dim hours As String() = {"丁亥", "丙申", "丁巳", "丙寅"}
        For n As Integer = 0 To 11
            ' (n + 2) Mod 12 + 1 runs the indices 3 to 12 and then 1 and 2, and each index expects
            ' hours(n Mod 4).
            Dim branch As String = CalendarTables.BranchNames((n + 2) Mod 12 + 1)
            For Each hour As String In hours
                ' The other arguments are empty or 0, so only the branch and the hour vary.
                Assert.Equal(branch & hour & (hour = hours(n Mod 4)), branch & hour & AlmanacTaboos.GetTabooNotes("", branch, hour, 0, "").Contains("天兵日"))
            Next
        Next
        For n As Integer = 1 To 60
            Dim phrase As String = AlmanacTaboos.GetGanzhiPhrase(AlmanacTaboos.GanzhiNames(n))
            ' The phrase is 的呼, then one or two two-character items joined by 、, then 人.
            Assert.Matches("^的呼..(、..)?人$", phrase)
            ' Substring drops the two-character prefix and the one-character suffix before each
            ' item is checked against the sixty names.
            Assert.All(phrase.Substring(2, phrase.Length - 3).Split("、"c), Sub(pair) Assert.Contains(pair, AlmanacTaboos.GanzhiNames))
        Next
    End Sub
End Class
