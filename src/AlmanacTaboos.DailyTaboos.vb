' Builds a space-separated text of almanac day labels for one day by testing a stem-branch string,
' a day number and a lunar mansion name against fixed tables. One function does all the work. It
' splits 日干支 into its first and second characters. It then runs a block chosen by 日柱, a set of
' checks that apply to every day, and finally a 火星日 block chosen by the group 日柱 belongs to. Each
' matching test appends a label with a trailing space, so the order of the tests is the order of
' the output. Only locals are used, so no state is kept between calls.
Partial Module AlmanacTaboos
    ''' <summary>
    ''' Returns the labels as one String built in three passes. The first pass is the block selected
    ''' by 日柱. The second runs whatever 日柱 is: 百忌日 when the second character of 日干支 is 寅, 彭祖忌 when
    ''' its first is 丙 or 丁, 折灶 and 修灶 on fixed 日值 values, 太微宫 and 灶君死 on whole 日干支 values, and 真灭没日
    ''' only when a 日值 value and the 二十八宿 name match together, such as 日值 30 with 娄. The third is
    ''' the 火星日 block by 日柱 group. All comparisons are whole-string equality, so a value with extra
    ''' spaces matches nothing.
    ''' </summary>
    Function GetDailyTaboos(ByVal 年柱 As String, ByVal 日柱 As String, ByVal 日干支 As String, ByVal 日值 As Short, ByVal 二十八宿 As String) As String
        '  年干、年支、日干支、日值
        Dim str月支 As String = Mid$(日干支, 2, 1)
        ' str月支 above is the second character of 日干支 and str月干 is the first, so both come from the
        ' day string. Mid$ returns an empty string when the start position is past the end, so a
        ' 日干支 shorter than two characters leaves str月支 empty. In that case none of the branch
        ' tests below can fire.
        Dim str月干 As String = Mid$(日干支, 1, 1)
        ' Accumulates the result. Every match appends a label followed by one space, so a
        ' non-empty result always ends with a space, and a day that matches nothing returns the
        ' empty string. The tests are plain If statements rather than ElseIf, so one value can add
        ' several labels in the order the tests run.
        Dim 亁坤 As String = ""
        Dim str年支 As String = Mid$(年柱, 2, 1)
        Dim str年干 As String = Mid$(年柱, 1, 1)
        ' 日柱 is compared as a whole string with single branch characters, so it must be exactly
        ' one character to enter a case. There is no Case Else, so any other value skips this
        ' whole block and the result comes only from the later checks.
        Select Case 日柱
            ' Example: 日柱 寅, 日干支 庚申, 日值 7. str月支 is 申, which gives 月破 and then 风火; 日值 7 adds 冰消瓦碎,
            ' and 庚申 adds 正四废. After this Select, 日值 7 also adds 修灶凶日. 庚申 is not in the 寅 group's
            ' 火星日 list, so the result is those five labels in that order, each followed by a
            ' space.
            Case "寅"
                '月破 月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历七月建日
                If 日值 = 7 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（庚申 辛酉）
                If 日干支 = "庚申" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                ' At most one of the two tests can match. The 寅, 卯 and 辰 cases share the 庚申/辛酉
                ' pair. The cases 巳 to 未 use 壬子/癸亥, 申 to 戌 use 甲寅/乙卯, and 亥 to 丑 use 丙午/丁巳.
                If 日干支 = "辛酉" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（丁卯）
                If 日干支 = "丁卯" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' In every case the twelve tests from 赤眼 to 进口 each use a different branch, so exactly
            ' one of them fires whenever str月支 is a branch character. Each pair of cases shares a
            ' starting branch: 寅 and 卯 start at 寅, 辰 and 巳 at 辰, and so on in steps of two. The
            ' tests earlier in a case can repeat a branch; here 酉 adds 月破, 天火 and later 疮毒.
            Case "卯"
                '月破 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历八月建日
                If 日值 = 8 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（庚申 辛酉）
                If 日干支 = "庚申" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "辛酉" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（甲子）
                If 日干支 = "甲子" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' The 冰消瓦碎 test looks at 日值 alone, and its value differs by case: 7 for 寅 and 巳, 8 for
            ' 卯, 6 for 辰 and 未, 5 for 午, 4 for 申, 酉 and 亥, 3 for 戌 and 丑, and 2 for 子. Each case
            ' holds its own value, so changing one affects only that case.
            Case "辰"
                '月破 月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历九月建日
                If 日值 = 6 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（庚申 辛酉）
                If 日干支 = "庚申" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "辛酉" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（癸酉）
                If 日干支 = "癸酉" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' The 赤眼 to 进口 run here starts at 辰, as in the 辰 case, so 巳 as str月支 adds 受死 and then
            ' 招瘟.
            Case "巳"
                '月破 月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历十月建日
                If 日值 = 7 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（壬子 癸亥）
                If 日干支 = "壬子" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                ' A 壬子 matched here also gets 灶君死 from the common checks after the Select, so it
                ' yields two labels from two separate places.
                If 日干支 = "癸亥" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（庚午）
                If 日干支 = "庚午" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' In this case 子 adds four labels from one character: 月破, 受死, 天火 and later 风火.
            Case "午"
                '月破 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历十一月建日
                If 日值 = 5 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（壬子 癸亥）
                If 日干支 = "壬子" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "癸亥" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（丁卯）
                If 日干支 = "丁卯" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' The 未 case reuses the 午 case's 赤眼 to 进口 order and its 正四废 pair. It differs in the
            ' earlier tests, in the 冰消瓦碎 value 6, and in 正绝烟 on 甲子.
            Case "未"
                '月破 月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阴历十二月建日
                If 日值 = 6 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（壬子 癸亥）
                If 日干支 = "壬子" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "癸亥" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（甲子）
                If 日干支 = "甲子" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' 正绝烟 cycles through 丁卯, 甲子, 癸酉 and 庚午 for the cases 寅, 卯, 辰 and 巳, then repeats every
            ' four cases. So 申 takes 癸酉, like 辰 and 子.
            Case "申"
                '月破 月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历一月建日
                If 日值 = 4 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（甲寅 乙卯）
                If 日干支 = "甲寅" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                ' For 申, 酉 and 戌 the pair is 甲寅/乙卯. No check after the Select tests either value,
                ' so these add only 正四废.
                If 日干支 = "乙卯" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（癸酉）
                If 日干支 = "癸酉" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' Here 申 adds three labels in a row: 天瘟, 游祸日 and 赤眼.
            Case "酉"
                '月破 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历二月建日
                If 日值 = 4 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（甲寅 乙卯）
                If 日干支 = "甲寅" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "乙卯" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（庚午）
                If 日干支 = "庚午" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' In the 戌 case 子 adds 天火, 天狗日 and 疾病, and 巳 adds 天瘟, 游祸日 and 疮毒, each set in that
            ' order.
            Case "戌"
                '月破 月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历三月建日
                If 日值 = 3 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                ' N正四废（忌勿用）（甲寅 乙卯）
                If 日干支 = "甲寅" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "乙卯" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（丁卯）
                If 日干支 = "丁卯" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' 亥 uses 日值 4 for 冰消瓦碎, the same value as 申 and 酉.
            Case "亥"
                '月破 月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历四月建日
                If 日值 = 4 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                ' N正四废（忌勿用）（丙午 丁巳）
                If 日干支 = "丙午" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                ' In the 亥 and 子 cases 丁巳 adds only 正四废. In the 丑 case it also matches the 辰/未/戌/丑
                ' 火星日 list below and adds a second label.
                If 日干支 = "丁巳" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（甲子）
                If 日干支 = "甲子" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            ' Example: 日柱 子, 日干支 癸酉, 日值 10. str月支 is 酉, which gives 富贵, and 癸酉 adds 正绝烟. No common
            ' check fires for 日值 10. The 卯/午/酉/子 火星日 list then matches 癸酉 again, so the result is
            ' 富贵, 正绝烟 and 火星日, each followed by a space.
            Case "子"
                '月破 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历五月建日
                If 日值 = 2 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（丙午 丁巳）
                If 日干支 = "丙午" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                If 日干支 = "丁巳" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（癸酉）
                If 日干支 = "癸酉" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
            Case "丑"
                '月破 月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "月破（忌用） "
                '受死 月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "受死（忌用） "
                '天火 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "天火（忌用） "
                ' 月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "天瘟（吉可用） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "天狗日（忌祀灶） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "游祸日（忌祀灶） "
                '月支＝子
                If str月支 = "子" Then 亁坤 = 亁坤 & "赤眼（吉用） "
                '月支＝丑
                If str月支 = "丑" Then 亁坤 = 亁坤 & "招瘟（凶忌） "
                '月支＝寅
                If str月支 = "寅" Then 亁坤 = 亁坤 & "疾病（凶忌） "
                '月支＝卯
                If str月支 = "卯" Then 亁坤 = 亁坤 & "钱财（吉用） "
                '月支＝辰
                If str月支 = "辰" Then 亁坤 = 亁坤 & "狐狸（凶忌） "
                '月支＝巳
                If str月支 = "巳" Then 亁坤 = 亁坤 & "牢狱（权用） "
                '月支＝午
                If str月支 = "午" Then 亁坤 = 亁坤 & "风火（凶忌） "
                '月支＝未
                If str月支 = "未" Then 亁坤 = 亁坤 & "疮毒（凶忌） "
                '月支＝申
                If str月支 = "申" Then 亁坤 = 亁坤 & "田蚕（吉用） "
                '月支＝酉
                If str月支 = "酉" Then 亁坤 = 亁坤 & "富贵（吉用） "
                '月支＝戌
                If str月支 = "戌" Then 亁坤 = 亁坤 & "招客（权用） "
                ' 进口（吉用） 月支＝亥
                If str月支 = "亥" Then 亁坤 = 亁坤 & "进口（吉用） "
                ' 冰消瓦碎（俗忌用） 阳历六月建日
                If 日值 = 3 Then 亁坤 = 亁坤 & "冰消瓦碎（俗忌用） "
                'N正四废（忌勿用）（丙午 丁巳）
                If 日干支 = "丙午" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                ' This is the last test tied to a single 日柱 value. Everything up to the next
                ' Select runs on every call.
                If 日干支 = "丁巳" Then 亁坤 = 亁坤 & "正四废（忌勿用） "
                'N正绝烟（俗忌用）（庚午）
                If 日干支 = "庚午" Then 亁坤 = 亁坤 & "正绝烟（俗忌用） "
        End Select
        '百忌日（忌祀灶）
        If str月支 = "寅" Then 亁坤 = 亁坤 & "百忌日（忌祀灶） "
        '彭祖忌（俗忌用）
        If str月干 = "丙" Or str月干 = "丁" Then 亁坤 = 亁坤 & "彭祖忌（俗忌用） "
        '  折灶凶日（俗忌用） 丙（丁）子寅（已）辛（庚）
        If 日值 = 8 Or 日值 = 16 Or 日值 = 17 Then 亁坤 = 亁坤 & "折灶凶日（俗忌用） "
        '  修灶凶日（俗忌用） 亥申（巳寅）未辰
        If 日值 = 7 Or 日值 = 15 Or 日值 = 27 Then 亁坤 = 亁坤 & "修灶凶日（俗忌用） "
        '太微宫（忌勿用）（戊戌 己亥 庚子 辛丑 壬寅）
        If 日干支 = "戊戌" Or 日干支 = "己亥" Or 日干支 = "庚子" Or 日干支 = "辛丑" Or 日干支 = "壬寅" Then 亁坤 = 亁坤 & "太微宫（忌勿用） "
        '灶君死（忌勿用） 壬子
        If 日干支 = "壬子" Then 亁坤 = 亁坤 & "灶君死（忌勿用） "
        '  真灭没日（忌用） 春(8,9,23,24,虚)虚，夏(30,娄)娄，秋（1,角）角，冬（15,16,亢）亢、（15,牛）牛
        If ((日值 = 8 Or 日值 = 9 Or 日值 = 23 Or 日值 = 24) And 二十八宿 = "虚") Or (日值 = 30 And 二十八宿 = "娄") Or (日值 = 1 And 二十八宿 = "角") Or ((日值 = 15 Or 日值 = 16) And 二十八宿 = "亢") Or (日值 = 15 And 二十八宿 = "牛") Then 亁坤 = 亁坤 & "真灭没日（忌用） "
        ' This is the second pass on 日柱, this time by groups of four branches, each with its own
        ' list of 日干支 values for 火星日. As in the first Select, a 日柱 that is not a single branch
        ' character falls through with nothing added.
        Select Case 日柱
            ' This group lists seven values. Each test compares against a different full string,
            ' so at most one 火星日 label is added per call.
            Case "寅", "巳", "申", "亥"
                '火星日（忌用）月支＝ 寅，巳，申，亥（乙丑，甲戌，癸未，壬辰，辛丑，庚戌，己未）
                If 日干支 = "乙丑" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "甲戌" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "癸未" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "壬辰" Then 亁坤 = 亁坤 & "火星日（忌用） "
                ' 辛丑 is also in the 太微宫 list, so with 日柱 in this group it yields both 太微宫 and 火星日.
                If 日干支 = "辛丑" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "庚戌" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "己未" Then 亁坤 = 亁坤 & "火星日（忌用） "
            Case "卯", "午", "酉", "子"
                '  月支＝卯，午，酉，子（甲子，癸酉，壬午，辛卯，庚子，己酉，戊午）
                If 日干支 = "甲子" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "癸酉" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "壬午" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "辛卯" Then 亁坤 = 亁坤 & "火星日（忌用） "
                ' 庚子 is also a 太微宫 value, so for this group it adds 太微宫 earlier and 火星日 here.
                If 日干支 = "庚子" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "己酉" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "戊午" Then 亁坤 = 亁坤 & "火星日（忌用） "
            ' This group lists six values, one fewer than each of the other two groups.
            Case "辰", "未", "戌", "丑"
                '  月支＝辰，未，戌，丑（壬申，辛巳，庚寅，己亥，戊申，丁巳）
                If 日干支 = "壬申" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "辛巳" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "庚寅" Then 亁坤 = 亁坤 & "火星日（忌用） "
                ' 己亥 is also a 太微宫 value, giving two labels when 日柱 is 辰, 未, 戌 or 丑.
                If 日干支 = "己亥" Then 亁坤 = 亁坤 & "火星日（忌用） "
                If 日干支 = "戊申" Then 亁坤 = 亁坤 & "火星日（忌用） "
                ' 丑 is the only 日柱 that is both in this group and among the cases using the 丙午/丁巳
                ' 正四废 pair, so only there does 丁巳 get both labels.
                If 日干支 = "丁巳" Then 亁坤 = 亁坤 & "火星日（忌用） "
        End Select
        ' Returns the accumulated labels as they are. Nothing trims the trailing space, and an
        ' empty string means no rule matched.
        Return 亁坤
    End Function
End Module
