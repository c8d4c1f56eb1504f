' Maps a sexagenary day pillar, a heavenly stem followed by an earthly branch, to a fixed block of
' Chinese almanac text that lists labels for each of the twelve double-hours of that day. The
' single function is a pure lookup: one Select Case over sixty string literals, with no shared
' state, no arithmetic and no required call order. Every entry uses the same layout of six rows
' with two hours per row. Every entry also flags as unusable exactly the hour whose branch clashes
' with the day's branch. Unrecognised input yields an empty string rather than an error.
Partial Module AlmanacTaboos

    ''' <summary>
    ''' Returns the hour table for one day pillar, or an empty string when the pillar is not one of
    ''' the sixty keys below. The text is built from literals on each call, so two calls with the
    ''' same pillar give equal strings and the function can be called from any thread or in any
    ''' order. The caller must pass exactly the two characters of the pillar. The function does no
    ''' trimming, splitting or normalising, so deriving the pillar is entirely the caller's job.
    ''' </summary>
    Public Function GetHourFortune(ByVal dayPillar As String) As String
        ' Matching is whole-string equality on the raw argument. A pillar with surrounding spaces,
        ' with an added suffix such as 日, or given as the stem or branch alone falls through to
        ' Case Else. The cases follow the sixty-step cycle in order, so the position of a case in
        ' the list equals the pillar's cycle index, counting from 0 at 甲子.
        Select Case dayPillar
            ' The cycle advances stem and branch together: the stem repeats every ten steps and
            ' the branch every twelve. Index 10 is therefore 甲戌, where the stem has wrapped to 甲
            ' while the branch carries on to 戌, and index 59 is 癸亥, the last case.
            Case "甲子"
                ' Each result has six rows joined by vbNewLine. Row r, counting from 0, holds
                ' hours 2r and 2r+1 in branch order from 子 to 亥, so 戌 (index 10) is the left half
                ' of the last row. Rows after the first start with four spaces; the first row has
                ' none. Each hour is its label, a full-width colon, then space-separated terms. In
                ' the joins, + binds tighter than &, but both operands are strings, so the result
                ' is plain concatenation either way.
                Return "子时：金匮 大进 福德 日建    丑时：天乙贵人  日合 武曲" & vbNewLine + "    寅时：喜神 日禄 福星 天兵    卯时：帝旺 天赦 玉堂 日刑" & vbNewLine + "    辰时：三合 天牢 六戊 雷兵    巳时：进贵 元武 黑道 大退" & vbNewLine + "    午时：日时相冲   诸事勿用    未时：天乙贵人  日害 勾陈" & vbNewLine + "    申时：三合 青龙 天贼 路空    酉时：天官 明堂 贪狼 路空" & vbNewLine + "    戌时：比肩 国印 天刑 旬空    亥时：长生 进贵 朱雀 旬空"
            Case "乙丑"
                ' The clashing hour is the day branch's index plus six, mod 12. Here 丑 is index 1,
                ' so 1+6=7 gives 未, which sits on the right of row 3, and that hour reads 日破 大凶
                ' 诸事勿用. The same hour is worded differently across entries (日时相冲, 日破大凶, 日时正冲), so
                ' code looking for the unusable hour by one phrase will miss the others.
                Return "子时：天乙贵人  日合 天刑    丑时：福星 日建 金星 朱雀" & vbNewLine + "    寅时：金匮 帝旺 进贵 六戊    卯时：日禄 大进 天德 宝光" & vbNewLine + "    辰时：时居日贵  白虎 地兵    巳时：三合 玉堂 少微 不遇" & vbNewLine + "    午时：长生 贪狼 天牢 路空    未时：日破 大凶 诸事勿用" & vbNewLine + "    申时：天乙 天官 左辅 大退    酉时：三合 比肩 勾陈 黑道" & vbNewLine + "    戌时：喜神 青龙 天兵 日刑    亥时：福星 明堂 天赦 驿马"
            Case "丙寅"
                ' Trace for 寅: index 2, 2+6=8 gives 申, the left half of row 4, written 日破大凶 with
                ' an extra padding space before the next hour.
                Return "子时：天官 福星 青龙 六戊    丑时：明堂 国印 天狗下食" & vbNewLine + "    寅时：长生 水星 天刑 地兵    卯时：时居日贵  贪狼 朱雀" & vbNewLine + "    辰时：金匮 福德 不遇 路空    巳时：日禄 宝光 日刑 路空" & vbNewLine + "    午时：三合 生旺 大进 白虎    未时：玉堂 武曲 少微 黄道" & vbNewLine + "    申时：日破大凶  诸事勿用     酉时：喜神 天赦 贵人 元武" & vbNewLine + "    戌时：三合 司命 六戊 雷兵    亥时：天乙贵人  日合 勾陈"
            Case "丁卯"
                Return "子时：司命 黄道 日刑 地兵    丑时：唐符 武曲 水星 勾陈" & vbNewLine + "    寅时：青龙 国印 路空 大退    卯时：明堂 进贵 木星 路空" & vbNewLine + "    辰时：武曲 不遇 天刑 日害    巳时：帝旺 进禄 驿马 朱雀" & vbNewLine + "    午时：喜神 日禄 金匮 天兵    未时：三合 宝光 天德 天赦" & vbNewLine + "    申时：太阳 功曹 六戊 白虎    酉时：日破大凶  诸事勿用" & vbNewLine + "    戌时：日合 右弼 天牢 地兵    亥时：三合 贵人 左辅 元武"
            Case "戊辰"
                ' Trace for 辰: index 4, 4+6=10 gives 戌, the left half of the final row, worded
                ' 日时相冲 here.
                Return "子时：三合 大进 天牢 路空    丑时：天乙贵人  元武 路空" & vbNewLine + "    寅时：司命 长生 驿马 不遇    卯时：天官贵人  日害 勾陈" & vbNewLine + "    辰时：喜神 青龙 天兵 日刑    巳时：日禄 五符 明堂 大退" & vbNewLine + "    午时：太阴 贪狼 天刑 六戊    未时：天乙贵人  右弼 朱雀" & vbNewLine + "    申时：三合 金匮 左辅 地兵    酉时：日合 宝光 天德 天贼" & vbNewLine + "    戌时：日时相冲  诸事勿用     亥时：玉堂 少微 黄道 路空"
            Case "己巳"
                Return "子时：贵人 大进 贪狼 白虎    丑时：三合 玉堂 唐符 不遇" & vbNewLine + "    寅时：喜神 天官贵人  天兵    卯时：贪狼 天赦 元武 黑道" & vbNewLine + "    辰时：司命 右弼 狗食 六戊    巳时：左辅 帝旺 勾陈 大退" & vbNewLine + "    午时：青龙 日禄 天贵 地兵    未时：福星贵人  明堂 武曲" & vbNewLine + "    申时：天乙贵人  日合 路空    酉时：三合 长生 朱雀 路空" & vbNewLine + "    戌时：金匮 福德 黄道 旬空    亥时：日破大凶  诸事勿用"
            Case "庚午"
                ' For a 午 day the clash falls on 子, index (6+6) mod 12 = 0. The clash therefore
                ' opens the string, before any line break, and the first row carries no indent.
                Return "子时：日时相冲  诸事勿用     丑时：天乙贵人  天德 宝光" & vbNewLine + "    寅时：三合 生旺 左辅 六戊    卯时：玉堂 大退 唐符 天贼" & vbNewLine + "    辰时：比肩 武曲 天牢 地兵    巳时：长生 进贵 太阴 元武" & vbNewLine + "    午时：司命 福星 路空 日刑    未时：天乙 日合 路空 勾陈" & vbNewLine + "    申时：青龙 日禄 驿马 大退    酉时：贪狼 帝旺 明堂 黄道" & vbNewLine + "    戌时：三合 喜神 天兵 不遇    亥时：左辅 天赦 旬空 朱雀"
            Case "辛未"
                Return "子时：长生 进贵 天刑 六戊    丑时：日破大凶  诸事勿用" & vbNewLine + "    寅时：天乙贵人  金匮 地兵    卯时：三合 天德 宝光 天贼" & vbNewLine + "    辰时：太阳 唐符 白虎 路空    巳时：玉堂 福星 国印 路空" & vbNewLine + "    午时：天乙贵人  日合 天牢    未时：右弼 日建 元武 黑道" & vbNewLine + "    申时：喜神 司命 左辅 天兵    酉时：天赦 日禄 勾陈 不遇" & vbNewLine + "    戌时：青龙 武曲 六戊 雷兵    亥时：三合 明堂 旬空 大退"
            Case "壬申"
                Return "子时：三合 帝旺 青龙 地兵    丑时：明堂 黄道 水星 右弼" & vbNewLine + "    寅时：日破大凶  诸事勿用     卯时：天乙贵人  朱雀 路空" & vbNewLine + "    辰时：三合 金匮 福星 贵人    巳时：天乙贵人  日合 宝光" & vbNewLine + "    午时：喜神 唐符 天兵 白虎    未时：玉堂 天赦 武曲 日煞" & vbNewLine + "    申时：长生 天牢 六戊 雷兵    酉时：大进 进贵 元武 黑道" & vbNewLine + "    戌时：司命 黄道 旬空 地兵    亥时：日禄 日害 勾陈 旬空"
            Case "癸酉"
                Return "子时：日禄 大进 司命 路空    丑时：三合 武曲 勾陈 路空" & vbNewLine + "    寅时：青龙 功曹 左辅 天贼    卯时：日破大凶  诸事勿用" & vbNewLine + "    辰时：喜神 天官 日合 天兵    巳时：天乙贵人  三合 大退" & vbNewLine + "    午时：金匮 太阴 六戊 雷兵    未时：天德 宝光 唐符 不遇" & vbNewLine + "    申时：国印 白虎 狗食 地兵    酉时：日建 玉堂 贪狼 日刑" & vbNewLine + "    戌时：右弼 日害 天牢 旬空    亥时：左辅 帝旺 元武 旬空"
            Case "甲戌"
                Return "子时：比肩 大进 水星 天牢    丑时：贵人 太阴 元武 日刑" & vbNewLine + "    寅时：喜神 日禄 福星 天兵    卯时：日合 帝旺 天赦 勾陈" & vbNewLine + "    辰时：日时正冲  诸事勿用     巳时：传送 明堂 黄道 大退" & vbNewLine + "    午时：三合 天刑 不遇 地兵    未时：天乙贵人  朱雀 日刑" & vbNewLine + "    申时：金匮 驿马 天贼 路空    酉时：天官贵人  宝光 路空" & vbNewLine + "    戌时：比肩 助旺 日建 白虎    亥时：长生 玉堂 功曹 木星"
            Case "乙亥"
                Return "子时：贵人 喜神 贪狼 天兵    丑时：福星 进贵 玉堂 右弼" & vbNewLine + "    寅时：日合 天牢 黑道 六戊    卯时：三合 大进 日禄 贪狼" & vbNewLine + "    辰时：司命 功曹 右弼 地兵    巳时：日时相冲   诸事勿用" & vbNewLine + "    午时：长生 青龙 天贵 路空    未时：三合 明堂 武曲 路空" & vbNewLine + "    申时：天官 天乙 天贼 大退    酉时：比肩 黑道 朱雀 旬空" & vbNewLine + "    戌时：金匮 喜神 天兵 狗食    亥时：福星贵人  日建 日刑"
            Case "丙子"
                Return "子时：天官 福星 唐符 六戊    丑时：日合 进贵 宝光 武曲" & vbNewLine + "    寅时：长生 驿马 天贼 地兵    卯时：玉堂 黄道 少微 日刑" & vbNewLine + "    辰时：三合 武曲 不遇 路空    巳时：日禄居时  元武 路空" & vbNewLine + "    午时：日破大凶  诸事勿用     未时：时居日贵  日害 勾陈" & vbNewLine + "    申时：三合 青龙 喜神 旬空    酉时：天乙贵人  明堂 旬空" & vbNewLine + "    戌时：福星贵人  天刑 雷兵    亥时：天乙贵人  朱雀 大退"
            Case "丁丑"
                Return "子时：日合 进贵 天刑 地兵    丑时：唐符 水星 日建 朱雀" & vbNewLine + "    寅时：金匮 天贼 路空 大退    卯时：天德 宝光 不遇 路空" & vbNewLine + "    辰时：时居日贵  日害 白虎    巳时：三合 帝旺 玉堂 少微" & vbNewLine + "    午时：喜神 日禄 天兵 天牢    未时：日破大凶  诸事勿用" & vbNewLine + "    申时：司命 进贵 六戊 旬空    酉时：三合 大进 天乙 福星" & vbNewLine + "    戌时：青龙 进贵 日刑 地兵    亥时：天官 天乙 明堂 驿马"
            Case "戊寅"
                Return "子时：大进 青龙 唐符 路空    丑时：天乙贵人  明堂 路空" & vbNewLine + "    寅时：长生 进禄 天刑 不遇    卯时：天官贵人  贪狼 朱雀" & vbNewLine + "    辰时：喜神 金匮 右弼 天兵    巳时：天赦 日禄 宝光 大退" & vbNewLine + "    午时：三合 生旺 六戊 白虎    未时：天乙 玉堂 武曲 少微" & vbNewLine + "    申时：日破大凶  诸事勿用     酉时：时居日贵  天贼 元武" & vbNewLine + "    戌时：三合 司命 黄道 路空    亥时：天地会合  勾陈 路空"
            Case "己卯"
                ' Text is returned exactly as written, including the space after 诸事勿用 just before
                ' this row's line break. Consumers that split on vbNewLine and compare rows should
                ' trim each row first.
                Return "子时：天乙贵人  司命 日刑    丑时：唐符 武曲 勾陈 不遇" & vbNewLine + "    寅时：天官 喜神 青龙 天兵    卯时：天赦 日建 明堂 黄道" & vbNewLine + "    辰时：日害 天刑 六戊 雷兵    巳时：驿马 帝旺 朱雀 大退" & vbNewLine + "    午时：金匮 日禄 福德 地兵    未时：三合 宝光 福星 天德" & vbNewLine + "    申时：天乙贵人  旬空 路空    酉时：日时正冲  诸事勿用 " & vbNewLine + "    戌时：天地合局  天牢 黑道    亥时：三合 木星 左辅 不遇"
            Case "庚辰"
                Return "子时：三合 天牢 天兵 不遇    丑时：天乙贵人  元武 黑道" & vbNewLine + "    寅时：司命 黄道 驿马 六戊    卯时：大进 唐符 日害 勾陈" & vbNewLine + "    辰时：日建 青龙 日刑 地兵    巳时：长生 功曹 明堂 黄道" & vbNewLine + "    午时：天官 福星 天刑 路空    未时：天乙贵人  朱雀 路空" & vbNewLine + "    申时：三合 日禄 金匮 大退    酉时：日合 宝光 天德 帝旺" & vbNewLine + "    戌时：日时相冲  诸事勿用     亥时：天赦 少微 玉堂 黄道"
            Case "辛巳"
                Return "子时：长生 贪狼 六戊 白虎    丑时：太阴 少微 三合 玉堂" & vbNewLine + "    寅时：天乙贵人  日害 天牢    卯时：比肩 贪狼 天贼 元武" & vbNewLine + "    辰时：司命 进贵 狗食 路空    巳时：天官 福星 勾陈 路空" & vbNewLine + "    午时：天乙贵人  青龙 大进    未时：明堂 武曲 黄道 中平" & vbNewLine + "    申时：喜神 日合 日刑 旬空    酉时：三合 日禄 不遇 朱雀" & vbNewLine + "    戌时：金匮 黄道 六戊 雷兵    亥时：日破大凶  诸事勿用"
            Case "壬午"
                ' The clash hour depends only on the branch, so 庚午, 壬午, 甲午, 丙午 and 戊午 all block
                ' 子时. The other labels change with the stem, which is why each of the sixty
                ' pillars needs its own literal rather than one per branch.
                Return "子时：日破大凶  诸事勿用     丑时：天官贵人  宝光 日害" & vbNewLine + "    寅时：三合 临官 路空 白虎    卯时：天乙贵人  玉堂 路空" & vbNewLine + "    辰时：福星 贵人 武曲 天牢    巳时：天乙贵人  天贼 元武" & vbNewLine + "    午时：喜神 日建 司命 日刑    未时：天官贵人  日合 勾陈" & vbNewLine + "    申时：青龙 驿马 不遇 旬空    酉时：大进 明堂 进禄 旬空" & vbNewLine + "    戌时：三合 右弼 天刑 地兵    亥时：贵禄交驰  左辅 朱雀"
            Case "癸未"
                Return "子时：日禄 大进 天刑 路空    丑时：日破大凶  诸事勿用" & vbNewLine + "    寅时：金匮 福德 进贵 天贼    卯时：三合 贵人 福星 长生" & vbNewLine + "    辰时：天官贵人  喜神 白虎    巳时：玉堂 贵人 驿马 大退" & vbNewLine + "    午时：日合 进贵 六戊 天牢    未时：日建 右弼 不遇 元武" & vbNewLine + "    申时：司命 进贵 国印 旬空    酉时：中平 五鬼 勾陈 旬空" & vbNewLine + "    戌时：青龙 天官 日刑 路空    亥时：三合 帝旺 明堂 路空"
            Case "甲申"
                Return "子时：三合 大进 青龙 贪狼    丑时：天乙贵人  明堂 右弼" & vbNewLine + "    寅时：日破大凶  诸事勿用     卯时：天赦 帝旺 传送 朱雀" & vbNewLine + "    辰时：三合财局  金匮 六戊    巳时：天地合局  宝光 大退" & vbNewLine + "    午时：进禄 不遇 白虎 旬空    未时：天乙贵人  玉堂 旬空" & vbNewLine + "    申时：日建 长生 天牢 路空    酉时：天官贵人  元武 路空" & vbNewLine + "    戌时：司命 国印 凤辇 黄道    亥时：长生 进贵 日害 勾陈"
            Case "乙酉"
                Return "子时：天乙贵人  司命 天兵    丑时：福星贵人  武曲 勾陈" & vbNewLine + "    寅时：青龙 帝旺 左辅 六戊    卯时：日破大凶  诸事勿用" & vbNewLine + "    辰时：日合 天刑 武曲 地兵    巳时：三合 木星 不遇 朱雀" & vbNewLine + "    午时：金匮 长生 旬空 路空    未时：天德 宝光 旬空 路空" & vbNewLine + "    申时：天官 天乙 白虎 大退    酉时：日建 玉堂 日刑 贪狼" & vbNewLine + "    戌时：喜神 进贵 日害 天牢    亥时：福星贵人  驿马 元武"
            Case "丙戌"
                Return "子时：天官 福星 天牢 六戊    丑时：太阴 国印 日刑 元武" & vbNewLine + "    寅时：三合 司命 长生 地兵    卯时：天地合局  勾陈 黑道" & vbNewLine + "    辰时：日时相冲  诸事勿用     巳时：日禄居时  明堂 路空" & vbNewLine + "    午时：三合 大进 天刑 旬空    未时：右弼 日刑 朱雀 旬空" & vbNewLine + "    申时：喜神 金匮 左辅 天兵    酉时：天乙贵人  宝光 日害" & vbNewLine + "    戌时：福星贵人  日建 白虎    亥时：玉堂 贵人 少微 大退"
            Case "丁亥"
                Return "子时：贪狼 中平 白虎 地兵    丑时：玉堂 少微 唐符 黄道" & vbNewLine + "    寅时：日合 天牢 天贼 路空    卯时：三合 元武 不遇 路空" & vbNewLine + "    辰时：司命 右弼 凤辇 黄道    巳时：日破大凶  诸事勿用" & vbNewLine + "    午时：日禄 喜神 青龙 旬空    未时：三合 天赦 明堂 武曲" & vbNewLine + "    申时：太阳 六戊 日害 天刑    酉时：天乙贵人  福星 朱雀" & vbNewLine + "    戌时：金匮 黄道 狗食 地兵    亥时：天官 天乙 宝光 日刑"
            Case "戊子"
                Return "子时：金匮 大进 日建 路空    丑时：天乙贵人  日合 路空" & vbNewLine + "    寅时：长生 驿马 不遇 白虎    卯时：天官 玉堂 少微 日刑" & vbNewLine + "    辰时：三合 喜神 武曲 天牢    巳时：天赦 日禄 元武 大退" & vbNewLine + "    午时：日破大凶  诸事勿用     未时：天乙贵人  勾陈 日害" & vbNewLine + "    申时：三合 福星 青龙 地兵    酉时：明堂 黄道 贪狼 天贼" & vbNewLine + "    戌时：右弼 路空 天刑 黑道    亥时：左辅 朱雀 狗食 路空"
            Case "己丑"
                Return "子时：天乙贵人  日合 天刑    丑时：唐符 日建 不遇 朱雀" & vbNewLine + "    寅时：天官 喜神 金匮 天兵    卯时：天赦 宝光 天德 黄道" & vbNewLine + "    辰时：时居日贵  六戊 白虎    巳时：三合 帝旺 玉堂 大退" & vbNewLine + "    午时：日禄 日害 贪狼 地兵    未时：日破大凶  诸事勿用" & vbNewLine + "    申时：天乙贵人  司命 路空    酉时：三合 长生 勾陈 路空" & vbNewLine + "    戌时：青龙 进贵 武曲 日刑    亥时：明堂 木星 驿马 不遇"
            Case "庚寅"
                ' A term may be a four-character phrase such as 胞胎逢印, followed by two spaces in
                ' place of a second two-character term. An hour can therefore hold three tokens
                ' instead of four when split on spaces.
                Return "子时：青龙 喜神 贪狼 不遇    丑时：天乙贵人  明堂 狗食" & vbNewLine + "    寅时：日建 长生 天刑 六戊    卯时：胞胎逢印  大进 朱雀 " & vbNewLine + "    辰时：金匮 福德 右弼 地兵    巳时：天德 宝光 日害 日刑" & vbNewLine + "    午时：天官福星  旬空 路空    未时：天乙 玉堂 旬空 路空" & vbNewLine + "    申时：日时正冲  诸事勿用     酉时：金星 帝旺 元武 黑道" & vbNewLine + "    戌时：三合 喜神 司命 不遇    亥时：日合 天赦 勾陈 黑道"
            Case "辛卯"
                Return "子时：司命 长生 六戊 日刑    丑时：太阴 武曲 勾陈 黑道" & vbNewLine + "    寅时：天乙贵人  青龙 地兵    卯时：日建 明堂 比肩 天贼" & vbNewLine + "    辰时：进贵 日害 天刑 路空    巳时：福星 驿马 朱雀 路空" & vbNewLine + "    午时：天乙贵人  金匮 旬空    未时：三合 宝光 天德 旬空" & vbNewLine + "    申时：喜神 帝旺 天兵 白虎    酉时：日时相冲  诸事勿用 " & vbNewLine + "    戌时：日合 天牢 六戊 雷兵    亥时：三合 左辅 元武 大退"
            Case "壬辰"
                ' Trace for 辰 again with a different stem: index 4 still gives 戌, and here the
                ' wording is 日破大凶, showing the same rule under a third phrase.
                Return "子时：三合 天牢 黑道 地兵    丑时：天官贵人  元武 黑道" & vbNewLine + "    寅时：驿马 司命 路空 大退    卯时：天乙贵人  路空 勾陈" & vbNewLine + "    辰时：福星 青龙 日建 日刑    巳时：天乙贵人  明堂 天贼" & vbNewLine + "    午时：喜神 唐符 天刑 旬空    未时：天官贵人  朱雀 旬空" & vbNewLine + "    申时：三合 长生 金匮 不遇    酉时：日合 大进 宝光 天德" & vbNewLine + "    戌时：日破大凶  诸事勿用     亥时：日禄居时  玉堂 少微"
            Case "癸巳"
                Return "子时：日禄 大进 白虎 路空    丑时：三合 玉堂 黄道 路空" & vbNewLine + "    寅时：天贼 日刑 天牢 日害    卯时：天乙贵人  福星 元武" & vbNewLine + "    辰时：喜神 天官贵人  司命    巳时：天乙贵人  日建 勾陈" & vbNewLine + "    午时：青龙 进禄 六戊 旬空    未时：明堂 武曲 不遇 旬空" & vbNewLine + "    申时：日合 长生 国印 天刑    酉时：三合 五鬼 朱雀 黑道" & vbNewLine + "    戌时：天官贵人  金匮 路空    亥时：日破大凶  诸事勿用"
            Case "甲午"
                Return "子时：日破大凶  诸事勿用     丑时：天乙贵人  宝光 日害" & vbNewLine + "    寅时：日禄 喜神 福星 白虎    卯时：玉堂 天赦 帝旺 少微" & vbNewLine + "    辰时：武曲 天牢 六戊 旬空    巳时：进禄 元武 狗食 旬空" & vbNewLine + "    午时：日建 司命 不遇 日刑    未时：天乙贵人  日合 勾陈" & vbNewLine + "    申时：青龙 驿马 天贼 路空    酉时：天官贵人  明堂 路空" & vbNewLine + "    戌时：三合 右弼 天刑 黑道    亥时：长生 左辅 朱雀 黑道"
            Case "乙未"
                Return "子时：天乙贵人  日害 天刑    丑时：日破大凶  诸事勿用 " & vbNewLine + "    寅时：金匮 帝旺 福德 六戊    卯时：三合 大进 日禄 宝光" & vbNewLine + "    辰时：时居日时  白虎 旬空    巳时：玉堂 驿马 不遇 旬空" & vbNewLine + "    午时：日合 长生 天牢 路空    未时：右弼 日建 元武 路空" & vbNewLine + "    申时：天乙 天官 司命 天贼    酉时：比肩 中平 勾陈 黑道" & vbNewLine + "    戌时：喜神 青龙 天兵 日刑    亥时：三合 明堂 福星 国印"
            Case "丙申"
                Return "子时：天官 福星 青龙 六戊    丑时：明堂 进贵 太阴 右弼" & vbNewLine + "    寅时：日时正冲  诸事勿用     卯时：紫薇 传送 贪狼 朱雀" & vbNewLine + "    辰时：三合 金匮 旬空 路空    巳时：日合 日禄 宝光 路空" & vbNewLine + "    午时：帝旺 大进 白虎 黑道    未时：玉堂 进贵 天狗下食" & vbNewLine + "    申时：喜神 日建 天兵 天牢    酉时：天乙贵人  天赦 元武" & vbNewLine + "    戌时：福星贵人  司命 六戊    亥时：天乙贵人  日害 勾陈"
            Case "丁酉"
                Return "子时：司命 黄道 凤辇 地兵    丑时：三合 进禄 武曲 勾陈" & vbNewLine + "    寅时：青龙 路空 天贼 大退    卯时：日时相冲  诸事勿用" & vbNewLine + "    辰时：日合 武曲 天刑 旬空    巳时：三合 生旺 朱雀 旬空" & vbNewLine + "    午时：日禄 喜神 金匮 天兵    未时：进贵 天赦 宝光 天德" & vbNewLine + "    申时：六戊 雷兵 狗食 白虎    酉时：天乙 福星 日建 日刑" & vbNewLine + "    戌时：右弼 天牢 日害 地兵    亥时：天乙 天官 驿马 元武"
            Case "戊戌"
                Return "子时：唐符 大进 天牢 路空    丑时：天乙贵人  路空 元武" & vbNewLine + "    寅时：三合 司命 金星 不遇    卯时：天官贵人  日合 勾陈" & vbNewLine + "    辰时：日破大凶  诸事勿用     巳时：日禄 明堂 旬空 大退" & vbNewLine + "    午时：三合 帝旺 天刑 六戊    未时：天乙贵人  日刑 朱雀" & vbNewLine + "    申时：福星贵人  驿马 金匮    酉时：宝光 天德 日害 狗食" & vbNewLine + "    戌时：武曲 日建 白虎 路空    亥时：玉堂 少微 金星 路空"
            Case "己亥"
                ' This row's 戌时 entry has only three terms, the last being the four-character
                ' 天狗下食. Parsers must not assume a fixed number of terms per hour or a fixed column
                ' width.
                Return "子时：天乙贵人  贪狼 白虎    丑时：玉堂 右弼 唐符 不遇" & vbNewLine + "    寅时：天官 喜神 日合 天牢    卯时：三合 进贵 天赦 元武" & vbNewLine + "    辰时：司命 右弼 六戊 旬空    巳时：日破大凶  诸事勿用" & vbNewLine + "    午时：日禄 青龙 金星 地兵    未时：三合 明堂 福星 武曲" & vbNewLine + "    申时：天乙贵人  天刑 路空    酉时：长生 朱雀 天贼 路空" & vbNewLine + "    戌时：金匮 黄道 天狗下食     亥时：日建 宝光 不遇 日刑"
            Case "庚子"
                Return "子时：金匮 日建 天兵 不遇    丑时：天乙贵人  日合 宝光" & vbNewLine + "    寅时：左辅 驿马 六戊 白虎    卯时：玉堂 大进 唐符 日刑" & vbNewLine + "    辰时：三合 木星 天牢 旬空    巳时：长生 太阴 元武 旬空" & vbNewLine + "    午时：日破大凶  诸事勿用     未时：天乙贵人  勾陈 路空" & vbNewLine + "    申时：三合 日禄 青龙 大退    酉时：明堂 帝旺 进贵 贪狼" & vbNewLine + "    戌时：喜神 右弼 不遇 天刑    亥时：左辅 天赦 狗食 朱雀"
            Case "辛丑"
                Return "子时：日合 进贵 长生 天刑    丑时：太阴 日建 朱雀 黑道" & vbNewLine + "    寅时：天乙贵人  金匮 地兵    卯时：比肩 天德 宝光 天贼" & vbNewLine + "    辰时：唐符 白虎 路空 旬空    巳时：福星 玉堂 路空 旬空" & vbNewLine + "    午时：天乙贵人  日害 天牢    未时：日时正冲  诸事勿用" & vbNewLine + "    申时：喜神 司命 左辅 天兵    酉时：三合 日禄 不遇 勾陈" & vbNewLine + "    戌时：青龙 日刑 六戊 雷兵    亥时：明堂 黄道 驿马 大退"
            Case "壬寅"
                Return "子时：青龙 帝旺 贪狼 地兵    丑时：天官 明堂 天狗下食" & vbNewLine + "    寅时：六壬趋艮  天刑 路空    卯时：天乙贵人  朱雀 路空" & vbNewLine + "    辰时：金匮 福星 右弼 旬空    巳时：天乙贵人  宝光 旬空" & vbNewLine + "    午时：三合 喜神 天兵 白虎    未时：天官贵人  玉堂 武曲" & vbNewLine + "    申时：日时相冲  诸事勿用     酉时：大进 吉时 元武 黑道" & vbNewLine + "    戌时：三合 司命 水星 地兵    亥时：贵禄交驰  日合 勾陈"
            Case "癸卯"
                Return "子时：日禄 司命 日刑 路空    丑时：武曲 进贵 勾陈 路空" & vbNewLine + "    寅时：青龙 左辅 天贼 狗食    卯时：天乙 福星 日建 明堂" & vbNewLine + "    辰时：喜神 天官 天刑 旬空    巳时：天乙 驿马 朱雀 旬空" & vbNewLine + "    午时：太阴 金匮 六戊 雷兵    未时：三合 宝光 天德 不遇" & vbNewLine + "    申时：国印 白虎 黑道 地兵    酉时：日破大凶  诸事勿用" & vbNewLine + "    戌时：天官 日合 天牢 路空    亥时：三合 生旺 元武 路空"
            Case "甲辰"
                ' Phrases such as 六甲趋乾 occupy the first two term slots of an hour. Splitting that
                ' hour on single spaces yields an empty token where the double space sits.
                Return "子时：三合 大进 水星 天牢    丑时：天乙贵人  太阴 元武" & vbNewLine + "    寅时：日禄 福星 司命 旬空    卯时：帝旺 日害 勾陈 旬空" & vbNewLine + "    辰时：青龙 日刑 六戊 雷兵    巳时：五合 明堂 黄道 大退" & vbNewLine + "    午时：贪狼 不遇 天刑 地兵    未时：天乙贵人  右弼 朱雀" & vbNewLine + "    申时：三合 金匮 天贼 路空    酉时：天官 日合 宝光 路空" & vbNewLine + "    戌时：日破大凶  诸事勿用     亥时：六甲趋乾  长生 玉堂"
            Case "乙巳"
                Return "子时：天乙贵人  白虎 天兵    丑时：三合 福星 玉堂 天赦" & vbNewLine + "    寅时：进禄 天牢 日害 旬空    卯时：日禄 大进 元武 旬空" & vbNewLine + "    辰时：司命 右弼 狗食 地兵    巳时：日建 左辅 不遇 勾陈" & vbNewLine + "    午时：青龙 长生 黄道 路空    未时：明堂 进贵 武曲 路空" & vbNewLine + "    申时：天乙 天官 日合 天刑    酉时：三合 比肩 朱雀 黑道" & vbNewLine + "    戌时：喜神 金匮 唐符 天兵    亥时：日破大凶  诸事勿用"
            Case "丙午"
                Return "子时：日破大凶  诸事勿用     丑时：宝光 进禄 天德 日害" & vbNewLine + "    寅时：三合 长生 白虎 旬空    卯时：玉堂 进贵 少微 旬空" & vbNewLine + "    辰时：太阳 天牢 不遇 路空    巳时：日禄 五符 元武 路空" & vbNewLine + "    午时：日建 司命 大进 日刑    未时：日合 长生 勾陈 黑道" & vbNewLine + "    申时：喜神 青龙 驿马 天兵    酉时：天乙贵人  明堂 贪狼" & vbNewLine + "    戌时：三合 福星 贵人 天刑    亥时：天乙贵人  朱雀 大退"
            Case "丁未"
                Return "子时：时居日贵  天刑 地兵    丑时：日时正冲  诸事勿用 " & vbNewLine + "    寅时：金匮 临官 路空 旬空    卯时：三合 宝光 路空 旬空" & vbNewLine + "    辰时：进贵 不遇 白虎 黑道    巳时：玉堂 帝旺 驿马 少微" & vbNewLine + "    午时：日禄 喜神 日合 天牢    未时：日建 比肩 右弼 元武" & vbNewLine + "    申时：左辅 进贵 司命 六戊    酉时：天乙 福星 长生 勾陈" & vbNewLine + "    戌时：青龙 进贵 日刑 地兵    亥时：三合 天乙 天官 明堂"
            Case "戊申"
                Return "子时：青龙 大进 唐符 路空    丑时：天乙 明堂 国印 路空" & vbNewLine + "    寅时：日时相冲  诸事勿用     卯时：天官 贵人 朱雀 旬空" & vbNewLine + "    辰时：三合 金匮 喜神 天兵    巳时：日合 日禄 宝光 大退" & vbNewLine + "    午时：太阴 帝旺 六戊 白虎    未时：天乙贵人  玉堂 狗食" & vbNewLine + "    申时：福星 贵人 日建 天牢    酉时：功曹 天贼 元武 黑道" & vbNewLine + "    戌时：司命 黄道 凤辇 路空    亥时：金星 日害 勾陈 路空"
            Case "己酉"
                Return "子时：天乙贵人  大进 司命    丑时：三合 唐符 不遇 勾陈" & vbNewLine + "    寅时：喜神 青龙 左辅 天兵    卯时：日破大凶  诸事勿用" & vbNewLine + "    辰时：日合 天刑 六戊 雷兵    巳时：三合 生旺 朱雀 大退" & vbNewLine + "    午时：日禄 金匮 五符 地兵    未时：福星 进禄 宝光 天德" & vbNewLine + "    申时：天乙贵人  白虎 路空    酉时：日建 玉堂 日刑 路空" & vbNewLine + "    戌时：右弼 天牢 日害 黑道    亥时：左辅 驿马 不遇 元武"
            Case "庚戌"
                Return "子时：喜神 天牢 天兵 不遇    丑时：天乙贵人  天赦 元武" & vbNewLine + "    寅时：三合 司命 六戊 旬空    卯时：日合 大进 勾陈 旬空" & vbNewLine + "    辰时：日破大凶  诸事勿用     巳时：长生 明堂 太阴 传送" & vbNewLine + "    午时：天官 福星 天刑 路空    未时：天乙 日刑 朱雀 路空" & vbNewLine + "    申时：金匮 日禄 驿马 大退    酉时：宝光 帝旺 天德 狗食" & vbNewLine + "    戌时：喜神 日建 不遇 白虎    亥时：玉堂 天赦 少微 黄道"
            Case "辛亥"
                Return "子时：长生 贪狼 六戊 白虎    丑时：玉堂 黄道 右弼 太阴" & vbNewLine + "    寅时：天乙 日合 天牢 旬空    卯时：三合 天贼 元武 旬空" & vbNewLine + "    辰时：司命 进禄 唐符 路空    巳时：日破大凶  诸事勿用 " & vbNewLine + "    午时：天乙贵人  青龙 大进    未时：三合 武曲 明堂 黄道" & vbNewLine + "    申时：喜神 帝旺 日害 天刑    酉时：日禄 天赦 不遇 朱雀" & vbNewLine + "    戌时：金匮 雷兵 六戊 狗食    亥时：日建 宝光 日刑 大退"
            Case "壬子"
                ' Trace for 子 with stem 壬: index 0+6=6 gives 午, the left half of row 3, worded
                ' 日时正冲 in this entry.
                Return "子时：帝旺 金匮 日建 地兵    丑时：天官贵人  日合 宝光" & vbNewLine + "    寅时：驿马 白虎 旬空 路空    卯时：天乙 玉堂 旬空 路空" & vbNewLine + "    辰时：三合 福星 武曲 天牢    巳时：天乙贵人  天贼 元武" & vbNewLine + "    午时：日时正冲  诸事勿用     未时：天官贵人  日害 勾陈" & vbNewLine + "    申时：三合 长生 青龙 不遇    酉时：明堂 大进 进贵 贪狼" & vbNewLine + "    戌时：右弼 天刑 黑道 地兵    亥时：五符 日禄 狗食 朱雀"
            Case "癸丑"
                Return "子时：日禄 日合 路空 天刑    丑时：日建 比肩 路空 朱雀" & vbNewLine + "    寅时：金匮 进贵 天贼 旬空    卯时：天乙 福星 宝光 旬空" & vbNewLine + "    辰时：喜神 天官 白虎 天兵    巳时：天乙贵人  玉堂 大退" & vbNewLine + "    午时：进贵 贪狼 日害 天牢    未时：日时相冲  诸事勿用 " & vbNewLine + "    申时：司命 进贵 国印 地兵    酉时：三合 扶元 勾陈 黑道" & vbNewLine + "    戌时：天官 青龙 日刑 路空    亥时：明堂 驿马 金星 路空"
            Case "甲寅"
                Return "子时：青龙 大进 进禄 旬空    丑时：天乙贵人  明堂 旬空" & vbNewLine + "    寅时：日禄 喜神 福星 天刑    卯时：帝旺 天赦 贪狼 朱雀" & vbNewLine + "    辰时：金匮 右弼 六戊 雷兵    巳时：宝光 左辅 日刑 大退" & vbNewLine + "    午时：三合 白虎 不遇 地兵    未时：天乙贵人  玉堂 武曲" & vbNewLine + "    申时：日破大凶  诸事勿用     酉时：天官贵人  路空 元武" & vbNewLine + "    戌时：三合 进禄 司命 国印    亥时：日合 长生 木星 勾陈"
            Case "乙卯"
                ' Spacing between terms is not uniform across entries; here a single space follows
                ' 福星贵人 and the row ends in a space. Any on-screen column alignment comes only from
                ' these literal spaces.
                Return "子时：天乙 司命 日刑 旬空    丑时：福星贵人 勾陈 旬空 " & vbNewLine + "    寅时：青龙 狗食 六戊 雷兵    卯时：日禄 大进 明堂 五符" & vbNewLine + "    辰时：武曲 日害 天刑 地兵    巳时：木星 驿马 不遇 朱雀" & vbNewLine + "    午时：长生 金匮 福德 路空    未时：三合 宝光 天德 路空" & vbNewLine + "    申时：天乙 天官 白虎 大退    酉时：日破大凶  诸事勿用 " & vbNewLine + "    戌时：日合 喜神 天兵 天牢    亥时：三合 天赦 福星 元武"
            Case "丙辰"
                Return "子时：天官 福星 天牢 旬空    丑时：太阴 国印 元武 旬空" & vbNewLine + "    寅时：长生 司命 驿马 地兵    卯时：天狗下食 日害 勾陈" & vbNewLine + "    辰时：日建 青龙 不遇 路空    巳时：日禄 明堂 五符 路空" & vbNewLine + "    午时：帝旺 大进 贪狼 天刑    未时：右弼 日煞 朱雀 黑道" & vbNewLine + "    申时：喜神 金匮 三合 天兵    酉时：天乙贵人  日害 宝光" & vbNewLine + "    戌时：日破大凶  诸事勿用     亥时：天乙 玉堂 少微 大退"
            Case "丁巳"
                Return "子时：贪狼 白虎 旬空 地兵    丑时：三合 玉堂 唐符 旬空" & vbNewLine + "    寅时：进贵 日害 天牢 路空    卯时：进贵 不遇 元武 路空" & vbNewLine + "    辰时：司命 传送 不遇 狗食    巳时：左辅 帝旺 日建 勾陈" & vbNewLine + "    午时：日禄 喜神 青龙 天兵    未时：明堂 天赦 金星 武曲" & vbNewLine + "    申时：日合 六戊 日刑 天刑    酉时：天乙贵人  福星 朱雀" & vbNewLine + "    戌时：福德 金匮 功曹 地兵    亥时：日时正冲  诸事勿用 "
            Case "戊午"
                Return "子时：日时正冲  诸事勿用     丑时：天乙 宝光 日害 路空" & vbNewLine + "    寅时：三合 生旺 不遇 白虎    卯时：玉堂 天官 太阳 少微" & vbNewLine + "    辰时：喜神 武曲 天兵 天牢    巳时：日禄 元武 狗食 大退" & vbNewLine + "    午时：日建 司命 六戊 日刑    未时：天乙贵人  日合 勾陈" & vbNewLine + "    申时：福星 青龙 驿马 地兵    酉时：明堂 进贵 贪狼 天贼" & vbNewLine + "    戌时：三合 财库 天刑 路空    亥时：金星 左辅 朱雀 路空"
            Case "己未"
                Return "子时：天乙贵人  日害 天刑    丑时：日时相冲  诸事勿用 " & vbNewLine + "    寅时：喜神 天官 金匮 天兵    卯时：三合 天赦 宝光 天德" & vbNewLine + "    辰时：进贵 六戊 白虎 黑道    巳时：玉堂 帝旺 驿马 大退" & vbNewLine + "    午时：日禄 日合 天牢 地兵    未时：福星 日建 右弼 元武" & vbNewLine + "    申时：天乙贵人  司命 路空    酉时：长生 勾陈 天贼 路空" & vbNewLine + "    戌时：青龙 进贵 武曲 元武    亥时：三合 明堂 木星 不遇"
            Case "庚申"
                Return "子时：三合 青龙 不遇 旬空    丑时：天乙贵人  明堂 旬空" & vbNewLine + "    寅时：日破大凶  诸事勿用     卯时：进贵 大进 天贼 朱雀" & vbNewLine + "    辰时：三合 金匮 国印 地兵    巳时：日合 宝光 天德 长生" & vbNewLine + "    午时：天官 福星 白虎 路空    未时：天乙贵人  玉堂 路空" & vbNewLine + "    申时：日禄 日建 天牢 大退    酉时：帝旺 进贵 功曹 元武" & vbNewLine + "    戌时：喜神 司命 天兵 不遇    亥时：天赦 日害 勾陈 黑道"
            Case "辛酉"
                Return "子时：司命 长生 六戊 旬空    丑时：三合 武曲 勾陈 旬空" & vbNewLine + "    寅时：天乙贵人  青龙 地兵    卯时：日破大凶  诸事勿用" & vbNewLine + "    辰时：日合 唐符 天刑 路空    巳时：天官 福星 朱雀 路空" & vbNewLine + "    午时：天乙贵人  金匮 福德    未时：宝光 天德 黄道 吉利" & vbNewLine + "    申时：喜神 白虎 天兵 狗食    酉时：日禄 日建 玉堂 日刑" & vbNewLine + "    戌时：右弼 日害 天牢 六戊    亥时：驿马 左辅 元武 大退"
            Case "壬戌"
                Return "子时：帝旺 旬空 天牢 地兵    丑时：天官贵人  元武 旬空" & vbNewLine + "    寅时：三合 司命 天贼 路空    卯时：天乙 日合 勾陈 路空" & vbNewLine + "    辰时：日破大凶  诸事勿用     巳时：天乙贵人  明堂 传送" & vbNewLine + "    午时：三合 喜神 天兵 天刑    未时：天官贵人  日刑 朱雀" & vbNewLine + "    申时：金匮 驿马 六戊 不遇    酉时：宝光 大进 天德 狗食" & vbNewLine + "    戌时：武曲 日建 白虎 地兵    亥时：玉堂 日禄 五符 少微"
            Case "癸亥"
                ' Last key of the cycle, index 59. A pillar computed from a running day count as
                ' count mod 60 into this order returns here for 59 and wraps to 甲子 at 60. Trace: 亥
                ' is index 11, (11+6) mod 12 = 5 gives 巳, blocked on the right of row 2.
                Return "子时：日禄 大进 白虎 路空    丑时：玉堂 少微 旬空 路空" & vbNewLine + "    寅时：日合 临官 天牢 天贼    卯时：天乙 福星 长生 元武" & vbNewLine + "    辰时：喜神 天官 贵人 司命    巳时：日时正冲  诸事勿用 " & vbNewLine + "    午时：青龙 太阴 六戊 雷兵    未时：三合 明堂 武曲 不遇" & vbNewLine + "    申时：国印 日害 天刑 地兵    酉时：时居驿马  朱雀 黑道" & vbNewLine + "    戌时：天官贵人  金匮 路空    亥时：日建 宝光 日刑 路空"
            ' Any other input, including an empty string and Nothing (VB treats a Nothing string
            ' as equal to an empty one), lands here. The empty string is the only signal of an
            ' unknown pillar; the function never returns Nothing or throws.
            Case Else
                Return ""
        End Select
    End Function
End Module
