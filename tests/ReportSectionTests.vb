Imports Calvedor

<TestFixture>
Public Class ReportSectionTests
    ' Eight characters, year stem first: "庚辰戊子丙申己丑". The hidden-stem table is filled as
    ' InitializeChart fills it at the start of every build.
    Private Sub SetChart(ByVal pillars As String)
        ' Mid is 1-based, so character index n goes straight into PillarNames(n): odd slots take
        ' the stems and even slots the branches, year first, so "庚辰戊子丙申己丑" puts 庚 in slot 1, 辰 in
        ' slot 2 and the month branch 子 in slot 4.
        For index As Integer = 1 To 8
            BaziChart.PillarNames(index) = Mid(pillars, index, 1)
        Next
        ' This runs after the loop so the hidden-stem table is built from this chart's names
        ' rather than from whatever the previous test left in the shared PillarNames.
        BaziChart.InitHiddenStems()
    End Sub

    ''' <summary>
    ''' Splits on CRLF and returns the first row that begins with start, or Nothing when no row
    ''' does, so a missing row makes the caller's Contains assertion fail.
    ''' </summary>
    Private Function LineStartingWith(ByVal text As String, ByVal start As String) As String
        Return Split(text, vbCrLf).FirstOrDefault(Function(line) line.StartsWith(start))
    End Function

    ' BaziChart

    <Test>
    Public Sub LuRemarksNameThePillarTheyStandIn()
        ' 寅 stands in the month, day and hour under a 甲 day, so one chart exercises the month
        ' remark and both extra remarks, while the 辰 year is expected to give an empty remark.
        SetChart("庚辰戊寅甲寅丙寅")
        StringAssert.StartsWith("月令建禄：月支寅为日干甲之禄", BaziChart.GetMonthBranchRemark("甲", "寅"))
        Assert.AreEqual("", BaziChart.GetYearBranchRemark("甲", "辰"))
        BaziChart.BuildExtraRemarks()
        StringAssert.Contains("日坐专禄", BaziChart.ListTextB)
        StringAssert.Contains("时上归禄", BaziChart.ListTextB)
        ' Here the same stems sit on 子 branches, which carry no 禄 for 甲. ListTextB coming back
        ' empty shows that BuildExtraRemarks replaces the earlier text instead of appending to it.
        SetChart("庚辰戊子甲子丙子")
        BaziChart.BuildExtraRemarks()
        Assert.AreEqual("", BaziChart.ListTextB)
    End Sub

    <Test>
    Public Sub DayBranchClashesAndThreeShaDirection()
        ' The 午 year branch clashes the 子 day branch. The day pillar 甲子 places the chart in the
        ' 申子辰 group for 三煞, so the expected 煞 lies in the south.
        SetChart("壬午己酉甲子丙寅")
        BaziChart.BuildChongText("甲子")
        StringAssert.StartsWith("六冲：日支子冲年支午，", BaziChart.ChongText)
        BaziChart.BuildShaText("甲子")
        Assert.AreEqual("三煞：申子辰日，煞在南方巳午未。", BaziChart.ShaText)
        ' Changing only the year to 辰 removes the one clash, so ChongText is expected to be empty,
        ' not a heading with no entries.
        SetChart("壬辰己酉甲子丙寅")
        BaziChart.BuildChongText("甲子")
        Assert.AreEqual("", BaziChart.ChongText)
    End Sub

    <Test>
    Public Sub RelativesFollowTheTenGodAndTheSex()
        SetChart("庚辰戊子甲申丙寅")
        BaziChart.Gender2 = "男"
        ' Row 0 is the ten-stem header. Cells in the rows below are separated by two full-width
        ' spaces, so the zero-based index 5 is the 己 column and index 7 is the 辛 column.
        Dim rows() As String = Split(BaziChart.GetStemRelatives(), vbCrLf)
        Assert.AreEqual("　甲　　　乙　　　丙　　　丁　　　戊　　　己　　　庚　　　辛　　　壬　　　癸", rows(0))
        Assert.AreEqual("妻子", Split(rows(2), "　　")(5))
        Assert.AreEqual("母亲", Split(Split(BaziChart.GetBranchRelatives(), vbCrLf)(2), "　　")(0))
        ' Only Gender2 changes between the two calls, so the 辛 cell under the 甲 day reads 丈夫
        ' because of the sex alone.
        BaziChart.Gender2 = "女"
        Assert.AreEqual("丈夫", Split(Split(BaziChart.GetStemRelatives(), vbCrLf)(2), "　　")(7))
    End Sub

    <Test>
    Public Sub NineStarsRuleTheYearByAgeAndSex()
        ' With the birth year and the flowing year both 1990, the nominal age is 1990 − 1990 + 1 =
        ' 1.
        BaziChart.LunarBirthYear = 1990
        BaziChart.FlowingYear = 1990
        BaziChart.Gender2 = "男"
        Assert.AreEqual("1990年虚岁1岁，罗睺星值年。", BaziChart.GetYearStarText())
        BaziChart.FlowingYear = 1999
        BaziChart.Gender2 = "女"
        StringAssert.Contains("计都星值年", BaziChart.GetYearStarText())
        ' An empty Gender2 makes GetYearStarText return an empty string, so no star line is
        ' printed.
        BaziChart.Gender2 = ""
        Assert.AreEqual("", BaziChart.GetYearStarText())
    End Sub

    <Test>
    Public Sub EarthRulesTheLastEighteenDaysOfAFinalMonth()
        ' Slot 4 is the month branch. The 节 falls on day 5 of month 4, so day 8 is still expected
        ' to read wood, while day 25 and day 3 of month 5 both fall inside the same 辰 month and
        ' read earth.
        BaziChart.PillarNames(4) = "辰"
        BaziChart.TrueSolarMonth = 4
        BaziChart.JieDay = 5
        BaziChart.TrueSolarDay = 8
        Assert.AreEqual("辰月木旺用事。", BaziChart.GetElementInCharge())
        BaziChart.TrueSolarDay = 25
        Assert.AreEqual("辰月土旺用事。", BaziChart.GetElementInCharge())
        BaziChart.TrueSolarMonth = 5
        BaziChart.TrueSolarDay = 3
        Assert.AreEqual("辰月土旺用事。", BaziChart.GetElementInCharge())
    End Sub

    <Test>
    Public Sub LifePalaceSignAndTheFlowingYearsPalace()
        Assert.AreEqual("子宫，宝瓶宫，命主土星。", BaziChart.GetLifePalaceText("子"))
        ' LifePalacePillars(1) is the life-palace branch. The palaces count backwards from it (子,
        ' 亥, 戌), so 2007 丁亥 lands on 亥, the 财帛 palace.
        BaziChart.LifePalacePillars(1) = "子"
        BaziChart.FlowingYear = 2007
        BaziChart.BuildLifePalaceTrend()
        StringAssert.StartsWith("命宫子　财帛宫亥　兄弟宫戌", BaziChart.TextC)
        StringAssert.Contains("2007年丁亥，流年太岁入财帛宫。", BaziChart.TextC)
    End Sub

    <Test>
    Public Sub FlowingYearsAndPillarReadings()
        SetChart("庚辰戊子甲申丙寅")
        ' The sixty-year list starts at 1984 甲子. Each year is tagged with its ten god against the
        ' 甲 day, so 甲 is 比 and 乙 is 劫.
        BaziChart.TrueSolarYear = 1984
        BaziChart.BuildDetailedReading()
        StringAssert.StartsWith("六十年流年干支：" & vbCrLf & "1984甲子(比)　1985乙丑(劫)", BaziChart.TextG)
        Assert.AreEqual(12, Split(BaziChart.TextG, vbCrLf).Length)
        BaziChart.BuildSameTimeText()
        ' For the 甲 day the year stem 庚 counts as 杀 and the year branch 辰 as 财.
        StringAssert.Contains("年柱庚辰为根，主祖上与一至十五岁，干为杀，支为财。", BaziChart.ListTextD)
        StringAssert.Contains("时柱丙寅为果", BaziChart.ListTextD)
    End Sub

    <Test>
    Public Sub NumberReadingsReduceToOneDigit()
        ' 15 reduces as 1 + 5 = 6.
        Assert.AreEqual("15日生人，化为六，重责任，顾家有爱心。", BaziChart.GetSolarBirthdayReading(15))
        ' 789 reduces as 7 + 8 + 9 = 24, then 2 + 4 = 6.
        BaziChart.BuildHolisticNumberText(789)
        StringAssert.StartsWith("化为六", BaziChart.TextJ)
        BaziChart.TrueSolarYear = 1984 : BaziChart.TrueSolarMonth = 2 : BaziChart.TrueSolarDay = 3
        ' The digits of 1984-2-3 sum to 1 + 9 + 8 + 4 + 2 + 3 = 27, and 2 + 7 = 9.
        BaziChart.BuildTiesuanText()
        StringAssert.StartsWith("数字命运：", BaziChart.HighlightText)
        StringAssert.Contains("化为九", BaziChart.HighlightText)
    End Sub

    <Test>
    Public Sub YinYangCountAndScaleNumber()
        ' Every stem and branch here is yang, giving the 8-to-0 count. The next chart, 甲子乙丑丙寅丁卯,
        ' splits four and four.
        SetChart("甲子丙寅戊辰庚午")
        BaziChart.BuildYinYangText()
        Assert.AreEqual("八字阴阳：阳8个，阴0个，四柱纯阳，性情刚烈。", BaziChart.TextI)
        SetChart("甲子乙丑丙寅丁卯")
        BaziChart.BuildYinYangText()
        StringAssert.Contains("阴阳相当", BaziChart.TextI)
        SetChart("甲子丙寅戊辰甲子")
        BaziChart.LunarBirthMonth = 1 : BaziChart.LunarBirthDay = 1
        BaziChart.PrepareScaleNumber()
        Assert.AreEqual(39, BaziChart.ListIndexA)
    End Sub

    <Test>
    Public Sub GodTableListsTheStarsABranchCarries()
        SetChart("庚辰戊子甲申丙寅")
        StringAssert.Contains("禄", LineStartingWith(BaziChart.GetGodTable(), "寅："))
    End Sub

    <Test>
    Public Sub AddingTheClientAppendsOneEntryLine()
        ' Each run writes to a fresh temporary file, so the assertion sees only the lines appended
        ' by the two calls below.
        BaziChart.ClientDataFile = IO.Path.GetTempFileName()
        Calvedor.My.MyProject.Forms.frmMain.GetInputTextBox().Text = "张三"
        BaziChart.CalendarTypeText = "阳" : BaziChart.Gender2 = "女"
        BaziChart.EnteredYear = 1978 : BaziChart.EnteredMonth = 4 : BaziChart.EnteredDay = 5
        BirthData.BirthHour = 4 : BirthData.BirthMinute = 20
        BaziChart.cmdZhell()
        ' The three settings changed for the second call show up as the flipped first field, the
        ' flipped field after the minute, and an extra trailing field. The first line is still
        ' present, so cmdZhell appends rather than overwrites.
        BaziChart.CalendarTypeText = "阴" : BaziChart.LeapMonthText = "是" : BaziChart.Gender2 = "男"
        BaziChart.cmdZhell()
        Assert.AreEqual("张三：1 1978 4 5 4 20 0" & vbCrLf & "张三：0 1978 4 5 4 20 1 1" & vbCrLf, IO.File.ReadAllText(BaziChart.ClientDataFile))
    End Sub

    ' SpecialStarReader

    <Test>
    Public Sub PositionsPrintOnlyTheStarsTheyCarry()
        SetChart("庚辰戊寅甲申丙子")
        StringAssert.StartsWith("月支寅：", SpecialStarReader.GetMonthStarText("寅"))
        StringAssert.Contains("禄", SpecialStarReader.GetMonthStarText("寅"))
        ' A position that carries no star yields an empty string, not even its label.
        Assert.AreEqual("", SpecialStarReader.GetDayStarText("甲"))
    End Sub

    ' TalentReader

    <Test>
    Public Sub RemedyFollowsTheFavourableElements()
        ' All five SpareFlag fields are set explicitly because they are shared. Setting only 24
        ' makes the reading name the east and a wood crystal, and clearing it drops the crystal
        ' line.
        FourPillarsChart.SpareFlag23 = False : FourPillarsChart.SpareFlag25 = False
        FourPillarsChart.SpareFlag26 = False : FourPillarsChart.SpareFlag27 = False
        FourPillarsChart.SpareFlag24 = True
        TalentReader.BuildReading()
        StringAssert.StartsWith("九、后天补救：", TalentReader.ReadingText)
        StringAssert.Contains("宜向东方发展", TalentReader.ReadingText)
        StringAssert.Contains("您适合配带的水晶：绿发（木）", TalentReader.ReadingText)
        FourPillarsChart.SpareFlag24 = False
        TalentReader.BuildReading()
        StringAssert.DoesNotContain("水晶", TalentReader.ReadingText)
    End Sub

    ' HexagramChart

    <Test>
    Public Sub LifelongHexagramFromYearBranchAndYearStem()
        SetChart("丙子戊寅甲申丙子")
        BaziChart.LunarBirthMonth = 1 : BaziChart.LunarBirthDay = 1
        ' The hexagrams are computed before the text is built. LegacyNote holds the year-branch
        ' reading and LegacyTitle the year-stem one.
        HexagramChart.ComputeYearHexagram()
        HexagramChart.BuildYearHexagramText()
        Assert.AreEqual("终身卦（以年支数起）：本卦火雷噬嗑，四爻动，变卦山雷颐。", HexagramChart.LegacyNote)
        Assert.AreEqual("终身卦（以年干数起）：本卦风水涣，六爻动，变卦坎为水。", HexagramChart.LegacyTitle)
    End Sub

    ' InheritanceAnalyzer

    ' Fills the ten-god flags and the branch clashes of the chart, then builds the first part of
    ' the section.
    Private Function InheritanceText(ByVal pillars As String) As String
        ' The whole setup chain is repeated for each chart because each step fills shared state
        ' that the report reads. Charts differing in one pillar then give different lines.
        SetChart(pillars)
        LifeStageCalculator.InitializeTables()
        FourPillarsChart.BuildStemTenGodFlags()
        PillarRelations.EvaluateBranchPairs()
        InheritanceAnalyzer.BuildInheritanceReport()
        Return InheritanceAnalyzer.ReportText
    End Function

    <Test>
    Public Sub InheritanceLinesReadTheirOwnPillars()
        ' 子 month seal for 甲: the hour 午 clashes it, the day-hour 辰戌 clash does not touch it.
        StringAssert.Contains("正印逢冲", InheritanceText("辛丑庚子甲戌庚午"))
        StringAssert.DoesNotContain("正印逢冲", InheritanceText("辛丑庚子甲戌戊辰"))
        StringAssert.Contains("年月无财官", InheritanceText("丙寅庚寅甲戌癸酉"))
        ' The 子 year branch holds 癸, god 6 for a 己 day; the 卯 month branch holds 乙, god 5 for a 庚 day.
        StringAssert.DoesNotContain("年月无财官", InheritanceText("庚子己丑己亥丙寅"))
        StringAssert.DoesNotContain("年月无财官", InheritanceText("辛丑辛卯庚寅丁丑"))
        ' 癸 seal over the 酉 officer in the year of a 甲 day; the 乙 day's 亥 seal and 申 officer sit
        ' in two branches.
        StringAssert.Contains("正印坐正官", InheritanceText("癸酉甲寅甲寅丙寅"))
        StringAssert.DoesNotContain("正印坐正官", InheritanceText("丙寅庚寅乙亥甲申"))
    End Sub

    <Test>
    Public Sub StrongSealLinePrintsOnlyForAWeakDayMaster()
        SetChart("戊辰甲寅庚辰己卯")
        ' Array.Clear resets slots 0 through 4 so that only the one slot set below is true in each
        ' half. The two tallies are set back to zero at the end.
        Array.Clear(StemBranchRules.SlotFlags, 0, 5)
        StemBranchRules.ElementTally24 = 2 : StemBranchRules.ElementTally21 = 2
        StemBranchRules.ElementTally25 = 0 : StemBranchRules.ElementTally28 = 0
        StemBranchRules.SlotFlags(3) = True
        InheritanceAnalyzer.BuildInheritanceReport()
        InheritanceAnalyzer.AppendParentDeathTimingNotes()
        StringAssert.Contains("印旺身弱", InheritanceAnalyzer.ReportText)
        StemBranchRules.SlotFlags(3) = False : StemBranchRules.SlotFlags(0) = True
        InheritanceAnalyzer.BuildInheritanceReport()
        InheritanceAnalyzer.AppendParentDeathTimingNotes()
        StringAssert.DoesNotContain("印旺身弱", InheritanceAnalyzer.ReportText)
        StemBranchRules.SlotFlags(0) = False
        StemBranchRules.ElementTally24 = 0 : StemBranchRules.ElementTally21 = 0
    End Sub
End Class
