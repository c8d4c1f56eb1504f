Module LunarCalendar
    Public StatusText As String
    Public FirstCounter As Short
    Public LunarDay As Short
    ''' <summary>
    ''' Declares the upper bound, so 2150 lines, indexed 0 to 2149.
    ''' </summary>
    Public DataLines(2149) As String
    ''' <summary>
    ''' Likewise 14 values, indexed 0 to 13.
    ''' </summary>
    Public DataValues(13) As Short
End Module
