Imports Calvedor

''' <summary>
''' Each AnalyzePillars call resets the chart state before evaluating, so two charts in one test do
''' not mix.
''' </summary>
<TestFixture>
Public Class ChartCoreTests
    ' Runs the strength steps of frmMain.BuildChart, in its order, on the eight characters given.
    Private Shared Sub AnalyzePillars(pillars As String)
        ' Mid is 1-based, so PillarNames(1) to (8) take the characters in order: year stem and
        ' branch, then month, day and hour.
        For index As Integer = 1 To 8
            BaziChart.PillarNames(index) = Mid(pillars, index, 1)
        Next
        BaziChart.InitializeChart()
        PillarRelations.ResetState()
        LifeStageCalculator.InitializeTables()
        PillarRelations.EvaluateBranchPairs()
        PillarRelations.DetectStemCombinations()
        PillarRelations.DetectSecondElements()
        PillarRelations.DetectFirstElements()
        PillarRelations.DetectThirdElements()
        PillarRelations.DetectBranchRelations()
        PillarRelations.ScoreStemAdjacency()
        PillarRelations.ScoreElementRelations()
        PillarRelations.ScoreHarmfulPairs()
        StemBranchRules.ComputeYearPillarScores()
        FourPillarsChart.AnalyzeChart()
        BaZiPatternDeterminer.InitializeAll()
    End Sub

    <Test>
    Public Sub PillarIndexBandsStrongAndWeakChartsApart()
        ' 甲 wood born in a 寅 month among wood and water.
        AnalyzePillars("壬子甲寅甲寅乙亥")
        ' With a strong wood chart, PillarIndex comes out above 20 and slot 0 is flagged.
        Assert.IsTrue(BaZiPatternDeterminer.PillarIndex > 20)
        Assert.IsTrue(StemBranchRules.SlotFlags(0))
        ' 甲 wood born in a 申 month among metal.
        AnalyzePillars("庚申庚申甲申庚午")
        ' With a weak chart, the index is below -20 and slot 4 is flagged. Slot 0 is now clear,
        ' which shows the flags from the first chart did not carry over.
        Assert.IsTrue(BaZiPatternDeterminer.PillarIndex < -20)
        Assert.IsTrue(StemBranchRules.SlotFlags(4))
        Assert.IsFalse(StemBranchRules.SlotFlags(0))
    End Sub

    <Test>
    Public Sub TrueSolarTimeFollowsTheProvinceLongitude()
        BirthData.SolarYear = 1990 : BirthData.SolarMonth = 6 : BirthData.SolarDay = 15
        BirthData.BirthHour = 0 : BirthData.BirthMinute = 30
        ' LoadPlace reads the province from ComboBox1 of frmMain's default instance.
        Global.Calvedor.My.MyProject.Forms.frmMain.GetComboBox1().Text = "新疆"
        ' With the place unknown, true solar time equals the entered time unchanged.
        BirthData.IsPlaceUnknown = True
        BirthData.LoadPlace()
        Assert.AreEqual({1990S, 6S, 15S, 0S, 30S}, {BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour, BaziChart.TrueSolarMinute})
        ' 87.62° east lies about 130 minutes behind Beijing time, which takes 00:30 back into the
        ' evening of the day before.
        BirthData.IsPlaceUnknown = False
        ' Worked example: (120 − 87.62) × 4 ≈ 129.5 minutes. So 1990-06-15 00:30 becomes about
        ' 22:20 on the 14th. The minute is not asserted.
        BirthData.LoadPlace()
        Assert.AreEqual({1990S, 6S, 14S, 22S}, {BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour})
        ' The longitude is kept as text.
        Assert.AreEqual("87.62", BirthData.Longitude)
    End Sub

    <Test>
    Public Sub ParseBirthInputReadsTheOneLineEntry()
        ' The fields, in order, are calendar code, year, month, day, hour, minute, gender code and
        ' leap code.
        BaziChart.ParseBirthInput("0 1978 4 5 4 20 1 1")
        Assert.IsTrue(BaziChart.IsBirthInputValid)
        Assert.AreEqual({0S, 1978S, 4S, 5S, 4S, 20S, 1S, 1S}, {BaziChart.EnteredCalendarCode, BaziChart.EnteredYear, BaziChart.EnteredMonth, BaziChart.EnteredDay, BaziChart.EnteredHour, BaziChart.EnteredMinute, BaziChart.EnteredGenderCode, BaziChart.EnteredLeapMonthCode})
        ' Text up to the colon is skipped, and the double space is tolerated. With calendar code
        ' 1, seven numbers are accepted and the leap code comes out 0.
        BaziChart.ParseBirthInput("张三:1  1997 12 2 13 40 0")
        Assert.IsTrue(BaziChart.IsBirthInputValid)
        Assert.AreEqual({1S, 1997S, 13S, 0S, 0S}, {BaziChart.EnteredCalendarCode, BaziChart.EnteredYear, BaziChart.EnteredHour, BaziChart.EnteredGenderCode, BaziChart.EnteredLeapMonthCode})
        ' A lunar date without its leap flag and a word for a number are both refused.
        For Each line As String In {"0 1978 4 5 4 20 1", "1 1997 十二 2 13 40 1"}
            BaziChart.ParseBirthInput(line)
            Assert.IsFalse(BaziChart.IsBirthInputValid, line)
        Next
    End Sub

    <Test>
    Public Sub VerifyRegistrationKeyRefusesEveryKey()
        ' Characters 5 to 12 of the machine code itself are no key either.
        Assert.IsFalse(BaziChart.VerifyRegistrationKey("PC1234567890AB", "34567890"))
    End Sub

    <Test>
    Public Sub KnownBirthGivesItsFourPillars()
        ' CreateDirectory also succeeds when the folder exists, so this fixed folder is reused
        ' from run to run.
        CalendarOptions.UserDataFolder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "calvedor-chart")).FullName
        DatabaseSetup.InitializeDatabase()
        BirthData.SolarYear = 1940 : BirthData.SolarMonth = 12 : BirthData.SolarDay = 19
        BirthData.BirthHour = 2 : BirthData.BirthMinute = 10
        BirthData.IsPlaceUnknown = True
        BirthData.LoadPlace()
        LunarCalendarCalculator.BuildSolarTermInfo(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour, BaziChart.TrueSolarMinute)
        BaziChart.ComputeGanzhi(BaziChart.TrueSolarYear, BaziChart.TrueSolarMonth, BaziChart.TrueSolarDay, BaziChart.TrueSolarHour)
        BaziChart.ComputeMonthStem(BaziChart.TrueSolarHour)
        ' Concat joins the whole array, element 0 included, so that element must add nothing for
        ' exactly eight characters to match.
        Assert.AreEqual("庚辰戊子丙申己丑", String.Concat(BaziChart.PillarNames))
    End Sub
End Class
