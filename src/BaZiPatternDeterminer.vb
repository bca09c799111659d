Partial Module BaZiPatternDeterminer
    Public BranchTally(5) As Short, PillarWeights(5) As Short, PillarIndex As Short
    Public HourLabel, YearLabel, MonthLabel, DayLabel, TimeLabel As String
    Public ElementText As String
    Public Const LimitFourteen As Short = 14, LimitEleven As Short = 11, LimitEight As Short = 8, LimitSix As Short = 6, LimitFour As Short = 4, Limit As Short = 3
    Public IsPillarFlag0, IsPillarFlag1, IsPillarFlag2, IsPillarFlag3, IsPillarFlag4, IsPillarFlag5, IsPillarFlag6, _
    IsPillarFlag7, IsPillarFlag8, IsPillarFlag9, IsPillarFlag10, IsPillarFlag11, IsPillarFlag12, HasTransformation, IsPillarFlag14, _
    IsPillarFlag15, IsPillarFlag16, IsPillarFlag17, IsPillarFlag18, IsPillarFlag19, IsPillarFlag20, IsPillarFlag21 As Boolean

    Public Sub ResetState()
        Dim index As Short
        ' Only slots 1 to 5 are cleared, so BranchTally slot 0 keeps its value.
        For index = 1 To 5
            BranchTally(index) = 0
        Next
        HourLabel = ""
        YearLabel = ""
        MonthLabel = ""
        DayLabel = ""
    End Sub

    Public Sub InitializeAll()
        ' Reset runs first so the steps below start from zeroed tallies and empty labels.
        ' TimeLabel and ElementText are not cleared.
        ResetState()
        Call ApplyBranchStats()
        Call ComputeStrength()
        Call DeterminePatternAndFavouredGods()
        Call BuildMonthReadings()
    End Sub

    ''' <summary>
    ''' Clears the pattern flags IsPillarFlag0 to IsPillarFlag21 (HasTransformation stands in the
    ''' place of IsPillarFlag13) and the favourable-god flags FourPillarsChart.SpareFlag13 to 27, so
    ''' that of several matching patterns only the last one's flags remain.
    ''' </summary>
    Public Sub ResetPatternFlags()
        IsPillarFlag0 = False : IsPillarFlag1 = False : IsPillarFlag2 = False : IsPillarFlag3 = False : IsPillarFlag4 = False : IsPillarFlag5 = False
        IsPillarFlag6 = False : IsPillarFlag7 = False : IsPillarFlag8 = False : IsPillarFlag9 = False : IsPillarFlag10 = False : IsPillarFlag11 = False
        IsPillarFlag12 = False : HasTransformation = False : IsPillarFlag14 = False : IsPillarFlag15 = False : IsPillarFlag16 = False : IsPillarFlag17 = False
        IsPillarFlag18 = False : IsPillarFlag19 = False : IsPillarFlag20 = False : IsPillarFlag21 = False
        FourPillarsChart.SpareFlag13 = False : FourPillarsChart.SpareFlag14 = False : FourPillarsChart.SpareFlag15 = False : FourPillarsChart.SpareFlag16 = False : FourPillarsChart.SpareFlag17 = False
        FourPillarsChart.SpareFlag18 = False : FourPillarsChart.SpareFlag19 = False : FourPillarsChart.SpareFlag20 = False : FourPillarsChart.SpareFlag21 = False : FourPillarsChart.SpareFlag22 = False
        FourPillarsChart.SpareFlag23 = False : FourPillarsChart.SpareFlag24 = False : FourPillarsChart.SpareFlag25 = False : FourPillarsChart.SpareFlag26 = False : FourPillarsChart.SpareFlag27 = False
    End Sub

    ''' <summary>
    ''' Turns the element scores BranchTally(1) to (5) (金, 木, 水, 火, 土) into the groups of the day
    ''' stem: PillarWeights(1) 比劫 (its own element), (2) 印绶 (the element producing it), (3) 官杀 (the
    ''' element overcoming it), (4) 才财 (the element it overcomes) and (5) 食伤 (the element it
    ''' produces). PillarIndex is 比劫 plus 印绶 less their two-fifths share of the five scores, so an
    ''' even chart sits at 0, and StemBranchRules.SlotFlags(0) to (4) mark its band from 过旺 to 过弱,
    ''' the bands BuildChart prints.
    ''' </summary>
    Public Sub ComputeStrength()
        Dim elements() As String = {"金", "木", "水", "火", "土"}
        Dim dayElement As String = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        For index As Short = 0 To 4
            If elements(index) = dayElement Then PillarWeights(1) = BranchTally(index + 1)
            If LifeStageCalculator.ElementGenerates(elements(index), dayElement) Then PillarWeights(2) = BranchTally(index + 1)
            If LifeStageCalculator.ElementOvercomes(elements(index), dayElement) Then PillarWeights(3) = BranchTally(index + 1)
            If LifeStageCalculator.ElementOvercomes(dayElement, elements(index)) Then PillarWeights(4) = BranchTally(index + 1)
            If LifeStageCalculator.ElementGenerates(dayElement, elements(index)) Then PillarWeights(5) = BranchTally(index + 1)
        Next
        PillarIndex = CShort(PillarWeights(1) + PillarWeights(2) - 2 * (PillarWeights(1) + PillarWeights(2) + PillarWeights(3) + PillarWeights(4) + PillarWeights(5)) / 5)
        StemBranchRules.SlotFlags(0) = PillarIndex > 20
        StemBranchRules.SlotFlags(1) = PillarIndex > 5 And PillarIndex <= 20
        StemBranchRules.SlotFlags(2) = PillarIndex >= -5 And PillarIndex <= 5
        StemBranchRules.SlotFlags(3) = PillarIndex >= -20 And PillarIndex < -5
        StemBranchRules.SlotFlags(4) = PillarIndex < -20
    End Sub

    ''' <summary>
    ''' Works out the pattern (格局) and the favourable gods. Unless they were picked by hand in
    ''' FavouredGodsForm (BaziChart.HasChosenFavouredGods), the pattern and favourable-god flags start clear
    ''' and DeterminePattern sets them, with its reasoning in TimeLabel. HourLabel takes the ordinary
    ''' pattern from DetermineStructure, whose flag is raised, then any special pattern from
    ''' DetectPattern and then TimeLabel, after the 《穷通宝鉴》 seasonal rules of the day stem have
    ''' added their 用神 to it and their passage to AlmanacNotes.AnalysisText.
    ''' </summary>
    Public Sub DeterminePatternAndFavouredGods()
        TimeLabel = ""
        If Not BaziChart.HasChosenFavouredGods Then
            ResetPatternFlags()
            DeterminePattern()
        End If
        HourLabel = DetermineStructure()
        Select Case HourLabel
            Case "建禄格。" : IsPillarFlag0 = True
            Case "月刃格。" : IsPillarFlag1 = True
            Case "正官格。" : IsPillarFlag14 = True
            Case "七杀格。" : IsPillarFlag15 = True
            Case "正财格。" : IsPillarFlag16 = True
            Case "偏财格。" : IsPillarFlag17 = True
            Case "伤官格。" : IsPillarFlag18 = True
            Case "食神格。" : IsPillarFlag19 = True
            Case "正印格。" : IsPillarFlag20 = True
            Case "偏印格。" : IsPillarFlag21 = True
        End Select
        HourLabel &= DetectPattern()
        ' BuildAdvice starts AnalysisText afresh; the other four add to it. Each serves two day stems.
        AlmanacNotes.BuildAdvice()
        AlmanacNotes.BuildSeasonalAnalysis()
        AlmanacNotes.ApplyEarthStemSeasonRules()
        AlmanacNotes.ApplyMonthlyRules()
        AlmanacNotes.ApplyMonthlyRules2()
        HourLabel &= TimeLabel
    End Sub

    ''' <summary>
    ''' The month readings of the day stem PillarNames(5) in the month branch PillarNames(4). Each day
    ''' stem has its own reader and each passes over the other stems; they write YearLabel.
    ''' YiDayMonthCommentary.InterpretChart adds the 乙-day verdicts to DayLabel and sets the month
    ''' commentary in CommentaryText, which BuildChart prints after MonthLabel. MonthLabel joins
    ''' YearLabel, the 《穷通宝鉴》 passage and DayLabel.
    ''' </summary>
    Public Sub BuildMonthReadings()
        BaziMonthAnalyzer.AppendMonthReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        WoodDayMasterReadings.AppendYiDayMasterReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        BaZiAnalyzer.AppendDayMasterAnalysis(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        FortuneNoteWriter.AppendSeasonalNotes(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        DayStemMonthReadings.AppendMonthReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        BaziMonthReading.AppendMonthInterpretation(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        DayStemMonthReader.AppendMonthReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        BaziTextGenerator.DescribeXinDayMaster(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        BaziMonthReading2.AppendSeasonalReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        MonthStrengthReader.AppendMonthReading(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        ' InterpretChart leaves CommentaryText alone for any other day stem, so the text of an earlier
        ' 乙 chart is cleared first.
        YiDayMonthCommentary.CommentaryText = ""
        YiDayMonthCommentary.InterpretChart(BaziChart.PillarNames(5), BaziChart.PillarNames(4))
        MonthLabel = YearLabel & vbCrLf & AlmanacNotes.AnalysisText & vbCrLf & DayLabel & vbCrLf
    End Sub

    Function GetPillarName(ByRef pillarNumber As Short) As String
        ' Odd numbers give stems and even numbers give branches, from year to hour. Any number
        ' outside 1 to 8 returns an empty string.
        GetPillarName = ""
        If pillarNumber = 1 Then GetPillarName = "年干"
        If pillarNumber = 2 Then GetPillarName = "年支"
        If pillarNumber = 3 Then GetPillarName = "月干"
        If pillarNumber = 4 Then GetPillarName = "月支"
        If pillarNumber = 5 Then GetPillarName = "日干"
        If pillarNumber = 6 Then GetPillarName = "日支"
        If pillarNumber = 7 Then GetPillarName = "时干"
        If pillarNumber = 8 Then GetPillarName = "时支"
    End Function
End Module
