' Maps a day's text plus an offset, or a year, onto a 1-to-60 position and returns that entry of
' GanzhiNames.
Partial Module AlmanacTaboos
    Function GetSexagenaryName(ByVal dayText As String, ByVal offset As Short) As String
        ' Adding 3600, a multiple of 60, keeps the sum non-negative for negative offsets without
        ' changing the Mod 60 result.
        Dim n As Short = (GanzhiIndex(dayText) + offset + 3600) Mod 60
        ' GanzhiNames is indexed 1 to 60.
        If n = 0 Then n = 60
        GetSexagenaryName = GanzhiNames(n)
    End Function

    Function GetSexagenaryName(ByVal year As Short) As String
        ' For example, 1924 gives 1, and 1983 gives 0, which becomes 60.
        Dim n As Short = (year - 1923 + 3600) Mod 60
        If n = 0 Then n = 60
        GetSexagenaryName = GanzhiNames(n)
    End Function
End Module
