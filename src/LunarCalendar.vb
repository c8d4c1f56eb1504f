Module LunarCalendar
    Public DataTermName As String
    Public MonthMidTermDay As Short
    Public FormattedLunarDay As Short
    ''' <summary>
    ''' Declares the upper bound, so 2150 lines, indexed 0 to 2149.
    ''' </summary>
    Public DataLines(2149) As String
    ''' <summary>
    ''' Likewise 14 values, indexed 0 to 13.
    ''' </summary>
    Public DataValues(13) As Short
    ''' <summary>
    ''' Fills DataLines(1 to 2149) from LunarData.txt and AlmanacRules.EclipseDates (286 slots, the
    ''' dates of the lunar eclipses from 1882 to 2061, Beijing time) from EclipseDates.txt, both
    ''' beside the program.
    ''' </summary>
    Public Sub LoadCalendarData()
        Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, "LunarData.txt"))
        Array.Copy(lines, 0, DataLines, 1, lines.Length)
        ReDim AlmanacRules.EclipseDates(285)
        lines = IO.File.ReadAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, "EclipseDates.txt"))
        For k As Short = 0 To lines.Length - 1
            AlmanacRules.EclipseDates(k) = Date.Parse(lines(k), Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub
End Module
