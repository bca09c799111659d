Partial Module FortuneReportBuilder
    ''' <summary>
    ''' Sets TertiaryLabel, the line under a luck-period heading about the luck stem: its god for
    ''' the day stem and whether the chart favours that god.
    ''' </summary>
    Public Sub DescribeLuckStem(ByRef dayStem As String, ByRef luckStem As String)
        TertiaryLabel = "运干" & luckStem & "为" & DescribeGod(BaziChart.GetTenGodRelation(dayStem, luckStem)) & "。"
    End Sub

    ''' <summary>
    ''' Sets QuaternaryLabel, the line about the luck branch: the god of its main hidden stem
    ''' (HiddenStems column 1) and the stage of the twelve the day stem reaches there.
    ''' </summary>
    Public Sub DescribeLuckBranch(ByRef dayStem As String, ByRef luckBranch As String)
        Dim stageNames() As String = {"长生", "沐浴", "冠带", "临官", "帝旺", "衰", "病", "死", "墓", "绝", "胎", "养"}
        Dim stage As String = LifeStageCalculator.GetLifeStage2(dayStem, luckBranch)
        Dim stageName As String = ""
        Dim i As Short
        Dim mainStem As String = BaziChart.HiddenStems(BaziChart.GetBranchIndex(luckBranch), 1)
        ' GetLifeStage2 gives the first character only, so 帝 is matched to 帝旺 here.
        For i = 0 To 11
            If Left(stageNames(i), 1) = stage Then stageName = stageNames(i)
        Next
        QuaternaryLabel = "运支" & luckBranch & "本气" & mainStem & "，为" & DescribeGod(BaziChart.GetTenGodRelation(dayStem, mainStem)) & "；日主行" & stageName & "之地。"
    End Sub

    ''' <summary>
    ''' Names a one-character god from GetTenGodRelation (才 is 正财 and 财 偏财) and adds 喜用 or 忌神
    ''' from SpareFlag13 to 22, which follow the gods in the order 官 杀 印 枭 比 劫 食 伤 才 财.
    ''' </summary>
    Private Function DescribeGod(ByRef god As String) As String
        Dim godCodes As String = "官杀印枭比劫食伤才财"
        Dim godNames() As String = {"正官", "七杀", "正印", "偏印", "比肩", "劫财", "食神", "伤官", "正财", "偏财"}
        Dim favoured() As Boolean = {FourPillarsChart.SpareFlag13, FourPillarsChart.SpareFlag14, FourPillarsChart.SpareFlag15, FourPillarsChart.SpareFlag16, FourPillarsChart.SpareFlag17, FourPillarsChart.SpareFlag18, FourPillarsChart.SpareFlag19, FourPillarsChart.SpareFlag20, FourPillarsChart.SpareFlag21, FourPillarsChart.SpareFlag22}
        Dim i As Short
        DescribeGod = ""
        For i = 0 To 9
            If Mid(godCodes, i + 1, 1) = god Then
                DescribeGod = godNames(i) & IIf(favoured(i), "，属喜用", "，属忌神")
            End If
        Next
    End Function
End Module
