Partial Module AlmanacTaboos
    Public TermDates(50) As Date
    Public TermNames(50) As String
    Public BaseDate As Date
    Public SexagenaryDay As String

    Public FuDates(4) As Date
    Public FuNames(4) As String

    Public Sub ComputeFuDays(ByVal year As Integer, ByVal termName As String, ByVal stem As String)
        Dim H As Short

        For H = 0 To 3
            FuDates(H) = New Date(599266080000000000)
            FuNames(H) = ""
        Next H

        ' The steps below read BaseDate and SexagenaryDay, so both must describe the term day once
        ' this call returns.
        FindTermDay(year, termName)

        Dim baseStem As Short
        Dim offset As Short

        ' Mid is 1-based, so this takes the second character of the day's name.
        baseStem = StemIndex(Mid(SexagenaryDay, 2, 1))
        offset = StemIndex(stem)


        offset = offset - baseStem

        If offset >= 0 Then

            FuDates(0) = DateAdd(DateInterval.Day, offset, BaseDate)
            FuDates(1) = DateAdd(DateInterval.Day, offset + 12, BaseDate)

            ' One subtraction wraps sums up to 120, and 60 itself is kept. For example, index 55
            ' plus offset 8 gives 63, which becomes 3.
            H = GanzhiIndex(SexagenaryDay) + offset
            If H > 60 Then H = H - 60
            FuNames(0) = GanzhiNames(H)

            H = GanzhiIndex(SexagenaryDay) + offset + 12
            If H > 60 Then H = H - 60
            FuNames(1) = GanzhiNames(H)

            ' Otherwise slot 2 keeps the reset date and an empty name.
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

            If offset < -8 Then
                FuDates(2) = DateAdd(DateInterval.Day, offset + 36, BaseDate)

                H = GanzhiIndex(SexagenaryDay) + offset + 36
                If H > 60 Then H = H - 60
                FuNames(2) = GanzhiNames(H)
            End If

        End If

    End Sub

End Module
