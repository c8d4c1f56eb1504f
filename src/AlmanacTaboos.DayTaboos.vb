Partial Module AlmanacTaboos


    ''' <summary>
    ''' 吉星凶煞 (第八部分)
    ''' </summary>
    ''' <param name="A_0">值月地支</param>
    ''' <param name="A_1">生日甲子</param>
    ''' <param name="A_2">农历生日</param>
    ''' <param name="A_3">当天二十八宿</param>
    ''' <remarks>包括(正四废,冰消瓦碎,剑削血刃,鲁班跌蹼杀,地柱日,罗天大退,真灭没日)</remarks>
    Public Function GetDayTaboos(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As Short, ByVal A_3 As String) As String
        Dim r_1 As String
        Dim r_bz As String
        Dim r As String
        ' The second character is the day's branch, so "庚申" gives "申". A value shorter than two
        ' characters gives an empty string, which matches no branch test.
        r_1 = Mid(A_1, 2, 1)  '生日地支

        ' Starting empty means a day with no sign returns "", not Nothing.
        r_bz = ""

        ' Only the twelve branch names are handled. Any other value skips the month-based signs,
        ' but the checks after End Select still run.
        Select Case A_0
            Case "寅"
                ' Each match appends its label plus a trailing space, so several signs come back
                ' space-separated, ending with a space.
                If A_1 = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 7 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "亥" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "寅" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "卯"
                If A_1 = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 8 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "申" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "巳" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "辰"
                If A_1 = "庚申" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "辛酉" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 6 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "巳" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "申" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "巳"
                If A_1 = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 7 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "寅" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "亥" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "午"
                If A_1 = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 5 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "卯" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "卯" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "未"
                If A_1 = "壬子" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "癸亥" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 6 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "午" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "午" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "申"
                If A_1 = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 4 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "酉" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "酉" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "酉"
                If A_1 = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 5 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "子" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "子" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "戌"
                If A_1 = "甲寅" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "乙卯" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 3 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "辰" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "辰" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "亥"
                If A_1 = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 4 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "丑" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "未" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "子"
                If A_1 = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 2 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "戌" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "戌" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
            Case "丑"
                If A_1 = "丙午" Then r_bz = r_bz & "正四废（忌用） "
                If A_1 = "丁巳" Then r_bz = r_bz & "正四废（忌用） "
                If A_2 = 3 Then r_bz = r_bz & "冰消瓦碎（俗忌用） "
                If r_1 = "未" Then r_bz = r_bz & "剑削血刃（忌发槌） "
                If r_1 = "丑" Then r_bz = r_bz & "鲁班跌蹼杀（忌发槌） "
        End Select

        ' These checks do not depend on the month branch and apply in every month.
        If A_1 = "己巳" Then r_bz = r_bz & "地柱日（忌定磉） "
        If A_1 = "己亥" Then r_bz = r_bz & "地柱日（忌定磉） "
        ' Each pair is a lunar day with the day's branch. The same day can match several branches:
        ' day 5 matches on 戌 or 午.
        If (A_2 = 1 And r_1 = "子") Or (A_2 = 11 And r_1 = "卯") Or (A_2 = 5 And r_1 = "戌") Or (A_2 = 15 And r_1 = "戌") Or (A_2 = 25 And r_1 = "戌") Or (A_2 = 3 And r_1 = "未") Or (A_2 = 13 And r_1 = "寅") Or (A_2 = 7 And r_1 = "卯") Or (A_2 = 17 And r_1 = "卯") Or (A_2 = 27 And r_1 = "卯") Or (A_2 = 5 And r_1 = "午") Or (A_2 = 17 And r_1 = "丑") Or (A_2 = 9 And r_1 = "申") Or (A_2 = 19 And r_1 = "申") Or (A_2 = 29 And r_1 = "申") Or (A_2 = 9 And r_1 = "酉") Or (A_2 = 11 And r_1 = "子") Or (A_2 = 21 And r_1 = "子") Then r_bz = r_bz & "罗天大退（忌用） "
        ' The mansion must equal the single-character name exactly. Day 15 matches with either 亢
        ' or 牛.
        If ((A_2 = 8 Or A_2 = 9 Or A_2 = 23 Or A_2 = 24) And A_3 = "虚") Or (A_2 = 30 And A_3 = "娄") Or (A_2 = 1 And A_3 = "角") Or ((A_2 = 15 Or A_2 = 16) And A_3 = "亢") Or (A_2 = 15 And A_3 = "牛") Then r_bz = r_bz & "真灭没日（忌用） "

        ' Labels appear in the order of the checks, with the month-based signs first.
        r = r_bz
        Return r

    End Function


End Module
