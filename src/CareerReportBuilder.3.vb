' Builds the career part of a chart reading. It tests a fixed sequence of rules against values
' already computed in FourPillarsChart, BaziChart, StemBranchRules, StarRules, PillarRelations,
' BaZiPatternDeterminer and LifeStageCalculator, and appends a numbered Chinese remark to
' PrimaryText for each rule that holds. The number comes from the module-level _retryCount, which
' each firing rule increments before writing. The list therefore continues from whatever value the
' counter holds on entry, and nothing here resets it or PrimaryText. Rules do not exclude one
' another, so one chart can collect many remarks, some of them near-duplicates. The method only
' reads those chart members, so they must be filled in before it runs.
Partial Module CareerReportBuilder
    ''' <summary>
    ''' Odd PillarNames indexes (1, 3, 5, 7) are compared with stem characters and even ones (2, 4,
    ''' 6, 8) with branch characters. PillarGanZhi(1) to (4) hold two-character pillars. The
    ''' TwelveStageCounts indexes used line up with the branches each remark names, 1 子 through 12
    ''' 亥. ElementTotals indexes 0, 1, 2 and 4 line up with 金, 木, 水 and 土.
    ''' </summary>
    Public Sub AppendChartRemarks()
        ' Both stem flags must be set and both tallies must be strictly above 8, so a tally of
        ' exactly 8 blocks the remark.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(6) And StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally50 > 8 Then
            ' Incrementing before the append makes the printed number the new count. If
            ' _retryCount is 3 on entry and this rule fires, its line reads 4 and the next firing
            ' rule's line reads 5.
            _retryCount += 1
            ' Each remark starts with two ideographic spaces and ends with vbCrLf, so PrimaryText
            ' grows by one indented line per firing rule. Every later rule repeats this
            ' increment-then-append pattern.
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中偏财七杀两旺，出外营谋之命。" & vbCrLf
        End If
        ' And binds tighter than Or, so the parentheses hold the two stem orders, 甲 at 1 with 己 at
        ' 5 or the reverse. The four stage counts must then each be exactly 1.
        If (BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(5) = "己" Or BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(1) = "己") And FourPillarsChart.TwelveStageCounts(3) = 1 And FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(12) = 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、甲或己立年日干，地支有亥卯未寅，适宜经营丝棉之业。" & vbCrLf
        End If
        ' Each element's chart total is added to its PillarElementCounts entry at the same index
        ' before testing. A water sum of 5 + 2 = 7 passes and 4 + 2 = 6 does not, while the earth
        ' sum must be exactly 0.
        If FourPillarsChart.ElementTotals(2) + FourPillarsChart.PillarElementCounts(2) >= 7 And FourPillarsChart.ElementTotals(4) + FourPillarsChart.PillarElementCounts(4) = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱和纳音水多，无土，一生奔波，财产难存。" & vbCrLf
        End If
        ' Each of the four counts must equal 1. A branch that appears twice has a count of 2 and
        ' fails this rule even though it is present.
        If FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(6) = 1 And FourPillarsChart.TwelveStageCounts(7) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱地支南多北少(辰巳午未)，有家破人亡之象。" & vbCrLf
        End If
        ' Indexes 11, 12, 1 and 2 wrap round the end of the 1 to 12 range, matching the 戌亥子丑 run
        ' the remark names. Each count again must be exactly 1.
        If FourPillarsChart.TwelveStageCounts(11) = 1 And FourPillarsChart.TwelveStageCounts(12) = 1 And FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(2) = 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱地支北多南少(戌亥子丑)，人丁消落之象。" & vbCrLf
        End If
        ' Apart from Gender2, this condition is the same as the next rule's, so at most one of the
        ' two fires. A Gender2 that is neither 女 nor 男 gets neither remark.
        If BaziChart.Gender2 = "女" And FourPillarsChart.StemElementCounts(0) = 4 And LifeStageCalculator.GetStemElement(BaziChart.FetalPillars(0)) = "金" And FourPillarsChart.BranchElementCounts(3) = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱和胎元天干皆为金，且无火制，多为军人或孤女。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And FourPillarsChart.StemElementCounts(0) = 4 And LifeStageCalculator.GetStemElement(BaziChart.FetalPillars(0)) = "金" And FourPillarsChart.BranchElementCounts(3) = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱和胎元天干皆为金，且无火制，多为军人。" & vbCrLf
        End If
        ' Uses the same summing as the water rule above, here for index 1, with no second
        ' condition. For example, 4 + 3 = 7 fires.
        If FourPillarsChart.ElementTotals(1) + FourPillarsChart.PillarElementCounts(1) >= 7 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱和纳音木多，反主不仁，飘流外乡。" & vbCrLf
        End If
        ' All six entries only need to be nonzero, so a count of 3 counts the same as 1. Stage
        ' indexes 8, 10 and 12 are the 未, 酉 and 亥 counts.
        If FourPillarsChart.TenGodCounts(4) <> 0 And FourPillarsChart.TenGodCounts(6) <> 0 And FourPillarsChart.TenGodCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(10) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、天干有辛丁己，地支有酉亥未，利酒业生意。" & vbCrLf
        End If
        ' Four clauses, one per month-branch group (寅午戌, 申子辰, 巳酉丑, 亥卯未), each naming a pair of
        ' TenGodCounts indexes. Within a pair one count must be exactly 2, and the other stands
        ' bare in And, so any nonzero value meets it. Example: month 寅 with TenGodCounts(3) = 2
        ' and (8) = 1 fires, but (3) = 1 and (8) = 1 does not, because neither is 2.
        If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.TenGodCounts(3) = 2 And FourPillarsChart.TenGodCounts(8) Or FourPillarsChart.TenGodCounts(3) And FourPillarsChart.TenGodCounts(8) = 2) Or (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.TenGodCounts(9) = 2 And FourPillarsChart.TenGodCounts(4) Or FourPillarsChart.TenGodCounts(9) And FourPillarsChart.TenGodCounts(4) = 2) Or (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.TenGodCounts(7) = 2 And FourPillarsChart.TenGodCounts(2) Or FourPillarsChart.TenGodCounts(7) And FourPillarsChart.TenGodCounts(2) = 2) Or (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.TenGodCounts(1) = 2 And FourPillarsChart.TenGodCounts(6) Or FourPillarsChart.TenGodCounts(1) And FourPillarsChart.TenGodCounts(6) = 2) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月德双加合，十分福贵，事业顺利，富贵之命。" & vbCrLf
        End If
        ' The year pillar's element from GetPillarElement must meet its own branch at
        ' PillarNames(6) or (8): 水 with 子, 火 with 午, 金 with 酉, 木 with 卯. An element with no listed
        ' branch, such as 土, cannot pass. Separately, the stem at 5 or the stem at 7 must control
        ' the stem at 1 by IsStemControlling.
        If (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "水" And (BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(8) = "子") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And (BaziChart.PillarNames(6) = "午" Or BaziChart.PillarNames(8) = "午") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (BaziChart.PillarNames(6) = "酉" Or BaziChart.PillarNames(8) = "酉") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And (BaziChart.PillarNames(6) = "卯" Or BaziChart.PillarNames(8) = "卯")) And (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(1)) Or LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音五行至日或时支旺地，日干或时干克年干，为官贵之命。" & vbCrLf
        End If
        ' The flag or either column of the CombinationMarks row with the same index fires this.
        ' The next rule uses index 4 in the same way.
        If PillarRelations.ElementPairFlags(3) Or PillarRelations.CombinationMarks(3, 0) Or PillarRelations.CombinationMarks(3, 1) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、丁壬化木，若经商必感辛苦。" & vbCrLf
        End If
        If PillarRelations.ElementPairFlags(4) Or PillarRelations.CombinationMarks(4, 0) Or PillarRelations.CombinationMarks(4, 1) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、癸水相合，若经商必感辛苦。" & vbCrLf
        End If
        ' The four nonzero guards mean a missing term blocks the remark even when the products
        ' favour it. Worked case: 30 = 1, 50 = 9, 27 = 2, 45 = 3 give 9 + 6 = 15. 24 = 1, 44 = 5,
        ' 23 = 2, 43 = 2 give 5 + 4 = 9. Since 15 > 9 and all four tallies are nonzero, it fires.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 > StemBranchRules.ElementTally24 * StemBranchRules.ElementTally44 + StemBranchRules.ElementTally23 * StemBranchRules.ElementTally43 And StemBranchRules.ElementTally30 <> 0 And StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally24 <> 0 And StemBranchRules.ElementTally23 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官偏财强于正官正印，喜活动于外，会成为职业妇女或经商。" & vbCrLf
        End If
        ' Tallies 25 and 28 are summed, so 2 + 1 = 3 passes. At least one of the three star values
        ' must also be nonzero.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StarRules.CanopyCount <> 0 Or StarRules.VoidCount <> 0 Or StarRules.TaijiStarScore <> 0) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、比劫多，又有华盖空亡或太极，最适宜信息预测，或宗教哲学。" & vbCrLf
        End If
        ' Both stem flags must be set, plus at least one of 子, 卯, 午 or 酉 present, read from stage
        ' counts 1, 4, 7 and 10.
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(1) <> 0 Or FourPillarsChart.TwelveStageCounts(4) <> 0 Or FourPillarsChart.TwelveStageCounts(7) <> 0 Or FourPillarsChart.TwelveStageCounts(10) <> 0) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、天干透伤官偏印，地支见子午卯酉任何一支，不仅喜数术玄学，而且喜宗教。" & vbCrLf
        End If
        ' CanopyCount stands bare after And, so any nonzero count passes.
        If (FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(4)) And StarRules.CanopyCount Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中食伤并透，又带华盖，喜文学、宗教、五术玄学等。" & vbCrLf
        End If
        ' Inside the outer parentheses And binds tighter than Or. The IsTravelHorse checks on (2, 4)
        ' and (6, 4) stand on their own. Each later check also needs IsSameBranchElement or
        ' IsBranchCompoundSet on its branch. ElementTotals(2) >= 3 gates all of them.
        If (FourPillarsChart.ElementTotals(2) >= 3 And (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(2))) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(6))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(8), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(8))))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中水多马星旺，喜好五数玄学。" & vbCrLf
        End If
        ' Any one of SlotFlags 0 to 2 will do, together with tally 27 of at least 3.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StemBranchRules.ElementTally27 >= 3 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日主旺，多伤官，可成就于宗教，艺术，九流职业。" & vbCrLf
        End If
        ' Fires only when both tallies are 0. The rule further down that tests this same sum adds
        ' a second condition, so any chart firing that one has fired this one too.
        If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱无官杀，宜自由职业。" & vbCrLf
        End If
        ' A value of exactly 8 fails both "> 8" and "< 8". Worked product test: 23=2, 42=5, 22=1,
        ' 43=3 give 6 + 5 = 11. Against 27=1, 45=6, 29=1, 48=4, which give 6 + 4 = 10, it passes.
        If FourPillarsChart.TenGodInStems(5) And StemBranchRules.ElementTally46 > 8 And StemBranchRules.ElementTally50 < 8 And StemBranchRules.ElementTally23 * StemBranchRules.ElementTally43 + StemBranchRules.ElementTally22 * StemBranchRules.ElementTally42 > StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 + StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中偏财弱，正财明显，官杀强于食伤，宜公职。" & vbCrLf
        End If
        ' Five tallies are summed, so any mix can reach the threshold: 2 + 1 + 1 + 1 + 1 = 6
        ' passes.
        If StemBranchRules.ElementTally27 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally22 >= 6 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中伤官，偏印，劫财，偏财，七杀多，为人精明敏捷，名利心强，易受人情贿赂。" & vbCrLf
        End If
        ' Three clauses test branches 2, 6 and 8 against the month branch at 4. IsHeavenlyDoctor
        ' takes the month branch first, and a hit counts only if the same branch also shares an
        ' element with the month branch or forms a compound set with it. And binds before Or, so
        ' each clause stands alone.
        If StarRules.IsHeavenlyDoctor(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(2))) Or StarRules.IsHeavenlyDoctor(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(6))) Or StarRules.IsHeavenlyDoctor(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) And (LifeStageCalculator.IsSameBranchElement(BaziChart.PillarNames(8), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(8))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中天医星旺，宜从事医学事业，医生或药剂师。" & vbCrLf
        End If
        ' And binds before Or: both stem flags set, or both tallies strictly above 8, is enough on
        ' its own. The next rule has the same shape with stem flag 3 and tally 45.
        If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(2) Or StemBranchRules.ElementTally48 > 8 And StemBranchRules.ElementTally42 > 8 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神七杀透或旺，最适合向精密技术发展，如科学家，工程师，外科医生等。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(2) Or StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally42 > 8 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀伤官同透或旺，宜从事破坏性行业，如军人，警察，间谍，特殊任务等，此种人如不适时引导，也易流入歧途。" & vbCrLf
        End If
        If FourPillarsChart.HarmonyScore >= 3 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中合多，人缘好，朋友关系及群众关系较好，有一定的领导艺术，适合协调辅助领导工作和信访接待工作、公关人员、招待人员等。" & vbCrLf
        End If
        ' PillarWeights(5) must lie strictly between 2 and 13, so both 2 and 13 fail, while
        ' PillarWeights(2) must exceed 35.
        If BaZiPatternDeterminer.PillarWeights(2) > 35 And BaZiPatternDeterminer.PillarWeights(5) < 13 And BaZiPatternDeterminer.PillarWeights(5) > 2 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、印重食伤轻，宜担任幕僚性质的工作或服务性工作。" & vbCrLf
        End If
        ' Worked case: 48 = 9 meets the first test, and 27 = 1 with 29 = 1 gives 2. The left side
        ' is 25·47 + 28·49 + 26·46 + 30·50 = 1·3 + 0 + 0 + 1·2 = 5. The right side is 27·45 +
        ' 29·48 = 1·4 + 1·9 = 13. Since 5 < 13, it fires.
        If (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 And StemBranchRules.ElementTally25 * StemBranchRules.ElementTally47 + StemBranchRules.ElementTally28 * StemBranchRules.ElementTally49 + StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 < StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 + StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食伤重而比肩财星轻，宜担任传授表演，展示性的工作，或从事脑力劳动。" & vbCrLf
        End If
        ' Only SlotFlags 0 and 1 count here, unlike the three-flag test other strong-day-master
        ' rules use.
        If StemBranchRules.ElementTally42 > 8 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺杀旺，宜从军职或公检法之职。" & vbCrLf
        End If
        ' Stem flags 1 and 7 must both be set, with any one of SlotFlags 0 to 2.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺官逢印，宜从事文职，专家，教授等职。" & vbCrLf
        End If
        ' Two tallies must be under 8 and SlotFlags(4) must be set. Then none of CycleStemMarks or
        ' CycleBranchMarks at 2, 3 and 4 may equal 印, 枭, 比 or 劫. That makes twelve stem and twelve
        ' branch comparisons, all joined by And, so one match anywhere blocks the remark. Entries
        ' 0 and 1 are not looked at.
        If StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 And StemBranchRules.SlotFlags(4) And LifeStageCalculator.CycleStemMarks(2) <> "印" And LifeStageCalculator.CycleStemMarks(3) <> "印" And LifeStageCalculator.CycleStemMarks(4) <> "印" And LifeStageCalculator.CycleStemMarks(2) <> "枭" And LifeStageCalculator.CycleStemMarks(3) <> "枭" And LifeStageCalculator.CycleStemMarks(4) <> "枭" And LifeStageCalculator.CycleStemMarks(2) <> "比" And LifeStageCalculator.CycleStemMarks(3) <> "比" And LifeStageCalculator.CycleStemMarks(4) <> "比" And LifeStageCalculator.CycleStemMarks(2) <> "劫" And LifeStageCalculator.CycleStemMarks(3) <> "劫" And LifeStageCalculator.CycleStemMarks(4) <> "劫" And LifeStageCalculator.CycleBranchMarks(2) <> "印" And LifeStageCalculator.CycleBranchMarks(3) <> "印" And LifeStageCalculator.CycleBranchMarks(4) <> "印" And LifeStageCalculator.CycleBranchMarks(2) <> "枭" And LifeStageCalculator.CycleBranchMarks(3) <> "枭" And LifeStageCalculator.CycleBranchMarks(4) <> "枭" And LifeStageCalculator.CycleBranchMarks(2) <> "比" And LifeStageCalculator.CycleBranchMarks(3) <> "比" And LifeStageCalculator.CycleBranchMarks(4) <> "比" And LifeStageCalculator.CycleBranchMarks(2) <> "劫" And LifeStageCalculator.CycleBranchMarks(3) <> "劫" And LifeStageCalculator.CycleBranchMarks(4) <> "劫" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身衰印绝，文上难有作为，要么是专攻一门专业知识，或者学好技术；否则，若一生从事多种经营，劳动挣钱辛苦！" & vbCrLf
        End If
        ' Needs at least four in ElementTotals(0) and a month branch whose element, by
        ' GetBranchElement, is 火.
        If FourPillarsChart.ElementTotals(0) >= 4 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、金多入火，多从事冶练或金属加工等工作。" & vbCrLf
        End If
        ' Weight 1 must be under 15, then either mix: metal ≥ 2 and wood ≥ 3 with a 金 month
        ' branch, or metal ≥ 3 and wood ≥ 2 with a 木 month branch. Metal 3, wood 3 and month 木
        ' satisfy the second.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And (FourPillarsChart.ElementTotals(0) >= 2 And FourPillarsChart.ElementTotals(1) >= 3 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Or FourPillarsChart.ElementTotals(0) >= 3 And FourPillarsChart.ElementTotals(1) >= 2 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中金木交战，身弱，有一技之长。" & vbCrLf
        End If
        ' Stem flags 1 and 7 must both be set. Each IsTravelHorse result counts only together with a
        ' Branch…Combined flag that involves the branch index given as its second argument.
        If (FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And (PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官印相生，马星逢冲，适合外交外贸职务。" & vbCrLf
        End If
        ' Inside the parentheses And binds first: the month-row branch flag alone, or stem flag 2
        ' with tally 42 above 8. Either one must come with a nonzero YangBladeScore.
        If StarRules.YangBladeScore <> 0 And (FourPillarsChart.BranchTenGodFlags(1, 2) Or FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally42 > 8) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀羊刃，宜从军或武术。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(7) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官带印，通琴棋书画，宜文学艺术行业；有胆识才略，其成功多出人意料之外。" & vbCrLf
        End If
        ' Both calls must hold: the first on pillars 1 and 2, the second on pillars 3 and 4.
        If FourPillarsChart.IsFullPillarHarmony(FourPillarsChart.PillarGanZhi(1), FourPillarsChart.PillarGanZhi(2)) And FourPillarsChart.IsPillarCombination(FourPillarsChart.PillarGanZhi(3), FourPillarsChart.PillarGanZhi(4)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年月冲，日时合，求财属于劳心劳力之类的人。" & vbCrLf
        End If
        ' Needs tallies 22 and 23 both zero, and tallies 24 and 21 summing to 3 or more, for
        ' example 2 + 1.
        If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、印重重无官，清高有艺。" & vbCrLf
        End If
        ' Two or more canopy stars are needed, so one is not enough.
        If StarRules.CanopyCount >= 2 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、华盖重重，喜文学艺术，宗教哲学医卜等。" & vbCrLf
        End If
        ' TravelHorseCount is used bare in an And, so any nonzero score passes.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StarRules.TravelHorseCount Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺见马，利在交通界服务，利从军。" & vbCrLf
        End If
        ' IsVoidBranch's result meets a flag through And, so any nonzero mark counts. Each
        ' branch-flag row is checked only against the void marks in its own clause.
        If FourPillarsChart.BranchTenGodFlags(0, 2) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 2) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 2) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 2) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀逢空，不宜公职，否则易失权位。" & vbCrLf
        End If
        ' Three clauses, each pairing a StemTenGodFlags row (column 7 or 8) with a stem and its
        ' following branch: row 0 with names 1 and 2, row 1 with 3 and 4, row 2 with 7 and 8. In
        ' each, GetLifeStage2 must return 沐 and the stem's polarity must be 阳. Names 5 and 6 play
        ' no part in this rule.
        If (FourPillarsChart.StemTenGodFlags(0, 7) Or FourPillarsChart.StemTenGodFlags(0, 8)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "沐" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" Or (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 8)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "沐" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" Or (FourPillarsChart.StemTenGodFlags(2, 7) Or FourPillarsChart.StemTenGodFlags(2, 8)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "沐" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正印坐沐浴，职业多变化。" & vbCrLf
        End If
        ' Branch 8 must be 寅 and must also be a travel horse counted from branch 6 or branch 2.
        If BaziChart.PillarNames(8) = "寅" And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、时上寅为马星，多为军人武职。" & vbCrLf
        End If
        ' Only the travel-horse check from branch 6 to branch 8 counts here, plus an exact match
        ' of PillarGanZhi(3) to one of two pillars.
        If StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And (FourPillarsChart.PillarGanZhi(3) = "壬申" Or FourPillarsChart.PillarGanZhi(3) = "癸酉") Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、马头带剑镇守边疆。" & vbCrLf
        End If
        ' Needs a strong SlotFlag, stem flag 2, and stem flag 5 or 6.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日主旺，财杀同透，主武职。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(1, 8) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月上偏印喜偏业。" & vbCrLf
        End If
        ' The three army rules share the TenGodInStems(2), YangBladeScore and GeneralStarCount
        ' gates and differ only in their two SpareFlag values. SpareFlag24 appears in two of them,
        ' and nothing stops more than one from firing.
        If FourPillarsChart.SpareFlag27 And FourPillarsChart.SpareFlag23 And FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 And StarRules.GeneralStarCount > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中喜土金，如果从军，则在陆军，或工作于陆军兵工厂。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag24 And FourPillarsChart.SpareFlag26 And FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 And StarRules.GeneralStarCount > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中喜木火，如果从军，则在空军，或工作于空军兵工厂。" & vbCrLf
        End If
        If FourPillarsChart.SpareFlag25 And FourPillarsChart.SpareFlag24 And FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 And StarRules.GeneralStarCount > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中喜水木，如果从军，则在海军，或工作于海军兵工厂或造船厂。" & vbCrLf
        End If
        ' The four GetPillarElement results must be exactly 木, 水, 水, 水 in pillar order. A 水 first
        ' pillar with 木 elsewhere does not qualify.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)) = "水" And LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "水" And LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "水" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音为木，其它纳音皆为水，水多木浮，飘蓬他乡。" & vbCrLf
        End If
        ' The 辰, 巳, 戌 and 亥 counts must each be exactly 1, while the two TenGodCounts only need to
        ' be nonzero. The next rule's looser 戌亥 test therefore also holds whenever this one fires.
        If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(6) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 And FourPillarsChart.TwelveStageCounts(12) = 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、辰巳戌亥见丙辛，术士医流之人。" & vbCrLf
        End If
        If FourPillarsChart.TwelveStageCounts(11) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命带戌亥，喜医卜星象。" & vbCrLf
        End If
        ' And binds before Or inside the parentheses, so either the 5 and 6 counts or the 11 and
        ' 12 counts must both be nonzero.
        If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(4) <> 0 And (FourPillarsChart.TwelveStageCounts(5) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 Or FourPillarsChart.TwelveStageCounts(11) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、天干并透丙丁，地支有辰巳或戌亥，为九流术士或行医。" & vbCrLf
        End If
        ' 庚申 may sit at any of the four pillars. The 戌 and 亥 counts need only be nonzero.
        If (FourPillarsChart.PillarGanZhi(1) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "庚申" Or FourPillarsChart.PillarGanZhi(3) = "庚申" Or FourPillarsChart.PillarGanZhi(4) = "庚申") And FourPillarsChart.TwelveStageCounts(11) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、庚申连戌亥，多为九流术士或行医。" & vbCrLf
        End If
        ' All three pillars must match exactly; pillar 1 has no effect on this rule.
        If FourPillarsChart.PillarGanZhi(2) = "癸巳" And FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月癸巳，日乙卯，时丙戌，多为九流术士或行医。" & vbCrLf
        End If
        ' Reads the element of stem 5 through GetStemElement, then needs stem flags 1 and 2 and
        ' both star values above 0.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 And StarRules.GeneralStarCount > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、戊己为官星，如果从军，则主管后勤供给工作。" & vbCrLf
        End If
        ' ElementOvercomes takes pillar 1's element first and pillar 3's or pillar 4's element
        ' second, so only the first overcoming the other counts. It shares stem flag 2 and the two
        ' star gates with the army rules above.
        If (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)))) And FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore > 0 And StarRules.GeneralStarCount > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音克日柱或时柱纳音，主有兵权，现在有的专家认为，表示有执法权利或者执法部门工作关系。" & vbCrLf
        End If
        ' Four clauses, one per branch 2, 4, 6 and 8. The clause for branch 2k+2 checks
        ' PillarStems row k at columns 0 and 2 for 伤. In each clause IsProsperityBranch takes the
        ' stem at 5 first.
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And (LifeStageCalculator.PillarStems(0, 0) = "伤" Or LifeStageCalculator.PillarStems(0, 2) = "伤") Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (LifeStageCalculator.PillarStems(1, 0) = "伤" Or LifeStageCalculator.PillarStems(1, 2) = "伤") Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And (LifeStageCalculator.PillarStems(2, 0) = "伤" Or LifeStageCalculator.PillarStems(2, 2) = "伤") Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (LifeStageCalculator.PillarStems(3, 0) = "伤" Or LifeStageCalculator.PillarStems(3, 2) = "伤") Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、禄内隐伤，多从军职。" & vbCrLf
        End If
        ' TwelveStageCounts(10) is the 酉 count. The 木 match may come from pillar 3 or pillar 4.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "木" Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "木") And FourPillarsChart.TwelveStageCounts(10) <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音为金，日柱或时柱纳音为木，地支有酉，家中多虚耗，或为亲友帮助较多。" & vbCrLf
        End If
        ' Either branch 6 or branch 8 with a 金 element is enough, together with a 火 first pillar.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "金" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "金") Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音为火，日柱时柱地支有申酉，一生富贵坎坷，健康而不太安宁。" & vbCrLf
        End If
        ' Three prosperity checks must all hold: the stem in FetalPillars(0) with branch 4, stem 3
        ' with branch 6, and stem 5 with branch 8.
        If StarRules.IsProsperityBranch(BaziChart.FetalPillars(0), BaziChart.PillarNames(4)) And StarRules.IsProsperityBranch(BaziChart.PillarNames(3), BaziChart.PillarNames(6)) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月柱地支为胎禄，日柱地支为月禄，时柱地支为日禄，大富大贵之命。" & vbCrLf
        End If
        ' Only this exact order across branches 2, 4, 6 and 8 fires. 辰 戌 未 丑, for example, fails.
        If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "未" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、辰戌丑未四库全而顺行，帝王之命。" & vbCrLf
        End If
        ' Besides a yang stem 5 that pairs with branch 4, each of the 子, 卯, 午 and 酉 counts must be
        ' exactly 1.
        If LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" And FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(7) = 1 And FourPillarsChart.TwelveStageCounts(10) = 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、子午卯酉四冲得时，帝王之命。" & vbCrLf
        End If
        ' All six Branch…Combined flags must be clear, so a single combine between any two of
        ' branches 2, 4, 6 and 8 blocks the remark. Only SlotFlags 1 and 2 count here.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StarRules.YangBladeScore <> 0 And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch6And8Combined Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀有制，羊刃无冲，极贵，为将相，主生杀之权。" & vbCrLf
        End If
        ' And binds before Or: stem 5 丙 with PillarGanZhi(2) 辛酉, or stem 5 辛 with PillarGanZhi(2)
        ' 丙申.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(2) = "辛酉" Or BaziChart.PillarNames(5) = "辛" And FourPillarsChart.PillarGanZhi(2) = "丙申" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、丙合辛生，镇掌权威之将。" & vbCrLf
        End If
        ' Stem flag 2 must be absent while tally 22 is nonzero and tally 23 is zero. Weight 1 must
        ' also exceed 35 and a strong SlotFlag must be set.
        If BaZiPatternDeterminer.PillarWeights(1) > 35 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And Not FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally22 <> 0 And StemBranchRules.ElementTally23 = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强七杀逢伏，宜从军或从事公检法等武职行业。" & vbCrLf
        End If
        ' Needs one FirstElementFlags entry from 0 to 3, and one flag from each of the stem pairs
        ' 1 or 2, 5 or 6, and 7 or 8.
        If (PillarRelations.FirstElementFlags(0) Or PillarRelations.FirstElementFlags(1) Or PillarRelations.FirstElementFlags(2) Or PillarRelations.FirstElementFlags(3)) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命逢三奇，带三合入局者，国家良臣。" & vbCrLf
        End If
        ' Each pillar 3 and 4 pairing carries its own stage-count gate. 癸亥 with 癸丑, in either
        ' order, needs the 子 count at 0. 丁巳 then 丁未, or 己未 then 己巳, needs the 午 count at 0. 戊辰
        ' then 戊午 needs the 巳 count at 0. After that, one of month-row flags 7 to 10 must be set,
        ' and none of the combine or clash flags for branch pairs 2–6, 2–8, 4–6 and 4–8 may be
        ' set. Pairs 2–4 and 6–8 are not consulted.
        If ((FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Or FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "癸亥") And FourPillarsChart.TwelveStageCounts(1) = 0 Or (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "丁未" Or FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "己巳") And FourPillarsChart.TwelveStageCounts(7) = 0 Or FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "戊午" And FourPillarsChart.TwelveStageCounts(6) = 0) And (FourPillarsChart.BranchTenGodFlags(1, 7) Or FourPillarsChart.BranchTenGodFlags(1, 8) Or FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch2And6Clashed And Not PillarRelations.Branch2And8Clashed And Not PillarRelations.Branch4And6Clashed And Not PillarRelations.Branch4And8Clashed Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日时双拱禄中庭，金匮藏珠格最清，至贵至高君子命，无忧无虑到公卿。" & vbCrLf
        End If
        ' Five exact pairings of PillarGanZhi(3) and (4), each in one order only. Then tally 23
        ' must be zero, one of month-row flags 5, 6 or 2 must be set, and the same eight combine
        ' and clash exclusions as the rule above apply.
        If (FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Or FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Or FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "甲子" Or FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Or FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "戊午") And StemBranchRules.ElementTally23 = 0 And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 2)) And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch2And6Clashed And Not PillarRelations.Branch2And8Clashed And Not PillarRelations.Branch4And6Clashed And Not PillarRelations.Branch4And8Clashed Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、拱贵纯粹，将相贵命。" & vbCrLf
        End If
        ' Stem flag 2 plus flag 7 or 8, with tally 42 above 8 and tallies 44 and 41 each below 8.
        If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、杀旺印轻，出仕定居武将。" & vbCrLf
        End If
        ' IsVoidBranch is compared with 0 here, so any nonzero result blocks.
        If StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(7), BaziChart.PillarNames(2)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) = 0 And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) = 0 And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) = 0 And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch6And8Combined And Not PillarRelations.Branch2And6Combined Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年时贵人交互，且无死绝冲破空亡，如喜用配合得宜，必居极品之贵。" & vbCrLf
        End If
        ' Any nonzero YangBladeScore with stem flag 3 fires this, with no strength test.
        If StarRules.YangBladeScore <> 0 And FourPillarsChart.TenGodInStems(3) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官有刃，将相之财。" & vbCrLf
        End If
        ' Each of the two tally sums needs at least 1. For example, 29 = 0 with 27 = 1 satisfies
        ' the first.
        If FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 1 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 1 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏官有制有生，威镇边疆。" & vbCrLf
        End If
        ' A chart with IsPillarFlag19 gets this line and, when Gender2 is 女, the similar line
        ' below as well.
        If BaZiPatternDeterminer.IsPillarFlag19 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神格之人，适合饮食、餐饮、公关人员、招待人员等职业。" & vbCrLf
        End If
        ' IsPillarFlag18 fires this unconditionally. The female variant further down adds tally
        ' and weight limits.
        If BaZiPatternDeterminer.IsPillarFlag18 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官格之人，适合饮食、餐饮、证券、期货、休闲产业、公关人员、招待人员等职业。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.IsPillarFlag19 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神格之人，适合护士、空姐、幼师、歌手、演员、舞蹈家、绘画、模特、美发、美容等职业。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.IsPillarFlag20 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正印格之人，适合护士、空姐、幼师、研究、开发、发明、美发、美容等工作等职业。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.IsPillarFlag17 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏财格之人，适合护士、空姐、幼师等职业。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And BaziChart.PillarNames(5) = "丁" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、丁日干之人，适合护士、空姐、幼师等职业。" & vbCrLf
        End If
        ' Adds tally 24 above 0 and weight 1 below 18 to the female IsPillarFlag18 case.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.IsPillarFlag18 And StemBranchRules.ElementTally24 > 0 And BaZiPatternDeterminer.PillarWeights(1) < 18 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官格带正印之人，适合护士、空姐、幼师、模特、企划、美发、美容等职业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag15 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀格之人，适合歌手、演员、舞蹈家、绘画、证券、期货等职业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag14 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正官格之人，适合银行、会计等工作。" & vbCrLf
        End If
        ' PillarWeights(5) above 20 gates this rule and the next two, so a weight of exactly 20
        ' fails them all.
        If (BaZiPatternDeterminer.IsPillarFlag20 Or BaZiPatternDeterminer.IsPillarFlag21) And BaZiPatternDeterminer.PillarWeights(5) > 20 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正偏印格得食伤泄秀有力，适合歌手、演员、舞蹈家、绘画、企划等职业。" & vbCrLf
        End If
        If (BaZiPatternDeterminer.IsPillarFlag0 Or BaZiPatternDeterminer.IsPillarFlag1) And BaZiPatternDeterminer.PillarWeights(5) > 20 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、建禄格或羊刃格得食伤泄秀有力，适合歌手、演员、舞蹈家、绘画、文学作家、词曲作家等职业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag17 And BaZiPatternDeterminer.PillarWeights(5) > 20 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏财格得食伤泄秀有力，适合歌手、演员、舞蹈家、绘画、文学作家、词曲作家、饮食、餐饮、证券、期货、游乐、旅游观光等职业。" & vbCrLf
        End If
        ' Each of the following day-stem and month-branch rules tests a single character. At most
        ' one of the 甲 and 乙 rules, and at most one of the 卯, 辰 and 亥 rules, can fire.
        If BaziChart.PillarNames(5) = "甲" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、甲日生人，条件好者，适合做模特职业。" & vbCrLf
        End If
        If BaziChart.PillarNames(5) = "乙" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、乙日生人，条件好者，适合做模特职业。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "卯" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、卯月生人，条件好者，适合做模特职业。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "辰" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、辰月生人，适合做研究、发明、开发等工作。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "亥" Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、亥月生人，适合做研究、发明、开发等工作。" & vbCrLf
        End If
        ' Either pattern flag will do, with tally 24 above 0.
        If (BaZiPatternDeterminer.IsPillarFlag19 Or BaZiPatternDeterminer.IsPillarFlag18) And StemBranchRules.ElementTally24 > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食伤格带有印星者，适合诗人、作家、词曲作家等职业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag15 And StemBranchRules.ElementTally24 > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀格带正印，适合诗人、作家、词曲作家、企划等职业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag20 And StemBranchRules.ElementTally22 > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正印格带七杀，适合诗人、作家、词曲作家、企划等职业。" & vbCrLf
        End If
        ' Tallies 29 and 27 must both be above 0.
        If BaZiPatternDeterminer.IsPillarFlag20 And StemBranchRules.ElementTally29 > 0 And StemBranchRules.ElementTally27 > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正印格带食伤，适合诗人、作家、词曲作家、企划、饮食、餐饮等职业。" & vbCrLf
        End If
        ' IsPillarFlag11 fires this unconditionally, and fires a second line further down when
        ' tally 27 exceeds 3.
        If BaZiPatternDeterminer.IsPillarFlag11 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从儿格，适合做企划、研究、开发、发明、饮食、餐饮等工作。" & vbCrLf
        End If
        ' Tally 28 must exceed 2, so at least 3 if it holds whole numbers.
        If BaZiPatternDeterminer.IsPillarFlag12 And StemBranchRules.ElementTally28 > 2 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从旺格，适合做休闲产业。" & vbCrLf
        End If
        ' IsPillarFlag9 alone fires this and the later 从杀格 line, so such a chart gets two remarks
        ' from one flag.
        If BaZiPatternDeterminer.IsPillarFlag9 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从杀格，适合做企划、休闲产业。" & vbCrLf
        End If
        ' Weights 1 and 2 must be above 25 and weights 3, 4 and 5 below 5. Weights 30, 28, 4, 2, 1
        ' fire; a weight 5 of exactly 5 fails. The next rule swaps the roles of weights 2 and 5.
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And BaZiPatternDeterminer.PillarWeights(2) > 25 And BaZiPatternDeterminer.PillarWeights(3) < 5 And BaZiPatternDeterminer.PillarWeights(4) < 5 And BaZiPatternDeterminer.PillarWeights(5) < 5 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、母子同心格，适合做企划、研究、开发、发明等工作。" & vbCrLf
        End If
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And BaZiPatternDeterminer.PillarWeights(5) > 25 And BaZiPatternDeterminer.PillarWeights(3) < 5 And BaZiPatternDeterminer.PillarWeights(4) < 5 And BaZiPatternDeterminer.PillarWeights(2) < 5 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、吾子同心格，适合做企划、饮食、餐饮等职业。" & vbCrLf
        End If
        ' Tally 30 must exceed 3 on top of the pattern flag.
        If BaZiPatternDeterminer.IsPillarFlag7 And StemBranchRules.ElementTally30 > 3 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从财格之人，适合做证券、期货、休闲产业。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag11 And StemBranchRules.ElementTally27 > 3 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从儿格之人，适合做证券、期货。" & vbCrLf
        End If
        If BaZiPatternDeterminer.IsPillarFlag9 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、从杀格之人，适合做证券、期货。" & vbCrLf
        End If
        If BaZiPatternDeterminer.HasTransformation Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、化气格之人，适合做证券、期货。" & vbCrLf
        End If
        ' Tally 28 must be above 2 and above tally 25, with weight 1 above 40. A tally 28 of 3
        ' against a tally 25 of 3 fails the second test.
        If StemBranchRules.ElementTally28 > 2 And StemBranchRules.ElementTally28 > StemBranchRules.ElementTally25 And BaZiPatternDeterminer.PillarWeights(1) > 40 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、劫财旺之人，很容易做玩具、游戏娱乐、或赌博性质的行业。" & vbCrLf
        End If
        ' NobleCount must exceed 2, so 2 fails.
        If StarRules.NobleCount > 2 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、天乙贵人多，适合做公关人员、招待人员。" & vbCrLf
        End If
    End Sub

End Module
