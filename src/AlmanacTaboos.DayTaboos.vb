' Builds one string listing the day taboos that apply to a date, from the month branch, the day
' pillar, the lunar day number and the day's mansion. It runs the checks for the month first, then
' the checks that ignore the month. Each match appends its label and a trailing space, so labels
' come out in check order. When nothing matches, the result is an empty string. Nothing is shared
' between calls.
Partial Module AlmanacTaboos


    ''' <summary>
    ''' 吉星凶煞 (第八部分)
    ''' </summary>
    ''' <param name="monthBranch">值月地支</param>
    ''' <param name="dayPillar">生日甲子</param>
    ''' <param name="lunarDay">农历生日</param>
    ''' <param name="mansion">当天二十八宿</param>
    ''' <remarks>包括(正四废,冰消瓦碎,剑削血刃,鲁班跌蹼杀,地柱日,罗天大退,真灭没日)</remarks>
    Public Function GetDayTaboos(ByVal monthBranch As String, ByVal dayPillar As String, ByVal lunarDay As Short, ByVal mansion As String) As String
        ' r_1 takes the second character of the day pillar, its branch, because Mid counts from 1;
        ' for "庚申" it is "申". A pillar shorter than two characters yields an empty branch, so none
        ' of the branch tests match.
        Dim r_1 As String
        Dim r_bz As String
        Dim r As String
        r_1 = Mid(dayPillar, 2, 1)  '生日地支

        ' The result starts empty, so a date with no matches returns "" rather than Nothing.
        r_bz = ""

        ' monthBranch must equal one of the twelve branch characters exactly. With no Case Else,
        ' any other value skips every month check, and only the checks after End Select can add
        ' labels.
        Select Case monthBranch
            Case "寅"
                ' Each case holds independent If lines, so one date can collect several labels.
                ' For monthBranch "寅", dayPillar "庚申" and lunarDay 7, the result is "正四废（忌用）
                ' 冰消瓦碎（俗忌用） ". The branch 申 matches neither 亥 nor 寅.
                If dayPillar = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 7 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "亥" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "寅" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "卯"
                If dayPillar = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 8 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "申" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "巳" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "辰"
                If dayPillar = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 6 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "巳" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "申" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "巳"
                If dayPillar = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 7 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "寅" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "亥" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "午"
                If dayPillar = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 5 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "卯" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                ' In this month, branch 卯 satisfies both of the last two tests, so both labels are
                ' appended one after the other. Months 未, 申, 酉, 戌 and 子 do the same with their own
                ' branch.
                If r_1 = "卯" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "未"
                If dayPillar = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 6 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "午" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "午" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "申"
                If dayPillar = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 4 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "酉" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "酉" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "酉"
                If dayPillar = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 5 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "子" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "子" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "戌"
                If dayPillar = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 3 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "辰" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "辰" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "亥"
                If dayPillar = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 4 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "丑" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "未" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "子"
                If dayPillar = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 2 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "戌" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "戌" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "丑"
                If dayPillar = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If dayPillar = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If lunarDay = 3 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "未" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "丑" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
        End Select

        ' The 地柱日 checks and the two below apply in every month, including an unrecognised
        ' monthBranch.
        If dayPillar = "己巳" Then r_bz = r_bz & "地柱日（忌定磉） "
        If dayPillar = "己亥" Then r_bz = r_bz & "地柱日（忌定磉） "
        ' The test is a list of lunar-day and branch pairs joined by Or. However many pairs hold,
        ' the label is added once. For example, lunarDay 15 with branch 戌 matches and appends
        ' "罗天大退（忌用） ".
        If (lunarDay = 1 And r_1 = "子") Or (lunarDay = 11 And r_1 = "卯") Or (lunarDay = 5 And r_1 = "戌") Or (lunarDay = 15 And r_1 = "戌") Or (lunarDay = 25 And r_1 = "戌") Or (lunarDay = 3 And r_1 = "未") Or (lunarDay = 13 And r_1 = "寅") Or (lunarDay = 7 And r_1 = "卯") Or (lunarDay = 17 And r_1 = "卯") Or (lunarDay = 27 And r_1 = "卯") Or (lunarDay = 5 And r_1 = "午") Or (lunarDay = 17 And r_1 = "丑") Or (lunarDay = 9 And r_1 = "申") Or (lunarDay = 19 And r_1 = "申") Or (lunarDay = 29 And r_1 = "申") Or (lunarDay = 9 And r_1 = "酉") Or (lunarDay = 11 And r_1 = "子") Or (lunarDay = 21 And r_1 = "子") Then r_bz = r_bz & "罗天大退（忌用） "
        ' The mansion must match the single character exactly. For example, lunarDay 23 with
        ' mansion "虚" appends the label, while lunarDay 15 matches with either "亢" or "牛".
        If ((lunarDay = 8 Or lunarDay = 9 Or lunarDay = 23 Or lunarDay = 24) And mansion = "虚") Or (lunarDay = 30 And mansion = "娄") Or (lunarDay = 1 And mansion = "角") Or ((lunarDay = 15 Or lunarDay = 16) And mansion = "亢") Or (lunarDay = 15 And mansion = "牛") Then r_bz = r_bz & "真灭没日（忌用） "

        ' The trailing space after the last label is kept, so callers receive it unchanged.
        r = r_bz
        Return r

    End Function


End Module
