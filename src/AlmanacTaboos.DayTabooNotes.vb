' Collects the taboo labels that apply to one day into a single space-separated string. The A_1
' character selects one of twelve rule blocks. Inside that block, separate If tests compare I (the
' second character of A_2), H (its first character), the second character of A_0 and the number
' A_3 against fixed characters and values, and each hit appends its label. After the block, four
' more tests that ignore A_1 run on every call. No state is kept between calls, and labels appear
' in the order the tests are written.
Partial Module AlmanacTaboos

    ''' <summary>
    ''' A_0 and A_2 are read as two-character strings. A_1 is a single character that picks the rule
    ''' block, A_3 is a number that the rules compare against values from 1 to 30, and A_4 is
    ''' compared against single characters. The function returns every matching label in check
    ''' order, each followed by one space, or an empty string when nothing matches. No argument is
    ''' modified.
    ''' </summary>
    Function GetDayTabooNotes(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As Short, ByVal A_4 As String) As String
        Dim M日支, M日, I, H As String
        I = Mid(A_2, 2, 1)
        H = Mid(A_2, 1, 1)
        ' The result is built up with &= and never reassigned, so one day can collect several
        ' labels and none is lost.
        Dim O凶暗会尅害 As String = ""
        Dim M_月支 As String = ""
        ' M日支 (the second character of A_0) drives only the 正八座 and 地空 rules. Those rules compare
        ' it rather than I, so A_0 and A_2 play separate roles.
        M日支 = Mid(A_0, 2, 1)
        M日 = Mid(A_0, 1, 1)
        M_月支 = A_1
        ' Each Case holds the same ten rules in the same order: 月破, 月建, 三丧, 八座, 重丧, 开日 and four
        ' tiger labels. These are followed by one 正八座 rule and eight 地空 rules. An A_1 outside the
        ' twelve listed characters matches no Case, and then only the checks after End Select can
        ' add text.
        Select Case M_月支
            Case "寅"  '正月寅，亥酉辰子
                ' In every Case the 月破 character sits six places after A_1 in the order the Cases
                ' use. Here 寅 pairs with 申, and under Case 申 the pair is reversed.
                If I = "申" Then O凶暗会尅害 &= "月破（修添俱凶） " '冲月建是月破
                If I = "寅" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "辰" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "亥" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "甲" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "子" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "卯" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "巳" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "午" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "戌" Then O凶暗会尅害 &= "建星虎（炉火制） "
                ' Both the second character of A_0 and the whole A_2 pair must match, so 正八座 fires
                ' for just one combination per Case.
                If M日支 = "子" And A_2 = "癸酉" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                ' The 地空 rules test A_3 by its remainder modulo 8. Under 寅 the remainders are: 子
                ' 1, 丑寅 0, 卯 7, 辰巳 6, 午 5, 未申 4, 酉 3, 戌亥 2. Each list is that remainder plus
                ' multiples of 8 up to 30; remainder 0 gives 8, 16, 24. Each later Case lowers
                ' every remainder by one. Example: with A_1 寅, A_0 ending in 卯 and A_3 = 15, 15
                ' mod 8 = 7, which matches the 7, 15, 23 rule.
                If M日支 = "子" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                ' The eight day-character groups cover all twelve characters with no overlap, so
                ' one call appends at most one 地空.
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' Case 卯 keeps the 寅 layout with its own characters. Its 地空 remainders are those of 寅
            ' lowered by one, so 子 now takes 8, 16, 24.
            Case "卯"
                If I = "酉" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "卯" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "辰" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "子" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "乙" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "丑" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "子" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "辰" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "申" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "亥" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "丑" And A_2 = "甲戌" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' Here the 月建 and 三丧 rules both test 辰, so I = 辰 appends both labels in that order.
            ' Cases 未, 戌 and 丑 have the same overlap for their own character.
            Case "辰"
                If I = "戌" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "辰" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "辰" Then O凶暗会尅害 &= "三丧（修添俱凶） " '辰戌丑未三丧
                If I = "丑" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "戊" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "寅" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "酉" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "卯" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "戌" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "子" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "寅" And A_2 = "丁亥" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            Case "巳"
                If I = "亥" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "巳" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "未" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "寅" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "丙" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "卯" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "午" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "寅" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "子" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "丑" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "卯" And A_2 = "甲子" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' Several rules here share a character, because the checks are separate Ifs and not an
            ' ElseIf chain. I = 卯 appends 八座 and then 游山虎. I = 寅 appends both 黑道虎 and 建星虎.
            Case "午"
                If I = "子" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "午" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "未" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "卯" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "丁" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "辰" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "卯" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "丑" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "寅" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "寅" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "辰" And A_2 = "乙丑" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' I = 子 appends both 游山虎 and 地中虎. I = 辰 appends both 八座 and 黑道虎.
            Case "未"
                If I = "丑" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "未" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "未" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "辰" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "己" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "巳" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "子" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "子" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "辰" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "卯" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "巳" And A_2 = "甲寅" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            Case "申"
                If I = "寅" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "申" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "戌" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "巳" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "庚" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "午" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "酉" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "亥" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "午" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "辰" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "午" And A_2 = "丁卯" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            Case "酉"
                If I = "卯" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "酉" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "戌" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "午" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "辛" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "未" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "午" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "戌" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "申" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "巳" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "未" And A_2 = "甲辰" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' Case 戌 comes eight Cases after 寅 and repeats its 地空 remainders exactly. Its
            ' single-character rules use their own characters.
            Case "戌"
                If I = "辰" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "戌" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "戌" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "未" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "戊" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "申" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "卯" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "酉" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "戌" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "午" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "申" And A_2 = "己巳" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            Case "亥"
                If I = "巳" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "亥" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "丑" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "申" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "壬" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "酉" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "子" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "申" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "子" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "未" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "酉" And A_2 = "甲午" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            Case "子"
                If I = "午" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "子" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "丑" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "酉" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "癸" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "戌" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "酉" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "未" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "寅" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "申" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "戌" And A_2 = "丁未" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
            ' I = 丑 appends both 月建 and 三丧. I = 午 appends both 游山虎 and 地中虎.
            Case "丑"
                If I = "未" Then O凶暗会尅害 &= "月破（忌用） " '忌用，冲月建是月破
                If I = "丑" Then O凶暗会尅害 &= "月建（修忌添吉） "
                If I = "丑" Then O凶暗会尅害 &= "三丧（修添俱凶） "
                If I = "戌" Then O凶暗会尅害 &= "八座（修添俱凶） "
                If H = "己" Then O凶暗会尅害 &= "重丧（修添俱凶） "
                If I = "亥" Then O凶暗会尅害 &= "开日（添凶修吉） "
                If I = "午" Then O凶暗会尅害 &= "游山虎（炉火制） "
                If I = "午" Then O凶暗会尅害 &= "地中虎（炉火制） "
                If I = "辰" Then O凶暗会尅害 &= "黑道虎（炉火制） "
                If I = "酉" Then O凶暗会尅害 &= "建星虎（炉火制） "
                If M日支 = "亥" And A_2 = "甲申" Then O凶暗会尅害 &= "正八座（大忌） " '四大专门在末尾
                If M日支 = "子" And (A_3 = 6 Or A_3 = 14 Or A_3 = 22 Or A_3 = 30) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "丑" Or M日支 = "寅") And (A_3 = 5 Or A_3 = 13 Or A_3 = 21 Or A_3 = 29) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "卯" And (A_3 = 4 Or A_3 = 12 Or A_3 = 20 Or A_3 = 28) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "辰" Or M日支 = "巳") And (A_3 = 3 Or A_3 = 11 Or A_3 = 19 Or A_3 = 27) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "午" And (A_3 = 2 Or A_3 = 10 Or A_3 = 18 Or A_3 = 26) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "未" Or M日支 = "申") And (A_3 = 1 Or A_3 = 9 Or A_3 = 17 Or A_3 = 25) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If M日支 = "酉" And (A_3 = 8 Or A_3 = 16 Or A_3 = 24) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
                If (M日支 = "戌" Or M日支 = "亥") And (A_3 = 7 Or A_3 = 15 Or A_3 = 23) Then O凶暗会尅害 &= "地空 " '四大专门在末尾
        End Select
        If I = "巳" Or I = "亥" Then O凶暗会尅害 &= "重日（修添俱凶） "
        ' 横天朱雀 depends on A_3 alone, so A_3 = 17 appends it whatever the other arguments are.
        If A_3 = 17 Then O凶暗会尅害 &= "横天朱雀（添凶修吉） "
        ' This compares the whole A_2 pair against five fixed pairs. 甲午 and 丁未 are also the 正八座
        ' pairs under Cases 亥 and 子, so such a day can carry both labels.
        If A_2 = "甲午" Or A_2 = "乙未" Or A_2 = "庚午" Or A_2 = "丁未" Or A_2 = "戊申" Then O凶暗会尅害 &= "食虎骨（炉火制） " '九空亦论食虎骨，不是食虎骨只是九空，地空亦论不是。
        ' VB's And binds tighter than Or, so the condition is five alternatives, each pairing A_3
        ' values with one A_4 character: 8, 9, 23, 24 with 虚; 30 with 娄; 1 with 角; 15, 16 with 亢;
        ' 15 with 牛. For example, A_3 = 9 with A_4 = 虚 appends the label, but A_3 = 9 with A_4 = 角
        ' does not. A new term added without parentheses would join this grouping.
        If (A_3 = 8 Or A_3 = 9 Or A_3 = 23 Or A_3 = 24) And A_4 = "虚" Or A_3 = 30 And A_4 = "娄" Or A_3 = 1 And A_4 = "角" Or (A_3 = 15 Or A_3 = 16) And A_4 = "亢" Or A_3 = 15 And A_4 = "牛" Then O凶暗会尅害 &= "真灭没日（忌用） " '星类凶神在末尾
        ' Every label carries its own trailing space, so a non-empty result ends in a space.
        ' Callers see the labels in the order the checks ran.
        Return O凶暗会尅害
    End Function

End Module
