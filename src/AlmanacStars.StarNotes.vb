' Builds the lists of good and bad almanac star names for one date and raises a Boolean flag for
' most stars that match. Each star is decided by its own If, so any number of stars can match the
' same date. The tests read shared state from CalendarTables (LunarMonth, LunarDay and the 干支
' entries), a few AlmanacRules values, and six day flags that this routine reads but never sets.
' Names are only ever appended and flags only ever set to True. The caller must therefore reset
' GoodStars, BadStars and the flags before each date, and must run the code that sets the other
' inputs first.
Partial Module AlmanacStars
    ''' <summary>
    ''' Takes no arguments and returns nothing; all input and output goes through module and table
    ''' state. Good stars are appended first, from 天德 to 人专, and bad stars follow, from 天罡 to 鬼哭日.
    ''' The order of the If blocks is the order in which names appear in each string, so reordering
    ''' blocks changes the text.
    ''' </summary>
    Public Sub BuildStarNotes()
        ' Or, unlike OrElse, evaluates both calls. The star applies when LunarMonth matches either the
        ' 干支(5) entry or the 干支(6) entry.
        If IsNumberedStemA(CalendarTables.LunarMonth, CalendarTables.干支(5)) Or IsNumberedStemA(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            ' Each name carries its own trailing space. For example, if GoodStars starts empty and
            ' only 天德, 天喜 and 六合 match, it ends as "天德 天喜 六合 ", including one space at the end.
            GoodStars += "天德 "
            ' The flag is only ever set to True in this routine. A True left over from an earlier
            ' date stays True unless something outside this routine clears it.
            HeavenlyVirtue = True
        End If
        ' 月德 tests the 干支(5) entry alone, unlike 天德 above, which also tries 干支(6).
        If IsTriadicStem(CalendarTables.LunarMonth, CalendarTables.干支(5)) Then
            GoodStars += "月德 "
            MoonVirtue = True
        End If
        ' 天德合 uses the same either-entry form as 天德: both calls always run, and a match on 干支(5)
        ' or on 干支(6) is enough.
        If IsNumberedStemB(CalendarTables.LunarMonth, CalendarTables.干支(5)) Or IsNumberedStemB(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天德合 "
            HeavenlyVirtueCombination = True
        End If
        ' 月德合, like 月德, looks only at 干支(5).
        If IsTriadicStemB(CalendarTables.LunarMonth, CalendarTables.干支(5)) Then
            GoodStars += "月德合 "
            MoonVirtueCombination = True
        End If
        ' This test and many that follow take LunarMonth with the 干支(6) entry alone, so for a
        ' fixed month their result depends only on that entry.
        If IsNumberedBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天喜 "
            HeavenlyJoy = True
        End If
        If IsSixBranchPairA(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天成 "
            HeavenlyAccomplishment = True
        End If
        If IsSixBranchPairB(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天官 "
            HeavenlyOfficial = True
        End If
        If IsReverseBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天医 "
            HeavenlyPhysician = True
        End If
        If IsSixBranchPairC(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天马 "
            HeavenlyHorse = True
        End If
        If IsSixBranchPairD(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天财 "
            HeavenlyWealth = True
        End If
        ' 月空 does not read LunarMonth. It pairs 干支(4) with 干支(5), so it can differ between two
        ' days of the same lunar month only through 干支(5).
        If IsStemBranchTriad(CalendarTables.干支(4), CalendarTables.干支(5)) Then
            GoodStars += "月空 "
            MoonEmpty = True
        End If
        If IsReverseBranchB(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "生气 "
            LifeBreath = True
        End If
        ' 干支(5) & 干支(6) joins the two entries into one string, so tests that match a whole
        ' two-part value see both at once. The later pillar tests get the same joined value.
        If IsSixtyCycleFirstHalf(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "天恩 "
            HeavenlyGrace = True
        End If
        If IsSixtyCycleSecondHalf(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "神在 "
            GodPresent = True
        End If
        ' 天富 has the same LunarMonth and 干支(6) argument shape as 天喜 but goes through a different
        ' test.
        If IsNumberedBranchB(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "天富 "
            HeavenlyRiches = True
        End If
        ' 天贵 takes the same unjoined 干支(4) and 干支(5) pair as 月空.
        If IsStemBranchPairSet(CalendarTables.干支(4), CalendarTables.干支(5)) Then
            GoodStars += "天贵 "
            HeavenlyNobility = True
        End If
        ' This test gets the 干支(4) entry on its own plus the joined 干支(5) & 干支(6) value, not the
        ' two day entries separately.
        If IsStemBranchPairSetB(CalendarTables.干支(4), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "天赦 "
            HeavenlyPardon = True
        End If
        If IsNumberedBranchC(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "月财 "
            MoonWealth = True
        End If
        ' 月恩 pairs LunarMonth with 干支(5) rather than 干支(6).
        If IsMonthStemMatch(CalendarTables.LunarMonth, CalendarTables.干支(5)) Then
            GoodStars += "月恩 "
            MoonGrace = True
        End If
        ' 母仓 pairs 干支(4) with 干支(6) and leaves LunarMonth out.
        If IsBranchPairClash(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            GoodStars += "母仓 "
            MotherGranary = True
        End If
        If IsMonthBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "圣心 "
            SacredHeart = True
        End If
        If IsMonthBranchCycleMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "五富 "
            FiveRiches = True
        End If
        ' 福厚 takes the same 干支(4) and 干支(6) pair as 母仓, but a different test decides it.
        If IsBranchPairHarmony(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            GoodStars += "福厚 "
            AbundantBlessing = True
        End If
        If IsMonthBranchSixMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "阴德 "
            HiddenVirtue = True
        End If
        If IsMonthBranchTwelveShift(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "活曜 "
            LivingLuminary = True
        End If
        If IsMonthBranchPairMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "解神 "
            ReleaseGod = True
        End If
        If IsMonthBranchInverseMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "益后 "
            BenefitAfter = True
        End If
        If IsMonthBranchOrderMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "要安 "
            KeySafety = True
        End If
        If IsMonthBranchTriadMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            GoodStars += "驿马 "
            PostHorse = True
        End If
        ' 六合 also compares 干支(4) and 干支(6) directly.
        If IsBranchPairOpposition(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            GoodStars += "六合 "
            SixHarmony = True
        End If
        ' Three arguments: 干支(4), the 干支(6) entry alone, and the joined 干支(5) & 干支(6). The branch
        ' is passed twice, alone and inside the joined value.
        If IsPillarCombination(CalendarTables.干支(4), CalendarTables.干支(6), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "大红砂 "
            GreatRedSand = True
        End If
        ' 天瑞 depends only on the joined 干支(5) & 干支(6) value, so each distinct pair of entries
        ' always gives the same answer.
        If IsSpecialPillar(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "天瑞 "
            HeavenlyAuspice = True
        End If
        ' The only good-star test that reads 干支(1); it is compared against the 干支(5) entry.
        If IsStemPairMatch(CalendarTables.干支(1), CalendarTables.干支(5)) Then
            GoodStars += "岁德 "
            YearVirtue = True
        End If
        ' Two joined values are compared here: 干支(3) & 干支(4) against 干支(5) & 干支(6).
        If IsFiveHarmonyPair(CalendarTables.干支(3) & CalendarTables.干支(4), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "五合 "
            FiveHarmony = True
        End If
        ' 旺日 adds only to the text; no flag is raised, so other code cannot detect it except by
        ' searching GoodStars.
        If IsSpecialPillarSetA(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "旺日 "
        End If
        ' 相日, like 旺日, raises no flag. Its test takes 干支(4) and the 干支(6) entry alone.
        If IsCombinedBranchPairSet(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            GoodStars += "相日 "
        End If
        ' 煞贡, 直星 and 人专 all take LunarMonth plus the joined day value. Each is tested on its own, so more
        ' than one can be listed for the same date.
        If IsPillarFromGroupOne(CalendarTables.LunarMonth, CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            ' None of 煞贡, 直星 or 人专 raises a flag; each shows only as its name in GoodStars.
            GoodStars += "煞贡 "
        End If
        If IsPillarFromGroupTwo(CalendarTables.LunarMonth, CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "直星 "
        End If
        If IsPillarFromGroupThree(CalendarTables.LunarMonth, CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            GoodStars += "人专 "
        End If
        ' From 天罡 onward, every match appends to BadStars instead of GoodStars. The same form is
        ' kept: one name with a trailing space, plus a flag where one exists.
        If IsBranchForMonthOne(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天罡 "
            HeavenlyDipper = True
        End If
        If IsBranchForMonthTwo(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天吏 "
            HeavenlyClerk = True
        End If
        If IsBranchForMonthThree(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天瘟 "
            HeavenlyPlague = True
        End If
        If IsBranchForMonthFour(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天狱 "
            HeavenlyPrison = True
        End If
        ' 天地转煞 takes 干支(4) together with the joined day value, the same argument shape as 正四废 and
        ' 四时大墓 below.
        If IsBranchPairMatchOne(CalendarTables.干支(4), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "天地转煞 "
            HeavenEarthTurnSha = True
        End If
        If IsBranchForMonthFive(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "受死 "
            ReceiveDeath = True
        End If
        If IsBranchForMonthSix(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "死气 "
            DeathBreath = True
        End If
        ' 月破 compares 干支(4) with 干支(6) directly. LunarMonth is not used.
        If IsOpposedBranchPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "月破 "
            MoonBreak = True
        End If
        ' 正四废 takes the joined 干支(5) & 干支(6) value.
        If IsBranchPairMatchTwo(CalendarTables.干支(4), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "正四废 "
            FourFallenMain = True
        End If
        ' 傍四废 takes 干支(4) with 干支(5) alone, so it cannot depend on 干支(6).
        If IsStemBranchPairMatch(CalendarTables.干支(4), CalendarTables.干支(5)) Then
            BadStars += "傍四废 "
            FourFallenSide = True
        End If
        If IsBranchForMonthSeven(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "大耗 "
            GreatLoss = True
        End If
        If IsBranchForMonthEight(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "小耗 "
            MinorLoss = True
        End If
        If IsBranchForMonthNine(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "白虎 "
            WhiteTiger = True
        End If
        If IsBranchForMonthTen(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "玄武 "
            BlackTortoise = True
        End If
        ' Despite the different method prefix, this test and the next several still take
        ' LunarMonth with the 干支(6) entry.
        If MatchesSixCycleBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "勾陈 "
            GouChen = True
        End If
        If MatchesTriadBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "披麻 "
            DrapedHemp = True
        End If
        If MatchesIndexedBranchA(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "五鬼 "
            FiveGhosts = True
        End If
        ' 勾绞 and 当梁 take 干支(4) with 干支(6) and do not read LunarMonth.
        If ArePairedBranchesA(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "勾绞 "
            HookStrangle = True
        End If
        If ArePairedBranchesB(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "当梁 "
            BeamBlock = True
        End If
        If MatchesIndexedBranchB(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "冰消瓦解 "
            IceMeltTileBreak = True
        End If
        If MatchesIndexedBranchC(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "飞廉 "
            FeiLian = True
        End If
        If MatchesIndexedBranchD(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "往亡 "
            PastDeath = True
        End If
        If MatchesIndexedBranchE(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "九空 "
            NineEmpty = True
        End If
        ' 重丧 pairs LunarMonth with 干支(5); 重复 further down uses the same two arguments with a
        ' different test.
        If MatchesHeavenlyStem(CalendarTables.LunarMonth, CalendarTables.干支(5)) Then
            BadStars += "重丧 "
            DoubleMourning = True
        End If
        If MatchesIndexedBranchF(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "土府 "
            EarthPalace = True
        End If
        If MatchesIndexedBranchG(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "土瘟 "
            EarthPlague = True
        End If
        ' LunarMonth and LunarDay go in together. 土忌 and 大小空亡日 depend on both values, not on 干支.
        If MatchesNumberPairA(CalendarTables.LunarMonth, CalendarTables.LunarDay) Then
            BadStars += "土忌 "
            EarthTaboo = True
        End If
        If MatchesNumberPairB(CalendarTables.LunarMonth, CalendarTables.LunarDay) Then
            BadStars += "大小空亡日 "
            GreatSmallEmptyDay = True
        End If
        ' This test gets 干支(5) twice, once alone and once inside the joined value, plus 干支(6)
        ' alone.
        If MatchesPillarCombination(CalendarTables.LunarMonth, CalendarTables.干支(5), CalendarTables.干支(5) & CalendarTables.干支(6), CalendarTables.干支(6)) Then
            BadStars += "木呼煞 "
            WoodCallSha = True
        End If
        If MatchesIndexedBranchH(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "木髓煞 "
            WoodMarrowSha = True
        End If
        ' 魁罡 and 破群日 each depend only on the joined day value.
        If IsSpecialPillarA(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "魁罡 "
            KuiGang = True
        End If
        If IsSpecialPillarB(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "破群日 "
            BreakCrowdDay = True
        End If
        If MatchesIndexedBranchI(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天狗 "
            HeavenlyDog = True
        End If
        ' 天火, 地火, 月火, 月厌 and 月杀 each take LunarMonth with 干支(6). Each sets its own flag, so
        ' several can be True for one date.
        If IsCardinalBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天火 "
            HeavenlyFire = True
        End If
        If IsTombBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "地火 "
            EarthFire = True
        End If
        If IsSecondaryBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "月火 "
            MoonFire = True
        End If
        If IsEmptyBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "月厌 "
            MoonLoathe = True
        End If
        If IsAnimalPairMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "月杀 "
            MoonSha = True
        End If
        ' From 荒鞠 on, tests that take 干支(4) with 干支(6) compare two entries directly. The others
        ' take LunarMonth with one entry.
        If IsPunishmentPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "荒鞠 "
            BarrenDay = True
        End If
        If IsSixBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "小红沙 "
            MinorRedSand = True
        End If
        If IsPairedBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "黄沙 "
            YellowSand = True
        End If
        If IsOppositeBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "六不成 "
            SixFailures = True
        End If
        If IsTriadBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "神隔 "
            GodBarrier = True
        End If
        If IsPersonBarrierBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "人隔 "
            PersonBarrier = True
        End If
        If IsHourBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "朱雀 "
            VermilionBird = True
        End If
        ' 鲁班杀, 斧头杀 and 万砍杀 take 干支(4) with 干支(6). Their flags are independent, so one date can
        ' raise more than one of them.
        If IsHarmonyPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "鲁班杀 "
            LuBanSha = True
        End If
        If IsClashPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "斧头杀 "
            AxeSha = True
        End If
        If IsFlowBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "木马杀 "
            WoodenHorseSha = True
        End If
        If IsHarmPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "万砍杀 "
            TenThousandCutsSha = True
        End If
        If IsHarmonicBranchMatch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "殃败 "
            CalamityDefeat = True
        End If
        ' 雷公 takes LunarMonth with 干支(6) and raises the ThunderGod flag.
        If IsTravelingStarByMonth(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "雷公 "
            ThunderGod = True
        End If
        If IsSeasonalTriadPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "五虚 "
            FiveVoid = True
        End If
        If IsMonthTombBranch(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "枯鱼 "
            DryFish = True
        End If
        If IsMonthBranchFromHai(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "八座 "
            EightSeats = True
        End If
        If IsMonthBranchFromChou(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "血忌 "
            BloodTaboo = True
        End If
        ' 重复 is decided from LunarMonth and 干支(5) alone.
        If IsRepeatStem(CalendarTables.LunarMonth, CalendarTables.干支(5)) Then
            BadStars += "重复 "
            Repeat = True
        End If
        If IsBranchCombinePair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "土禁 "
            EarthProhibition = True
        End If
        ' 四时大墓 takes 干支(4) with the joined day value, as 天地转煞 and 正四废 do.
        If IsPillarPairMatch(CalendarTables.干支(4), CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "四时大墓 "
            FourSeasonsGreatTomb = True
        End If
        If IsMonthBranchSetThree(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "临日 "
            ApproachDay = True
        End If
        If IsMonthBranchSetFour(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "河魁 "
            RiverKui = True
        End If
        ' AlmanacRules.LunarMonthDays comes from another module and must already hold the value for
        ' this date when this runs.
        If IsSpecialDayOfMonth(AlmanacRules.LunarMonthDays, CalendarTables.LunarDay) Then
            BadStars += "水痕 "
            WaterMark = True
        End If
        ' 四不祥日 depends only on LunarDay.
        If IsSpecialDayNumber(CalendarTables.LunarDay) Then
            BadStars += "四不祥日 "
            FourUnluckyDays = True
        End If
        ' 四逆日 mixes the 干支(6) entry with LunarDay.
        If IsMetalBranchOrCode(CalendarTables.干支(6), CalendarTables.LunarDay) Then
            BadStars += "四逆日 "
            FourReverseDay = True
        End If
        ' 月害 takes 干支(4) with 干支(6) and sets MoonHarm.
        If IsOpposingBranchPair(CalendarTables.干支(4), CalendarTables.干支(6)) Then
            BadStars += "月害 "
            MoonHarm = True
        End If
        ' 岁破 has no flag and shows only in the text. This is the only test that reads 干支(2).
        If AlmanacRules.IsYearBreak(CalendarTables.干支(2), CalendarTables.干支(6)) Then
            BadStars += "岁破 "
        End If
        ' AlmanacRules.DayMansion picks the entry of CalendarTables.MansionNames, so it must hold a
        ' valid index of MansionNames when this runs. 金神七煞 sets no flag.
        If IsLunarMansionSet(CalendarTables.MansionNames(AlmanacRules.DayMansion)) Then
            BadStars += "金神七煞 "
        End If
        If IsMonthBranchSetFive(CalendarTables.LunarMonth, CalendarTables.干支(6)) Then
            BadStars += "天贼日 "
            HeavenlyThiefDay = True
        End If
        ' 白虎入中宫 depends only on the joined day value and raises no flag.
        If IsSpecialPillarSetB(CalendarTables.干支(5) & CalendarTables.干支(6)) Then
            BadStars += "白虎入中宫 "
        End If
        ' FireStarDay, UpWuDay, DownWuDay, MoonTabooDay, LongShortStarDay and RedMouthDay are
        ' read here but never set by this routine. Whatever sets them must run before it, or these
        ' six names are left out of BadStars.
        If FireStarDay Then
            BadStars += "火星日 "
        End If
        If UpWuDay Then
            BadStars += "上兀日 "
        End If
        If DownWuDay Then
            BadStars += "下兀日 "
        End If
        If MoonTabooDay Then
            BadStars += "月忌日 "
        End If
        If LongShortStarDay Then
            BadStars += "长短星日 "
        End If
        If RedMouthDay Then
            BadStars += "赤口日 "
        End If
        ' 鬼哭日 is the last check, so when it matches its name ends BadStars. It reads only 干支(6)
        ' and raises no flag.
        If IsDogBranch(CalendarTables.干支(6)) Then
            BadStars += "鬼哭日 "
        End If
    End Sub
End Module
