' Decides whether a day suits marriage by checking its month number and stem-branch day name
' against a fixed per-month table, and on a match appends the 嫁娶 tag to the Activities text shared
' across the AlmanacRules module.
Partial Module AlmanacRules
    ''' <summary>
    ''' Both arguments are passed ByRef but only read, so the caller's variables stay unchanged. A
    ''' month outside 1 to 12 matches no branch and leaves Activities as it was.
    ''' </summary>
    Public Sub AppendMarriageAuspice(ByRef month As Short, ByRef dayGanZhi As String)
        ' A day qualifies only under the month it is listed for: month 1 with 庚午 matches, but
        ' month 2 with 庚午 does not, because the month 2 list holds only 乙丑, 辛未, 戊寅, 己丑, 甲辰, 丁丑 and
        ' 癸未. Matching is exact string equality, so padding or any other form of the name fails.
        ' And and Or do not short-circuit, so every comparison runs, which does not change the
        ' result.
        If (month = 1 And (dayGanZhi = "庚午" Or dayGanZhi = "辛未" Or dayGanZhi = "丙子" Or dayGanZhi = "壬午" Or dayGanZhi = "辛卯" Or dayGanZhi = "甲午" Or dayGanZhi = "壬子" Or dayGanZhi = "丙辰" Or dayGanZhi = "戊午" Or dayGanZhi = "丙午" Or dayGanZhi = "壬辰")) _
            Or (month = 2 And (dayGanZhi = "乙丑" Or dayGanZhi = "辛未" Or dayGanZhi = "戊寅" Or dayGanZhi = "己丑" Or dayGanZhi = "甲辰" Or dayGanZhi = "丁丑" Or dayGanZhi = "癸未")) _
            Or (month = 3 And (dayGanZhi = "丙子" Or dayGanZhi = "丁丑" Or dayGanZhi = "戊寅" Or dayGanZhi = "壬午" Or dayGanZhi = "乙酉" Or dayGanZhi = "戊子" Or dayGanZhi = "丁酉" Or dayGanZhi = "庚子" Or dayGanZhi = "壬寅" Or dayGanZhi = "壬子" Or dayGanZhi = "丁巳")) _
            Or (month = 4 And (dayGanZhi = "乙丑" Or dayGanZhi = "丙寅" Or dayGanZhi = "甲午" Or dayGanZhi = "丁丑" Or dayGanZhi = "辛巳" Or dayGanZhi = "庚寅" Or dayGanZhi = "辛卯" Or dayGanZhi = "丙辰" Or dayGanZhi = "戊戌" Or dayGanZhi = "庚子" Or dayGanZhi = "辛丑" Or dayGanZhi = "乙巳" Or dayGanZhi = "庚戌" Or dayGanZhi = "乙卯")) _
            Or (month = 5 And (dayGanZhi = "丙寅" Or dayGanZhi = "戊辰" Or dayGanZhi = "辛未" Or dayGanZhi = "甲戌" Or dayGanZhi = "戊寅" Or dayGanZhi = "癸未" Or dayGanZhi = "庚辰" Or dayGanZhi = "丙戌" Or dayGanZhi = "壬辰" Or dayGanZhi = "庚寅" Or dayGanZhi = "戊戌" Or dayGanZhi = "壬寅" Or dayGanZhi = "丁未" Or dayGanZhi = "庚戌" Or dayGanZhi = "丙辰" Or dayGanZhi = "乙未" Or dayGanZhi = "壬戌")) _
            Or (month = 6 And (dayGanZhi = "丙寅" Or dayGanZhi = "辛未" Or dayGanZhi = "戊寅" Or dayGanZhi = "己卯" Or dayGanZhi = "庚寅" Or dayGanZhi = "壬寅" Or dayGanZhi = "甲辰" Or dayGanZhi = "甲寅" Or dayGanZhi = "乙卯")) _
            Or (month = 7 And (dayGanZhi = "甲子" Or dayGanZhi = "丁卯" Or dayGanZhi = "己巳" Or dayGanZhi = "丙子" Or dayGanZhi = "丁丑" Or dayGanZhi = "壬午" Or dayGanZhi = "戊子" Or dayGanZhi = "癸巳" Or dayGanZhi = "戊戌" Or dayGanZhi = "乙巳" Or dayGanZhi = "癸卯" Or dayGanZhi = "壬子" Or dayGanZhi = "戊午" Or dayGanZhi = "壬戌" Or dayGanZhi = "丁巳")) _
            Or (month = 8 And (dayGanZhi = "乙丑" Or dayGanZhi = "己巳" Or dayGanZhi = "辛未" Or dayGanZhi = "己丑" Or dayGanZhi = "辛巳" Or dayGanZhi = "癸未" Or dayGanZhi = "丙戌" Or dayGanZhi = "丙辰" Or dayGanZhi = "癸巳" Or dayGanZhi = "乙未" Or dayGanZhi = "甲辰" Or dayGanZhi = "乙巳" Or dayGanZhi = "庚戌" Or dayGanZhi = "丁巳")) _
            Or (month = 9 And (dayGanZhi = "庚午" Or dayGanZhi = "丙子" Or dayGanZhi = "戊寅" Or dayGanZhi = "己卯" Or dayGanZhi = "辛巳" Or dayGanZhi = "壬午" Or dayGanZhi = "丙戌" Or dayGanZhi = "辛卯" Or dayGanZhi = "癸巳" Or dayGanZhi = "甲午" Or dayGanZhi = "癸卯" Or dayGanZhi = "丙午" Or dayGanZhi = "戊午")) _
            Or (month = 10 And (dayGanZhi = "丙寅" Or dayGanZhi = "丁卯" Or dayGanZhi = "庚午" Or dayGanZhi = "戊寅" Or dayGanZhi = "己卯" Or dayGanZhi = "庚辰" Or dayGanZhi = "庚寅" Or dayGanZhi = "辛卯" Or dayGanZhi = "甲午" Or dayGanZhi = "庚子" Or dayGanZhi = "壬寅" Or dayGanZhi = "癸卯" Or dayGanZhi = "甲辰" Or dayGanZhi = "乙卯")) _
            Or (month = 11 And (dayGanZhi = "乙丑" Or dayGanZhi = "戊辰" Or dayGanZhi = "甲戌" Or dayGanZhi = "庚辰" Or dayGanZhi = "丁丑" Or dayGanZhi = "己丑" Or dayGanZhi = "庚寅" Or dayGanZhi = "壬辰" Or dayGanZhi = "辛丑" Or dayGanZhi = "壬寅" Or dayGanZhi = "甲辰" Or dayGanZhi = "癸丑" Or dayGanZhi = "丙辰")) _
            Or (month = 12 And (dayGanZhi = "丙寅" Or dayGanZhi = "己巳" Or dayGanZhi = "庚寅" Or dayGanZhi = "乙巳" Or dayGanZhi = "甲寅" Or dayGanZhi = "乙卯" Or dayGanZhi = "庚辰" Or dayGanZhi = "戊寅")) _
        Then
            ' The trailing space separates this tag from the next one appended. Nothing checks for
            ' an existing 嫁娶, so a second call for the same day adds it again.
            Activities &= "嫁娶 "
        End If
    End Sub

End Module
