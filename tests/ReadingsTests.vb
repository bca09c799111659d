Imports Calvedor

<TestFixture>
Public Class ReadingsTests
    ' Puts the eight characters into PillarNames, then counts stems and branches the way
    ' FourPillarsChart.AnalyzeChart does before the readings run.
    Private Sub SetChart(pillars As String)
        Dim i As Short
        For i = 1 To 8
            BaziChart.PillarNames(i) = Mid(pillars, i, 1)
        Next
        BaziChart.InitHiddenStems()
        FourPillarsChart.BuildPillarStrings()
        FourPillarsChart.CountElements()
        FourPillarsChart.CountTenGodsAndStages()
        LifeStageCalculator.InitializeTables()
    End Sub

    <Test>
    Public Sub BingAndGuiDaysGetTheirDayHourReadings()
        ' 壬午年丙午月丙寅日甲午时: a summer 丙 day with 壬 present gets the summer and 刃杀 remarks.
        SetChart("壬午丙午丙寅甲午")
        DayPillarReadings.Initialize()
        StringAssert.StartsWith("丙寅日甲午时生", DayPillarReadings.PendingText)
        StringAssert.Contains("生于夏季", BaziChart.TextD)
        StringAssert.Contains("刃杀相济", BaziChart.TextD)
        StringAssert.DoesNotContain("生于冬季", BaziChart.TextD)
        ' 癸亥日癸丑时 拱 the 子 禄 only while no 子 fills it.
        SetChart("丙寅己亥癸亥癸丑")
        DayPillarReadings.Initialize()
        StringAssert.StartsWith("癸亥日癸丑时生", DayPillarReadings.PendingText)
        StringAssert.Contains("生于冬季", BaziChart.TextD)
        StringAssert.Contains("拱子禄", BaziChart.TextD)
        SetChart("丙寅庚子癸亥癸丑")
        DayPillarReadings.Initialize()
        StringAssert.DoesNotContain("拱子禄", BaziChart.TextD)
    End Sub

    <Test>
    Public Sub PalmStarsCountForwardForAManAndBackForAWoman()
        SetChart("甲寅丙寅丙寅辛卯")
        BaziChart.LunarBirthMonth = 3
        BaziChart.LunarBirthDay = 5
        BaziChart.Gender2 = "男"
        CareerReportBuilder.BuildMeaningText()
        StringAssert.Contains("年上天权星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("月上天奸星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("日上天孤星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("时上天寿星", CareerReportBuilder.SecondaryText)
        BaziChart.Gender2 = "女"
        CareerReportBuilder.BuildMeaningText()
        StringAssert.Contains("年上天权星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("月上天贵星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("日上天孤星", CareerReportBuilder.SecondaryText)
        StringAssert.Contains("时上天文星", CareerReportBuilder.SecondaryText)
    End Sub

    <Test>
    Public Sub CareerSectionEndsWithOfficerNotesAndFavouredTrades()
        SetChart("壬午癸卯丙寅甲午")
        FourPillarsChart.TenGodInStems(1) = True
        FourPillarsChart.TenGodInStems(2) = True
        FourPillarsChart.SpareFlag24 = True
        CareerReportBuilder.PrimaryText = ""
        CareerReportBuilder.AppendFortuneRemarks()
        StringAssert.Contains("官杀混杂", CareerReportBuilder.PrimaryText)
        StringAssert.Contains("喜用神方位发展：东方", CareerReportBuilder.PrimaryText)
        StringAssert.EndsWith("喜木：宜文化、教育、出版、木材、园林、医药、服装等行业。" & vbCrLf, CareerReportBuilder.PrimaryText)
        FourPillarsChart.TenGodInStems(2) = False
        FourPillarsChart.SpareFlag24 = False
        CareerReportBuilder.PrimaryText = ""
        CareerReportBuilder.AppendFortuneRemarks()
        StringAssert.DoesNotContain("官杀混杂", CareerReportBuilder.PrimaryText)
        StringAssert.DoesNotContain("就业趋向", CareerReportBuilder.PrimaryText)
        FourPillarsChart.TenGodInStems(1) = False
    End Sub

    <Test>
    Public Sub LuckLabelsNameTheGodAndWhetherItIsFavoured()
        BaziChart.InitHiddenStems()
        FourPillarsChart.SpareFlag14 = True
        FourPillarsChart.SpareFlag13 = False
        FortuneReportBuilder.DescribeLuckStem("丙", "壬")
        FortuneReportBuilder.DescribeLuckBranch("丙", "子")
        Assert.AreEqual("运干壬为七杀，属喜用。", FortuneReportBuilder.TertiaryLabel)
        Assert.AreEqual("运支子本气癸，为正官，属忌神；日主行胎之地。", FortuneReportBuilder.QuaternaryLabel)
        FourPillarsChart.SpareFlag14 = False
    End Sub

    <Test>
    Public Sub SpouseStarNoteNamesWhereTheStarStands()
        ' 丙 day: 辛 on the month stem is 正财 for a man; a woman's 官 (癸) stands nowhere.
        SetChart("甲寅辛卯丙寅戊子")
        BaziChart.Gender2 = "男"
        MarriageFortune.SectionFour = ""
        MarriageFortune.LovePerson()
        StringAssert.Contains("男命以财星为妻星，见于月干。", MarriageFortune.SectionFour)
        BaziChart.Gender2 = "女"
        MarriageFortune.SectionFour = ""
        MarriageFortune.LovePerson()
        StringAssert.Contains("四柱天干与日支都不见", MarriageFortune.SectionFour)
        BaziChart.Gender2 = ""
        MarriageFortune.SectionFour = ""
        MarriageFortune.LovePerson()
        Assert.AreEqual("", MarriageFortune.SectionFour)
    End Sub

    <Test>
    Public Sub ChildrenNotesTestTheNamedStemsAndBranches()
        ' 壬 year with 甲 and 己 among the stems and a 寅 day branch; 戊 in place of 己 is not 甲己.
        SetChart("壬子己酉甲寅辛未")
        ChildrenReading.BuildChildrenReport()
        StringAssert.Contains("有甲己合土", ChildrenReading.Report)
        SetChart("壬辰癸丑戊辰甲寅")
        ChildrenReading.BuildChildrenReport()
        StringAssert.DoesNotContain("有甲己合土", ChildrenReading.Report)
        ' Day branch 巳 (伤 for 乙) is the travel horse from the 未 year; 辰 (食 for 丙) under a 寅
        ' year is not, though 寅 is the horse from 辰.
        SetChart("丁未甲辰乙巳庚辰")
        FourPillarsChart.BuildStemTenGodFlags()
        ChildrenReading.BuildChildrenReport()
        StringAssert.Contains("食伤临驿马", ChildrenReading.Report)
        SetChart("丙寅辛卯丙辰戊戌")
        FourPillarsChart.BuildStemTenGodFlags()
        ChildrenReading.BuildChildrenReport()
        StringAssert.DoesNotContain("食伤临驿马", ChildrenReading.Report)
    End Sub

    <Test>
    Public Sub SiblingNotesTestTheNamedPillars()
        ' 卯 month is the 羊刃 of a 甲 day.
        SetChart("庚午己卯甲子甲子")
        FourPillarsChart.BuildStemTenGodFlags()
        SiblingReport.BuildSiblingReport()
        StringAssert.Contains("月有羊刃", SiblingReport.ReportText)
        ' 庚 on the year stem is 七杀 and 丁 on the month stem 伤官 for a 甲 day.
        SetChart("庚寅丁亥甲寅丙寅")
        FourPillarsChart.BuildStemTenGodFlags()
        SiblingReport.BuildSiblingReport()
        StringAssert.Contains("年上七杀月上伤", SiblingReport.ReportText)
    End Sub

    <Test>
    Public Sub JiDayInChouMonthWithoutXinOrGuiStemIsPianCaiPattern()
        ' 己 day, 丑 month, neither 辛 nor 癸 among the stems.
        SetChart("甲子丁丑己卯丙寅")
        Assert.AreEqual("偏财格。", BaZiPatternDeterminer.DetermineStructure())
    End Sub
End Class
