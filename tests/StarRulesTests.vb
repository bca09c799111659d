Imports Calvedor

<TestFixture>
Public Class StarRulesTests
    <Test>
    Public Sub ThreeHarmonyStarsFollowTheGroupOfTheReferenceBranch()
        ' 子 belongs to 申子辰, whose peach blossom is 酉, and 戌 belongs to 寅午戌, whose is 卯. 卯 against
        ' 子 is refused, so the group of the first branch decides.
        Assert.IsTrue(StarRules.IsPeachBlossom("子", "酉"))
        Assert.IsTrue(StarRules.IsPeachBlossom("戌", "卯"))
        Assert.IsFalse(StarRules.IsPeachBlossom("子", "卯"))
        ' 申子辰 takes its horse at 寅 and 亥卯未 at 巳. A branch paired with itself is refused.
        Assert.IsTrue(StarRules.IsTravelHorse("申", "寅"))
        Assert.IsTrue(StarRules.IsTravelHorse("未", "巳"))
        Assert.IsFalse(StarRules.IsTravelHorse("申", "申"))
        Assert.IsTrue(StarRules.IsCanopyStar("午", "戌"))
        Assert.IsTrue(StarRules.IsGeneralStar("丑", "酉"))
        Assert.IsTrue(StarRules.IsRobberyStar("亥", "申"))
        Assert.IsTrue(StarRules.IsDeathSpirit("子", "亥"))
        ' Empty branches return False rather than raising.
        Assert.IsFalse(StarRules.IsDeathSpirit("", ""))
    End Sub

    <Test>
    Public Sub DayStemStarsFollowTheClassicalTables()
        ' IsYangBlade returns a Short of 1 or 0 rather than a Boolean. 戊 is expected on 午 and 己 on
        ' 巳.
        Assert.AreEqual(1S, StarRules.IsYangBlade("甲", "卯"))
        Assert.AreEqual(1S, StarRules.IsYangBlade("戊", "午"))
        Assert.AreEqual(1S, StarRules.IsYangBlade("己", "巳"))
        Assert.AreEqual(0S, StarRules.IsYangBlade("甲", "寅"))
        Assert.IsTrue(StarRules.IsProsperityBranch("丁", "午"))
        Assert.IsTrue(StarRules.IsProsperityBranch("癸", "子"))
        Assert.IsFalse(StarRules.IsProsperityBranch("甲", "卯"))
        Assert.IsTrue(StarRules.IsNoblemanBranch("庚", "未"))
        Assert.IsTrue(StarRules.IsNoblemanBranch("辛", "午"))
        Assert.IsFalse(StarRules.IsNoblemanBranch("甲", "子"))
        Assert.IsTrue(StarRules.IsWenChang("癸", "卯"))
        Assert.IsFalse(StarRules.IsWenChang("甲", "午"))
        Assert.IsTrue(StarRules.IsNobleSeal("甲", "戌"))
        ' IsStudyHall has a three-argument form that also takes a second stem, where 己 is accepted
        ' and 乙 refused, and a two-argument form.
        Assert.IsTrue(StarRules.IsStudyHall("甲", "己", "亥"))
        Assert.IsFalse(StarRules.IsStudyHall("甲", "乙", "亥"))
        Assert.IsTrue(StarRules.IsStudyHall("甲", "亥"))
        Assert.IsTrue(StarRules.IsAcademyHall("庚", "壬", "申"))
    End Sub

    <Test>
    Public Sub VoidComesFromTheTenDayWeekOfThePillar()
        ' Each pillar's ten-day week leaves two branches void. 庚辰 falls in the 甲戌 week, giving 申酉,
        ' and 癸亥 falls in the 甲寅 week, giving 子丑.
        Assert.AreEqual("戌亥", StarRules.GetXunKong("甲子"))
        Assert.AreEqual("申酉", StarRules.GetXunKong("庚辰"))
        Assert.AreEqual("子丑", StarRules.GetXunKong("癸亥"))
        Assert.IsTrue(StarRules.IsVoidBranch("甲子", "亥"))
        Assert.IsFalse(StarRules.IsVoidBranch("甲子", "子"))
        ' 乙丑 lies in the 甲子 week and 丙辰 in the 甲寅 week. 甲戌 belongs to neither, so the result is
        ' empty.
        Assert.AreEqual("甲子旬无水", StarRules.GetFourGreatVoid("乙丑"))
        Assert.AreEqual("甲寅旬无金", StarRules.GetFourGreatVoid("丙辰"))
        Assert.AreEqual("", StarRules.GetFourGreatVoid("甲戌"))
    End Sub

    <Test>
    Public Sub MonthAndYearBranchStars()
        ' The second argument can be a stem or a branch: a 寅 month matches 丁, and a 卯 month
        ' matches the branch 申.
        Assert.IsTrue(StarRules.IsHeavenlyVirtue("寅", "丁"))
        Assert.IsTrue(StarRules.IsHeavenlyVirtue("卯", "申"))
        Assert.IsFalse(StarRules.IsHeavenlyVirtue("寅", "丙"))
        Assert.IsTrue(StarRules.IsMonthlyVirtue("午", "丙"))
        Assert.IsFalse(StarRules.IsMonthlyVirtue("子", "丙"))
        Assert.IsTrue(StarRules.IsHeavenlyDoctor("寅", "丑"))
        Assert.IsTrue(StarRules.IsLonelyStar("子", "寅"))
        Assert.IsTrue(StarRules.IsWidowStar("午", "辰"))
        Assert.IsFalse(StarRules.IsWidowStar("午", "戌"))
        Assert.IsTrue(StarRules.IsRedLuan("子", "卯"))
        Assert.IsTrue(StarRules.IsRedLuan("午", "酉"))
        Assert.IsTrue(StarRules.IsHeavenlyJoy("子", "酉"))
        Assert.IsTrue(StarRules.IsFuneralDoor("子", "寅"))
        Assert.IsTrue(StarRules.IsMourningGuest("子", "戌"))
        Assert.IsTrue(StarRules.IsSackcloth("子", "酉"))
        Assert.AreEqual("辰", StarRules.GetGuanfuBranch("子"))
    End Sub

    <Test>
    Public Sub GenderCourseStarsTurnWithManWomanAndYearPolarity()
        ' 子 year, man: 阳男 takes 勾 three ahead and 绞 three behind; 丑 year, man: 阴男 the reverse.
        Assert.IsTrue(StarRules.IsGouSha("子", "卯", 1, 1))
        Assert.IsTrue(StarRules.IsJiaoSha("子", "酉", 1, 1))
        Assert.IsTrue(StarRules.IsGouSha("丑", "戌", 1, 0))
        Assert.IsFalse(StarRules.IsGouSha("丑", "辰", 1, 0))
        Assert.IsTrue(StarRules.IsGreatConsumption("子", "未", 1, 1))
        Assert.IsTrue(StarRules.IsGreatConsumption("丑", "午", 1, 2))
        Assert.AreEqual(0S, StarRules.GetRomanceKind("丑", "午", 1, 0))
        Assert.AreEqual(1S, StarRules.GetRomanceKind("子", "酉", 1, 1))
    End Sub

    <Test>
    Public Sub PillarStars()
        ' 壬辰 counts as 魁罡 and 庚午 does not.
        Assert.IsTrue(StarRules.IsKuiGang("壬", "辰"))
        Assert.IsFalse(StarRules.IsKuiGang("庚", "午"))
        Assert.IsTrue(StarRules.IsGoldenGod("癸", "酉"))
        Assert.IsTrue(StarRules.IsHeavenNet("亥", "戌"))
        Assert.IsTrue(StarRules.IsEarthNet("巳", "辰"))
        Assert.IsFalse(StarRules.IsHeavenNet("戌", "辰"))
    End Sub

    <Test>
    Public Sub BuildChartPipelineFillsCountsAndTexts()
        ' 甲子年 丙寅月 庚辰日 丁丑时, prepared as BuildChart does before the star steps.
        Dim pillars() As String = {"", "甲", "子", "丙", "寅", "庚", "辰", "丁", "丑"}
        For index As Integer = 1 To 8
            BaziChart.PillarNames(index) = pillars(index)
        Next
        BaziChart.TrueSolarYear = 1984
        BaziChart.SetYearPillar(BaziChart.PillarNames(3), BaziChart.PillarNames(4))
        BaziChart.SetMonthBranch(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
        ' SetMonthStem is given LifePalacePillars(1), not a pillar name, so it uses whatever the
        ' earlier calls leave in that slot.
        BaziChart.SetMonthStem(BaziChart.PillarNames(1), BaziChart.LifePalacePillars(1))
        BaziChart.FillPillarCycle(BaziChart.PillarNames(3), BaziChart.PillarNames(4), BaziChart.PillarNames(2), 1)
        ' PrepareStars runs first, then the year, month and day passes. The texts and the horse
        ' ages are built last from the counts these passes leave behind.
        StarRules.PrepareStars()
        StarRules.ApplyYearStars()
        StarRules.ApplyMonthStars()
        StarRules.ApplyDayStars()
        StarRules.BuildExtraStarText()
        ' For the 1984 birth the first 申 year is 1992, a nominal age of 1992 − 1984 + 1 = 9. Each
        ' later 申 year is 12 years on, giving 9, 21, 33, 45 and 57.
        StarRules.ComputeHorseFallAges()

        Assert.AreEqual(1S, StarRules.NobleCount)          ' 丑 for 甲 and 庚
        Assert.AreEqual(1S, StarRules.TravelHorseCount)    ' 寅 for 子 and 辰
        Assert.AreEqual(1S, StarRules.CanopyCount)         ' 辰 for 子
        Assert.IsTrue(StarRules.CanopyFlags(3))
        Assert.AreEqual(1S, StarRules.GeneralStarCount)    ' 子 for 辰
        Assert.AreEqual(0S, StarRules.PeachBlossomCount)
        Assert.AreEqual(0S, StarRules.YangBladeScore)
        Assert.AreEqual(0S, StarRules.VoidCount)
        Assert.AreEqual(1S, StarRules.KuiGangCount)
        Assert.AreEqual(1S, StarRules.LonelyStarCount)
        Assert.IsTrue(StarRules.HeavenlyVirtueFlag)        ' 丁 in a 寅 month
        Assert.IsTrue(StarRules.MonthlyVirtueFlag)         ' 丙 in a 寅 month
        ' The 庚辰 day is expected to count as a 十恶大败 day, which also appears by name in StarNotes.
        Assert.IsTrue(StarRules.TenEvilsDay)
        Assert.IsFalse(StarRules.YinYangErrorDay)

        Assert.IsTrue(StarRules.StarSummary.StartsWith("神煞" & vbCrLf & "年柱："))
        Assert.IsTrue(StarRules.StarSummary.Contains("日柱：国印、华盖、魁罡"))
        Assert.IsTrue(StarRules.StarNotes.StartsWith("常用神煞："))
        Assert.IsTrue(StarRules.StarNotes.Contains("魁罡1") And StarRules.StarNotes.Contains("十恶大败日"))
        ' The expected prefix uses BaziChart.LuckPillars(0), so it follows whatever luck cycle
        ' FillPillarCycle built above.
        Assert.IsTrue(StarRules.StarDetails.StartsWith("大运神煞：" & vbCrLf & BaziChart.LuckPillars(0) & "："))
        Assert.AreEqual("文昌、天德、劫煞", StarRules.FetalStars)    ' 胎元丁巳: 文昌 of 甲, 天德 丁 of a 寅 month, 劫煞 of 子 and 辰
        Assert.IsTrue(StarRules.YearStarNotes(0).Contains("将星"))
        Assert.IsTrue(StarRules.ExtraStarText.Contains(vbCrLf & "流年神煞：" & vbCrLf & "1984(甲子): "))
        ' 驿马 寅 is clashed in the 申 years.
        Assert.AreEqual(New Short() {9, 21, 33, 45, 57}, StarRules.HorseFallAges)
    End Sub
End Class
