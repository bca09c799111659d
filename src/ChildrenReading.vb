''' <summary>
''' Builds the children section of a chart reading as one growing text in Report, with each finding
''' numbered. BuildChildrenReport clears Report and the private counter and writes the section
''' header. It then runs a fixed list of independent tests over chart data held in BaziChart,
''' FourPillarsChart, LifeStageCalculator, StemBranchRules, StarRules, BaZiPatternDeterminer and
''' PillarRelations. Each test that passes increments the counter and appends one indented, numbered
''' line. AppendMoreChildrenNotes runs more tests the same way but resets nothing, so it must follow
''' BuildChildrenReport to keep one continuous numbered list. Both routines assign only Report and
''' the counter, so the other modules must already hold the current chart before either call.
''' </summary>
Module ChildrenReading
    ''' <summary>
    ''' Accumulates the whole children section. BuildChildrenReport replaces it with the header and
    ''' both routines only append after that, so reading it between the two calls gives just the
    ''' first part.
    ''' </summary>
    Public Report As String
    ''' <summary>
    ''' Running item number shared by both routines. It is incremented once per appended finding and
    ''' reset to 0 only in BuildChildrenReport, which is why AppendMoreChildrenNotes continues the
    ''' same sequence instead of restarting at 1.
    ''' </summary>
    Private itemNumber As Short
    ''' <summary>
    ''' Rebuilds the section from scratch. Each If below is independent of the others, reads the
    ''' chart state left in the other modules, and on success adds one numbered line, so the output
    ''' order is the order of the tests in this body. VB's And and Or evaluate every operand, so
    ''' each function named in a condition is called even when an earlier operand already decides
    ''' the result.
    ''' </summary>
    Public Sub BuildChildrenReport()
        ' Both resets must happen before the header is written; without them a second chart would
        ' inherit the previous chart's numbering and text.
        itemNumber = 0
        Report = ""
        ' Each later line is two full-width spaces, the current itemNumber, the enumeration comma
        ' and the text, ending in vbCrLf. The first passing test therefore prints as item 1 under
        ' this header.
        Report = Report & "四、子女： (富贵难保子孙全，富贵难保子孙贤) " & vbCrLf
        ' Read left to right: ElementTotals(3) plus ElementTotals(4) of at least 6,
        ' ElementTotals(2) zero, no 丑 and no 辰, and a month branch PillarNames(4) of 巳, 午 or 未.
        ' TwelveStageCounts is indexed from 1 at 子 throughout this module, as the 卯酉 and 辰戌丑未
        ' tests below show. Example: totals 4 and 2 sum to 6 and pass the first clause; 3 and 2
        ' fail.
        If (FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4)) >= 6 And FourPillarsChart.ElementTotals(2) = 0 And FourPillarsChart.TwelveStageCounts(2) = 0 And FourPillarsChart.TwelveStageCounts(5) = 0 And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、火炎土躁，少子或无子。" & vbCrLf
        End If
        ' Counterpart of the test above: ElementTotals(0) plus ElementTotals(2) of at least 6,
        ' ElementTotals(3) zero, no 未 (8) and no 戌 (11) counted, and a month branch of 亥 or 子. The
        ' two tests never both fire because their month-branch lists share no branch.
        If (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) >= 6 And FourPillarsChart.ElementTotals(3) = 0 And FourPillarsChart.TwelveStageCounts(8) = 0 And FourPillarsChart.TwelveStageCounts(11) = 0 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、金寒水冷，少子或无子。" & vbCrLf
        End If

        ' Needs SlotFlags(4) or SlotFlags(3), and ElementTally25 plus ElementTally28 equal to
        ' zero. ElementTally27 plus ElementTally29 must be at most 1, and ElementTally48 and
        ' ElementTally45 must each be at most 8. At least one of three tally pairs (24+21, 26+30,
        ' 23+22) must reach 3. Example: tallies 24=2 and 21=1 give 3 and satisfy the last group
        ' alone.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) <= 1 And StemBranchRules.ElementTally48 <= 8 And StemBranchRules.ElementTally45 <= 8 And ((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3 Or (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 3 Or (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无比劫，食伤轻，印绶、财星或官杀重重，少子或无子。" & vbCrLf
        End If

        ' Shares the first two clauses with the test above but inverts the rest. Here 27+29 must
        ' reach 3, ElementTally48 or ElementTally45 must reach 14, and tallies 24, 21, 26 and 30
        ' must all be zero. Since 27+29 cannot be both at most 1 and at least 3, the two tests
        ' never both fire.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) >= 3 And (StemBranchRules.ElementTally48 >= 14 Or StemBranchRules.ElementTally45 >= 14) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无比劫，食伤重，无印绶或财星，少子或无子。" & vbCrLf
        End If

        ' Five alternatives are joined by Or. The first three match a 食 or 伤 label in ColumnLabels
        ' 0, 1 or 2 with 印 or 枭 in PillarStems row 0, 1 or 3 at column 1; the texts below read
        ' ColumnLabels(2) as the hour stem and row 3 as the hour branch. The last two match 食/伤 in
        ' column 0 or 1 against 印/枭 in the other column. The closing clause accepts either
        ' ElementTally48 or ElementTally45 at or below 8.
        If (((LifeStageCalculator.ColumnLabels(0) = "食" Or LifeStageCalculator.ColumnLabels(0) = "伤") And (LifeStageCalculator.PillarStems(0, 1) = "印" Or LifeStageCalculator.PillarStems(0, 1) = "枭")) Or ((LifeStageCalculator.ColumnLabels(1) = "食" Or LifeStageCalculator.ColumnLabels(1) = "伤") And (LifeStageCalculator.PillarStems(1, 1) = "印" Or LifeStageCalculator.PillarStems(1, 1) = "枭")) Or ((LifeStageCalculator.ColumnLabels(2) = "食" Or LifeStageCalculator.ColumnLabels(2) = "伤") And (LifeStageCalculator.PillarStems(3, 1) = "印" Or LifeStageCalculator.PillarStems(3, 1) = "枭")) Or ((LifeStageCalculator.ColumnLabels(0) = "食" Or LifeStageCalculator.ColumnLabels(0) = "伤") And (LifeStageCalculator.ColumnLabels(1) = "印" Or LifeStageCalculator.ColumnLabels(1) = "枭")) Or ((LifeStageCalculator.ColumnLabels(1) = "食" Or LifeStageCalculator.ColumnLabels(1) = "伤") And (LifeStageCalculator.ColumnLabels(0) = "印" Or LifeStageCalculator.ColumnLabels(0) = "枭"))) And (StemBranchRules.ElementTally48 <= 8 Or StemBranchRules.ElementTally45 <= 8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤与印同柱或紧贴，食伤轻，不利子女。" & vbCrLf

        End If


        ' All three flags must be true. ColumnFlags(2) is the hour-column flag that
        ' AppendMoreChildrenNotes also pairs with its hour-stem tests.
        If FourPillarsChart.SpareFlag19 And FourPillarsChart.SpareFlag20 And LifeStageCalculator.ColumnFlags(2) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤为用，又时柱为喜用，主子女多，且子女贤孝。" & vbCrLf

        End If
        ' SpareFlag19 and SpareFlag20 must both be false, and the hour-stem label must be one of
        ' eight values whose own flag is false: 比 with SpareFlag17, 劫 18, 官 13, 杀 14, 才 21, 财 22,
        ' 印 15, 枭 16. The later hour-stem tests use the same label-to-flag pairing, so a change to
        ' one mapping should be made in all of them. An hour stem labelled 食 or 伤 never matches
        ' here.
        If Not FourPillarsChart.SpareFlag19 And Not FourPillarsChart.SpareFlag20 And ((LifeStageCalculator.ColumnLabels(2) = "比" And Not FourPillarsChart.SpareFlag17) Or (LifeStageCalculator.ColumnLabels(2) = "劫" And Not FourPillarsChart.SpareFlag18) Or (LifeStageCalculator.ColumnLabels(2) = "官" And Not FourPillarsChart.SpareFlag13) Or (LifeStageCalculator.ColumnLabels(2) = "杀" And Not FourPillarsChart.SpareFlag14) Or (LifeStageCalculator.ColumnLabels(2) = "才" And Not FourPillarsChart.SpareFlag21) Or (LifeStageCalculator.ColumnLabels(2) = "财" And Not FourPillarsChart.SpareFlag22) Or (LifeStageCalculator.ColumnLabels(2) = "印" And Not FourPillarsChart.SpareFlag15) Or (LifeStageCalculator.ColumnLabels(2) = "枭" And Not FourPillarsChart.SpareFlag16)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤与时柱为忌神，主子女少，且易受子女拖累，也主本人晚年孤独。" & vbCrLf

        End If
        ' Applies to female charts only. The day-branch label PillarStems(2,1) must be 食 with
        ' SpareFlag19 true, and 枭 must sit on the hour stem or the hour branch (ColumnLabels(2) or
        ' PillarStems(3,1)).
        If BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "食" And FourPillarsChart.SpareFlag19 And (LifeStageCalculator.ColumnLabels(2) = "枭" Or LifeStageCalculator.PillarStems(3, 1) = "枭") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日支上有食神，且为喜用，时上有偏印，可能有难产或子女不保的情况发生，晚年孤独。" & vbCrLf

        End If

        ' Needs an hour stem labelled 伤 plus an hour pillar from a fixed list of four stem-branch
        ' pairs: 乙未, 丙戌, 壬辰 or 辛丑. Stem and branch must both match within one pair, so 乙 with 戌
        ' fails.
        If LifeStageCalculator.ColumnLabels(2) = "伤" And ((BaziChart.PillarNames(7) = "乙" And BaziChart.PillarNames(8) = "未") Or (BaziChart.PillarNames(7) = "丙" And BaziChart.PillarNames(8) = "戌") Or (BaziChart.PillarNames(7) = "壬" And BaziChart.PillarNames(8) = "辰") Or (BaziChart.PillarNames(7) = "辛" And BaziChart.PillarNames(8) = "丑")) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时伤官坐库，头胎易流产，生女好养，生男孩则多病或残疾。" & vbCrLf

        End If
        ' Needs an hour stem labelled 官 and SpareFlag13 true. The eight-way test above reports a 官
        ' hour stem only when SpareFlag13, SpareFlag19 and SpareFlag20 are all false.
        If LifeStageCalculator.ColumnLabels(2) = "官" And FourPillarsChart.SpareFlag13 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时坐官星并且官星为喜用，子息贤孝有成，自己得享晚福。" & vbCrLf

        End If
        ' Uses the same four stem-branch pairs as the hour test above. They are checked on the
        ' year pillar (PillarNames 1 and 2) when ColumnLabels(0) is 食, and on the month pillar (3
        ' and 4) when ColumnLabels(1) is 食. Either side alone adds the item once.
        If (LifeStageCalculator.ColumnLabels(0) = "食" And ((BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(2) = "未") Or (BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(2) = "戌") Or (BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(2) = "辰") Or (BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(2) = "丑"))) Or (LifeStageCalculator.ColumnLabels(1) = "食" And ((BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(3) = "丙" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(3) = "壬" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(3) = "辛" And BaziChart.PillarNames(4) = "丑"))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神临墓，早年难养。" & vbCrLf

        End If
        ' Needs a day branch labelled 伤 with SpareFlag20 false. The hour-stem 伤 case with the same
        ' flag is a separate item further down, so a chart with both gets two lines.
        If LifeStageCalculator.PillarStems(2, 1) = "伤" And Not FourPillarsChart.SpareFlag20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日支伤官，不利子女，宜晚生。" & vbCrLf

        End If
        ' StarRules.IsVoidBranch is asked twice about the hour branch: once against the day
        ' pillar's GanZhi (index 3) and once against the year pillar's (index 1). Either one is
        ' enough. The texts in this module use PillarGanZhi 1, 3 and 4 for year, day and hour.
        If (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支空亡，子女要么福气大，要么无福。" & vbCrLf

        End If
        ' Exact string match of 丁 and 酉 on the day pillar (PillarNames 5 and 6) or on the hour
        ' pillar (7 and 8).
        If (BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(6) = "酉") Or (BaziChart.PillarNames(7) = "丁" And BaziChart.PillarNames(8) = "酉") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日柱或时柱为丁酉，不利子女。" & vbCrLf

        End If
        ' The year stem must be 甲, and GetStemElement must return 水 for each of the month, day and
        ' hour stems. One non-water stem among the three blocks the item.
        If BaziChart.PillarNames(1) = "甲" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "水" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "水" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、年干为甲，其它干为水，生于近水边。" & vbCrLf

        End If
        ' GetPillarElement is given whole GanZhi strings. The year pillar must yield 木, and both
        ' the day and the hour pillar must yield 金.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "金" And LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "金" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、年柱纳音为木，日柱时柱纳音为金，子息艰难。" & vbCrLf

        End If

        ' The hour stem must combine with the fetal stem FetalPillars(0). In addition, the hour
        ' branch index minus the fetal branch index from GetBranchIndex must be 1, -1 or -11.
        ' Example: hour index 5 and fetal 4 give 1; 4 and 5 give -1; an hour index 11 below the
        ' fetal one, such as 0 against 11, gives -11 and also counts.
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.FetalPillars(0)) And ((BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - BaziChart.GetBranchIndex(BaziChart.FetalPillars(1))) = 1 Or (BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - BaziChart.GetBranchIndex(BaziChart.FetalPillars(1))) = -1 Or (BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - BaziChart.GetBranchIndex(BaziChart.FetalPillars(1))) = -11) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时干与胎元天干相合，地支相连，出生时超过预产期多日。" & vbCrLf

        End If
        ' Applies to female charts with SlotFlags(0) or SlotFlags(1) set and ElementTally23 plus
        ' ElementTally22 equal to zero. Across this module, SlotFlags 0 and 1 appear wherever the
        ' texts say the day master is strong, and 3 and 4 wherever they say it is weak.
        If BaziChart.Gender2 = "女" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女日主旺，无官星，少子女，喜独身。" & vbCrLf

        End If

        ' Applies to female charts where TwelveStageCounts(4) plus TwelveStageCounts(10), the 卯
        ' and 酉 entries, reach 3. Example: two 卯 and one 酉 give 2 + 1 = 3 and fire; one of each
        ' gives 2 and does not.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.TwelveStageCounts(4) + FourPillarsChart.TwelveStageCounts(10)) >= 3 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女犯卯酉多者，易流产，不利子息。" & vbCrLf

        End If
        ' Here TenGodCounts is indexed by stem from 1 at 甲, as this test's text (丙 or 丁 at 3 and
        ' 4) and the 壬/癸 test below (9 and 10) show. Either count reaching 2, with both the day
        ' and the hour branch 寅, adds the item.
        If ((FourPillarsChart.TenGodCounts(3) >= 2 Or FourPillarsChart.TenGodCounts(4) >= 2) And BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "寅") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、天干有两个以上丙或丁，日支和时支为寅，易得双生儿。" & vbCrLf

        End If
        ' Same shape as the 丙/丁 test, using the 壬/癸 counts (9 and 10) and requiring both the day
        ' and the hour branch to be 申. A chart cannot satisfy both tests because the day branch
        ' cannot be 寅 and 申 at once.
        If ((FourPillarsChart.TenGodCounts(9) >= 2 Or FourPillarsChart.TenGodCounts(10) >= 2) And BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "申") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、天干有两个以上壬或癸，日支和时支为申，易得双生女。" & vbCrLf

        End If


        ' This test and the next read SpareFlag16 in opposite senses for a 枭 hour stem.
        If LifeStageCalculator.ColumnLabels(2) = "枭" And Not FourPillarsChart.SpareFlag16 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱偏印为忌神，子女多不听话，易养成不良嗜好或习惯，思想观念偏颇，与父母代沟深，不易引导感化。" & vbCrLf

        End If

        If LifeStageCalculator.ColumnLabels(2) = "枭" And FourPillarsChart.SpareFlag16 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时坐偏印为喜用，子女聪明达变，精明能干，悟性甚高，宜走科技路线。" & vbCrLf

        End If
        ' Needs an hour stem of 伤 with SpareFlag20 false. The earlier day-branch 伤 test uses the
        ' same flag, so a chart with 伤 in both places gets both items.
        If LifeStageCalculator.ColumnLabels(2) = "伤" And Not FourPillarsChart.SpareFlag20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱伤官为忌神，克子女，防子女有损伤。" & vbCrLf

        End If

        ' A 杀 hour stem here requires SpareFlag14 false and also TenGodStrengthFlags(4, 0) false.
        ' The next test takes the 杀 case with SpareFlag14 true and has no strength condition.
        If LifeStageCalculator.ColumnLabels(2) = "杀" And Not FourPillarsChart.SpareFlag14 And Not FourPillarsChart.TenGodStrengthFlags(4, 0) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱偏官为忌神，子女性情暴躁，我行我素，不易管教，多半难言孝顺。" & vbCrLf

        End If

        If LifeStageCalculator.ColumnLabels(2) = "杀" And FourPillarsChart.SpareFlag14 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱七杀，有制且为喜用，子女多而贵，但有晚得之倾向。" & vbCrLf

        End If
        ' Only the SpareFlag15-true case of a 印 hour stem is reported here. The false case is
        ' reported, under its own extra conditions, by the eight-way test near the top.
        If LifeStageCalculator.ColumnLabels(2) = "印" And FourPillarsChart.SpareFlag15 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱正印且为喜用，子女聪明仁慈，孝顺父母，待人亲切，平易近人，能成家立业。" & vbCrLf

        End If
        ' Accepts 财 or 才 on the hour stem and rejects 比 and 劫 on the hour branch
        ' (PillarStems(3,1)). SpareFlag21 and SpareFlag22 must both be true; either one alone is
        ' not enough.
        If (LifeStageCalculator.ColumnLabels(2) = "财" Or LifeStageCalculator.ColumnLabels(2) = "才") And (LifeStageCalculator.PillarStems(3, 1) <> "比") And (LifeStageCalculator.PillarStems(3, 1) <> "劫") And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag22 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱财为喜用，子女性急但做事积极，善于经营，决策迅速，具有商业才华。" & vbCrLf

        End If
        ' SpareFlag17 and SpareFlag18 must both be false, whichever of 比 or 劫 is on the hour stem.
        If (LifeStageCalculator.ColumnLabels(2) = "比" Or LifeStageCalculator.ColumnLabels(2) = "劫") And Not FourPillarsChart.SpareFlag17 And Not FourPillarsChart.SpareFlag18 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时干比劫为忌神，晚年所享受的儿女之福较少，因此对儿女要从小教育孝敬之道。" & vbCrLf

        End If



        ' Applies to female charts with TenGodStrengthFlags(4, 0) set and index 5 or 6 present in
        ' TenGodInStems. The next two tests reuse the same strength flag with different second
        ' conditions, so one chart can receive all three lines.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodStrengthFlags(4, 0) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神健旺，遇到财星，子女贤明，丈夫能发达。" & vbCrLf

        End If

        ' Adds to the shared strength flag a cap of 2 on tallies 23, 22, 26 and 30 combined, and
        ' requires four further tallies each under 8. Example: 23=1 and 26=1 give 2 and pass; a
        ' third hit among those four fails.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodStrengthFlags(4, 0) And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) <= 2 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally50 < 8 And StemBranchRules.ElementTally46 < 8 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神健旺，财官衰，儿子命贵，丈夫却不发达。" & vbCrLf

        End If

        ' Pairs the shared strength flag with the weak-side SlotFlags(4) or SlotFlags(3) on female
        ' charts.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodStrengthFlags(4, 0) And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神健旺，日主衰弱，有早产之忧。" & vbCrLf

        End If
        ' IsYangBlade is asked about the day stem against the hour branch, and SpareFlag18 must be
        ' false. The number is incremented once before the gender test. The female wording adds a
        ' childbirth clause to the otherwise shared male wording.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And Not (FourPillarsChart.SpareFlag18) Then
            itemNumber = itemNumber + 1
            If BaziChart.Gender2 = "女" Then
                Report = Report & "　　" & itemNumber & "、时坐羊刃为忌神，生子不顺，多半会开刀，且子女身材高大，个性强，不听话，难管教。" & vbCrLf
            End If
            If BaziChart.Gender2 = "男" Then
                Report = Report & "　　" & itemNumber & "、时坐羊刃为忌神，子女身材高大，个性强，不听话，难管教。" & vbCrLf
            End If

        End If

        ' Needs an hour stem of 杀 with index 4 present in TenGodInStems. SpareFlag14 is not read
        ' here, so this test can fire alongside either of the two 杀 hour-stem tests above.
        If LifeStageCalculator.ColumnLabels(2) = "杀" And FourPillarsChart.TenGodInStems(4) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱有偏官，有食制杀，和子女缘分较薄，子女多半会在文学界，艺术界，或军正界发挥所学而获得名望。" & vbCrLf

        End If
        ' Reuses the yang-blade check above without the SpareFlag18 condition. It adds a month
        ' stem labelled 才 or 财, with SpareFlag21 and SpareFlag22 both true.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (LifeStageCalculator.ColumnLabels(1) = "才" Or LifeStageCalculator.ColumnLabels(1) = "财") And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag22 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、月令财星为用，时见羊刃，晚年易因儿女耗累而困窘。" & vbCrLf

        End If
        ' Needs a year stem of 壬, non-zero stem counts at 1 and 6 (甲 and 己 in the indexing used
        ' above), and 寅 on the day or hour branch.
        If BaziChart.PillarNames(1) = "壬" And FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(6) <> 0 And (BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(8) = "寅") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、年干为壬，有甲己合土，日支或时支为寅，子女尊荣。" & vbCrLf

        End If
        ' IsProsperityBranch takes the hour stem and is tried against the day branch and then the
        ' hour branch. Either match adds the item once.
        If (StarRules.IsProsperityBranch(BaziChart.PillarNames(7), BaziChart.PillarNames(6)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(7), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日柱或时柱地支中有时禄，子孙富贵。" & vbCrLf

        End If
        ' Needs a year branch of 寅 with 巳 on the day branch or the hour branch.
        If BaziChart.PillarNames(2) = "寅" And (BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(8) = "巳") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、年支为寅，日支或时支为巳，木入火乡，子孙有忧，父母不得安宁。" & vbCrLf

        End If
        ' Needs ElementTally22 of at least 5 with ElementTally27 plus ElementTally29 at zero. A
        ' later test uses ElementTally22 of at least 4 together with ElementTally42 above 8.
        If StemBranchRules.ElementTally22 >= 5 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、满盘七杀无制，不利子息。" & vbCrLf

        End If

        ' Applies to male charts only and is keyed on the day-branch label PillarStems(2,1). The
        ' female day-branch 枭 case is the void test further down.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.PillarStems(2, 1) = "枭" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日坐偏印，妻易小产。" & vbCrLf

        End If

        ' Leaves the rule for a clash between the day and hour branches to
        ' LifeStageCalculator.IsBranchClash.
        If LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时支相冲，中年防子女或配偶有损伤。" & vbCrLf

        End If

        ' Two mirrored alternatives: strength flags (8,0) and (3,2) with indices 8 and 3 both in
        ' the stems, or flags (7,0) and (4,2) with 7 and 4 both in the stems. Each pairs column 0
        ' of one ten-god index with column 2 of the other, in the order of the text's 重 and 轻.
        If (FourPillarsChart.TenGodStrengthFlags(8, 0) And FourPillarsChart.TenGodStrengthFlags(3, 2) And FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(3)) Or (FourPillarsChart.TenGodStrengthFlags(7, 0) And FourPillarsChart.TenGodStrengthFlags(4, 2) And FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(4)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、柱中枭伤两现，且枭重伤轻，或柱中印食两现，且印重食轻，不利子女。" & vbCrLf

        End If

        ' And binds tighter than Or, so this is six alternatives. For each branch row 0 to 3, a
        ' flag of 3 or 4 must go with an IsTravelHorse hit on that row's branch, counted from the
        ' year or day branch. The last two alternatives are bare IsTravelHorse checks of the hour
        ' branch against the day and year branches; they need no ten-god flag, so such an hour
        ' branch alone fires the item.
        If (FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4)) And StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(2, 4)) And StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支或食伤临驿马，子女生在异乡或子女长大后在外地工作定居。" & vbCrLf

        End If
        ' Needs flag 1 on the hour stem with TenGodStrengthFlags(1, 2). The same strength flag
        ' appears below in the 官休又逢伤 test and in the female 官星处死地 test.
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.TenGodStrengthFlags(1, 2) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时上官星无气，子女难养。" & vbCrLf

        End If

        ' Needs a flag 5 on the year or month stem and a flag 6 on the year or month stem, not
        ' necessarily the same one. The hour stem must carry flag 7.
        If (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(1, 5)) And (FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.StemTenGodFlags(1, 6)) And FourPillarsChart.StemTenGodFlags(2, 7) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、年月财星克时印，防子伤残。" & vbCrLf
        End If
        ' Needs TenGodStrengthFlags(3, 0), at least 3 in ElementTally27, and ElementTally45 of 14
        ' or more. That is the same high mark the second weak-day-master test uses.
        If FourPillarsChart.TenGodStrengthFlags(3, 0) And StemBranchRules.ElementTally27 >= 3 And StemBranchRules.ElementTally45 >= 14 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、伤官太旺，难养子女。" & vbCrLf

        End If
        ' Needs flag 2 on both the year stem (row 0) and the hour stem (row 2). The month stem is
        ' not consulted.
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.StemTenGodFlags(2, 2) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、七杀持两头，难养子女。" & vbCrLf
        End If


        ' Needs flag 3 on all four branch rows; three out of four is not enough.
        If FourPillarsChart.BranchTenGodFlags(0, 3) And FourPillarsChart.BranchTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、伤官立四支，难养子女。" & vbCrLf

        End If
        ' GetLifeStage2 of the day stem on the hour branch must return exactly 沐, compared as a
        ' string.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "沐" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命生逢沐浴，不利头胎。" & vbCrLf

        End If
        ' Uses the same strength flag as the hour-stem official test, with index 3 present
        ' anywhere in the stems.
        If FourPillarsChart.TenGodStrengthFlags(1, 2) And FourPillarsChart.TenGodInStems(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、官休又逢伤，不利子女。" & vbCrLf

        End If

        ' Applies to female charts with the same strength flag and at least 3 in ElementTally27
        ' plus ElementTally29. Either tally 48 or tally 45 must be strictly above 8, so a value of
        ' 8 fails.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodStrengthFlags(1, 2) And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) >= 3 And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命官星处死地，又泄气太过，不利子女。" & vbCrLf

        End If

        ' Each of 丑, 辰, 未 and 戌 (indices 2, 5, 8, 11) must be counted exactly once. A chart with
        ' two 辰 and one each of the others fails the equality.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、辰戌丑未全，不利丈夫，又难生育。" & vbCrLf

        End If
        ' The day and hour branches must be 辰 and 戌 in either order; two 辰 or two 戌 do not count.
        If (BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "戌") Or (BaziChart.PillarNames(8) = "辰" And BaziChart.PillarNames(6) = "戌") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时辰戌两相冲，子女学习不佳。" & vbCrLf

        End If

        ' Repeats the earlier hour-branch void check and tries IsCanopyStar from the day branch
        ' and from the year branch. The Gender2 test sits last, but because And does not
        ' short-circuit, every call runs for every chart.
        If (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8))) And (StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命时临华盖遇空亡，难得子女。" & vbCrLf

        End If
        ' Needs ElementTally22 of at least 4 and ElementTally42 strictly above 8.
        If StemBranchRules.ElementTally22 >= 4 And StemBranchRules.ElementTally42 > 8 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、弱杀旺叠，一生易受伤。" & vbCrLf

        End If

        ' The day branch is tested for void only from the year pillar's GanZhi (index 1), as in
        ' the other day-branch void checks of AppendMoreChildrenNotes. It also needs a female
        ' chart with a day branch labelled 枭.
        If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) And BaziChart.Gender2 = "女" And LifeStageCalculator.PillarStems(2, 1) = "枭" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日支偏印逢空，易流产。" & vbCrLf

        End If


        ' Needs the strong-side SlotFlags and at least 4 in ElementTally24 plus ElementTally21.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身旺印多，不利子女。" & vbCrLf

        End If
        ' All four tallies 25, 28, 24 and 21 must be zero, tallies 23 plus 22 must be at least 4,
        ' and tally 43 or 42 must be above 8.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无印，无比劫，而官杀旺，难得子女。" & vbCrLf

        End If
        ' Any of the three stem columns may qualify: a 官 label on the year, month or hour stem
        ' whose GetLifeStage2 value is 长. The stage is always taken on the hour branch, whichever
        ' stem is tested.
        If (LifeStageCalculator.ColumnLabels(0) = "官" And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) = "长") Or (LifeStageCalculator.ColumnLabels(1) = "官" And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(8)) = "长") Or (LifeStageCalculator.ColumnLabels(2) = "官" And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、官星生旺，更得长生在时，子息聪明多俊秀。" & vbCrLf

        End If
        ' Needs ElementTally23 of at least 3 and index 1 present in the stems.
        If StemBranchRules.ElementTally23 >= 3 And FourPillarsChart.TenGodInStems(1) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、正官多见，多生女，少生男。" & vbCrLf

        End If
        ' Matches fixed hour pillars only: 丁酉, 丁亥, 癸卯 or 癸巳. An hour pillar of 丁酉 also satisfies
        ' the earlier day-or-hour 丁酉 test, so it yields two items.
        If (BaziChart.PillarNames(7) = "丁" And BaziChart.PillarNames(8) = "酉") Or (BaziChart.PillarNames(7) = "丁" And BaziChart.PillarNames(8) = "亥") Or (BaziChart.PillarNames(7) = "癸" And BaziChart.PillarNames(8) = "卯") Or (BaziChart.PillarNames(7) = "癸" And BaziChart.PillarNames(8) = "巳") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时得日贵，晚添贵子。" & vbCrLf

        End If
        ' Both StarRules virtue flags must be set, and the test applies only to female charts.
        If BaziChart.Gender2 = "女" And StarRules.HeavenlyVirtueFlag And StarRules.MonthlyVirtueFlag Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命逢天月二德，子女学业高。" & vbCrLf

        End If
        ' Needs an hour stem of 食 with SpareFlag19 true, and neither 印 nor 枭 on the hour branch.
        If LifeStageCalculator.ColumnLabels(2) = "食" And FourPillarsChart.SpareFlag19 And LifeStageCalculator.PillarStems(3, 1) <> "印" And LifeStageCalculator.PillarStems(3, 1) <> "枭" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时坐食神，子女秀而身肥，诚实聪明，晚年享儿女之福。" & vbCrLf

        End If

    End Sub
    ''' <summary>
    ''' Continues the numbered list that BuildChildrenReport started. It neither clears Report nor
    ''' resets itemNumber, so calling it first, or twice, appends to whatever text and count are
    ''' left over. The tests are again independent and keep their source order in the output.
    ''' </summary>
    Public Sub AppendMoreChildrenNotes()

        ' LonelyPhoenixFlag is compared with 0 rather than used as a Boolean. A female chart also
        ' needs flag 1 on the hour stem, the day branch or the hour branch.
        If BaziChart.Gender2 = "女" And StarRules.LonelyPhoenixFlag <> 0 And (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(3, 1)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、孤鸾入官星，必多子。" & vbCrLf

        End If
        ' Needs stem counts 5 and 6 (戊 and 己) of at least 2 each, and GetBranchElement of the
        ' month branch returning 火.
        If FourPillarsChart.TenGodCounts(5) >= 2 And FourPillarsChart.TenGodCounts(6) >= 2 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、四柱戊己土多，遇旺地，主儿孙为农业或军需之官或在农村为官。" & vbCrLf

        End If

        ' And binds tighter than Or. The left half is a flag 5 or 6 on the hour stem together with
        ' ColumnFlags(2); the right half is a flag 5 or 6 on the hour branch together with
        ' BranchGodPresent(3). Either half alone fires, and the next two tests follow the same
        ' shape with flag 1 and with flags 7 and 8.
        If (FourPillarsChart.StemTenGodFlags(2, 6) Or FourPillarsChart.StemTenGodFlags(2, 5)) And LifeStageCalculator.ColumnFlags(2) Or (FourPillarsChart.BranchTenGodFlags(3, 6) Or FourPillarsChart.BranchTenGodFlags(3, 5)) And LifeStageCalculator.BranchGodPresent(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、财现时柱，子女富有，自己有晚福。" & vbCrLf

        End If

        ' Uses the same stem and branch halves for flag 1. A chart with 官 on both the hour stem
        ' and the hour branch still adds only one item.
        If FourPillarsChart.StemTenGodFlags(2, 1) And LifeStageCalculator.ColumnFlags(2) Or FourPillarsChart.BranchTenGodFlags(3, 1) And LifeStageCalculator.BranchGodPresent(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、官现时柱，子女人格高尚，气质优雅，相貌堂堂，会出人头地。" & vbCrLf

        End If
        ' Uses flags 7 or 8 in the same two halves. Because these three tests are separate Ifs, an
        ' hour pillar with, say, 5 on the stem and 7 on the branch produces both the wealth item
        ' and the seal item.
        If (FourPillarsChart.StemTenGodFlags(2, 7) Or FourPillarsChart.StemTenGodFlags(2, 8)) And LifeStageCalculator.ColumnFlags(2) Or (FourPillarsChart.BranchTenGodFlags(3, 7) Or FourPillarsChart.BranchTenGodFlags(3, 8)) And LifeStageCalculator.BranchGodPresent(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、印星现时柱，子女聪明仁慈，孝顺父母。" & vbCrLf

        End If
        ' Six same-pillar pairings of flags 4 and 8, in both orders: year stem with year branch,
        ' month stem with month branch, and hour stem (stem row 2) with hour branch (branch row
        ' 3). The day pillar is not tested here.
        If (FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 8)) Or (FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.BranchTenGodFlags(0, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(1, 8)) Or (FourPillarsChart.StemTenGodFlags(1, 8) And FourPillarsChart.BranchTenGodFlags(1, 4)) Or (FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 8)) Or (FourPillarsChart.StemTenGodFlags(2, 8) And FourPillarsChart.BranchTenGodFlags(3, 4)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神与偏印同柱，子女多刑伤，或身体多病。" & vbCrLf

        End If

        ' Applies to male charts with flag 6 on the hour stem.
        If BaziChart.Gender2 = "男" And FourPillarsChart.StemTenGodFlags(2, 6) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时干偏财，子女慷慨善理财。" & vbCrLf

        End If
        ' Needs the weak-side SlotFlags, a non-zero ElementTally24 plus ElementTally21, and zero
        ' in tallies 27 plus 29. The next test mirrors it on the strong side with the two tally
        ' pairs swapped.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <> 0 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，有印绶，无食伤，子必多。" & vbCrLf

        End If

        If (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(0)) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) <> 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主旺，无印绶，有食伤，子必多。" & vbCrLf

        End If

        ' Needs SpareFlag19 or SpareFlag20, and index 3 or 4 in the stems but on no hour stem,
        ' since the hour-stem flags are compared with 0. PillarWeights(5) must also be above 25.
        ' The next test shares the text and looks at the hour pillar itself, so an hour branch
        ' flag can make both fire.
        If ((FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And FourPillarsChart.StemTenGodFlags(2, 3) = 0 And FourPillarsChart.StemTenGodFlags(2, 4) = 0 And BaZiPatternDeterminer.PillarWeights(5) > 25) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤为喜用，子女长相清秀，智略明敏，多才多艺，易获成就。" & vbCrLf
        End If

        ' The outer parentheses group the stem and branch halves before the weight test, so
        ' PillarWeights(5) above 25 applies to both. Example: hour branch flag 4 with
        ' BranchGodPresent(3) and a weight of 26 fires; the same with a weight of 25 does not.
        If ((FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And LifeStageCalculator.ColumnFlags(2) Or (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) And LifeStageCalculator.BranchGodPresent(3)) And BaZiPatternDeterminer.PillarWeights(5) > 25 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤现时柱，子女长相清秀，智略明敏，多才多艺，易获成就。" & vbCrLf

        End If

        ' Needs a day stem of 乙, 丁, 辛 or 癸 with a non-zero count of 午 (7), 酉 (10), 子 (1) or 卯 (4)
        ' respectively, in the 1-at-子 numbering. The branch may sit anywhere in the chart.
        If (BaziChart.PillarNames(5) = "乙" And FourPillarsChart.TwelveStageCounts(7) <> 0) Or (BaziChart.PillarNames(5) = "丁" And FourPillarsChart.TwelveStageCounts(10) <> 0) Or (BaziChart.PillarNames(5) = "辛" And FourPillarsChart.TwelveStageCounts(1) <> 0) Or (BaziChart.PillarNames(5) = "癸" And FourPillarsChart.TwelveStageCounts(4) <> 0) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤为日主之长生，子息荣华聪明。" & vbCrLf

        End If
        ' Both hour flags must hold, and one of three virtue checks made from the month branch
        ' must pass. Those are IsHeavenlyVirtue on the hour stem or on the hour branch, or
        ' IsMonthlyVirtue on the hour stem.
        If (LifeStageCalculator.ColumnFlags(2) And LifeStageCalculator.BranchGodPresent(3)) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、喜用神集于时柱，时上有天月德贵人，大都有子女，且子女贤孝得力，助父兴家。" & vbCrLf

        End If

        ' Three same-pillar pairs joined by Or: flag 3 on a stem with flag 2 on the branch of the
        ' same pillar, for the year, month and hour pillars.
        If FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(1, 2) Or FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 2) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、伤官坐杀主有子。" & vbCrLf

        End If

        ' Whole-string match of the day GanZhi. This test and the next compare against different
        ' fixed values, so at most one of them matches a chart.
        If FourPillarsChart.PillarGanZhi(3) = "壬午" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、古书认为，壬午（禄马同乡）日生人，大都子女发达。" & vbCrLf

        End If

        If FourPillarsChart.PillarGanZhi(3) = "癸巳" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、古书认为，癸巳（财官双美）日生人，大都子女发达。" & vbCrLf

        End If
        ' Needs flag 2 on the hour stem and index 3 or 4 anywhere in the stems.
        If FourPillarsChart.StemTenGodFlags(2, 2) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、七杀在时柱，有食伤制杀，有子而贵。" & vbCrLf

        End If
        ' For each branch row carrying flag 3 or 4, IsNoblemanBranch is asked from the year stem
        ' and from the day stem about that row's branch. The four row groups are joined by Or,
        ' which relies on And binding tighter.
        If (FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Or (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Or (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(2, 4)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(6)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6))) Or (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤临贵人，子女貌秀聪明，又主子女富贵。" & vbCrLf

        End If

        ' Applies to male charts with index 1 in the stems and ElementTally43 above 8.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally43 > 8 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、官星旺，得子早。" & vbCrLf

        End If

        ' Each branch row with flag 3 or 4 is tested against the PillarRelations flags that touch
        ' it. The year goes with 2And4, the month with 2And4 or 4And6, the day with 4And6 or
        ' 6And8, and the hour with 6And8.
        If (FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4)) And PillarRelations.Branch2And4Combined Or (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Or (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(2, 4)) And (PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) And PillarRelations.Branch6And8Combined Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤遭冲，不利子女。" & vbCrLf

        End If
        ' AllYang and AllYin are read only for the matching gender, so a male all-yin chart or a
        ' female all-yang chart adds nothing from this pair.
        If BaziChart.Gender2 = "男" And FourPillarsChart.AllYang Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、男命四柱纯阳，少子女或照顾不好子女。" & vbCrLf

        End If

        If BaziChart.Gender2 = "女" And FourPillarsChart.AllYin Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命四柱纯阴，少子女或照顾不好子女。" & vbCrLf

        End If

        ' Four conditions: tallies 26 plus 30 at least 2, tallies 23 plus 22 at least 2, tally 46
        ' or 50 above 8, and tally 43 or 42 above 8.
        If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 2 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 2 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、财官太旺，不利子女。" & vbCrLf

        End If
        ' Reads the PillarRelations day-hour flag directly; no check is made here.
        If PillarRelations.Branch6And8Clashed Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时相刑，不利子女，或子女难养。" & vbCrLf

        End If

        ' Needs index 1 or 2 in the stems, index 3 or 4 in the stems, and SpareFlag13 or
        ' SpareFlag14 set.
        If (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤破坏喜用神，少子或子不得力。" & vbCrLf

        End If
        ' Fires when both hour flags are false. The later pair of tests on BranchGodPresent(3)
        ' look at the branch flag alone.
        If Not (LifeStageCalculator.ColumnFlags(2)) And Not (LifeStageCalculator.BranchGodPresent(3)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、忌神集于时柱，子女缺乏吃苦耐劳精神，难以继承家业。本人在晚年享受儿女之福较少，反而可能为子女所累。因此子女小时候就要好好管教。" & vbCrLf

        End If
        ' Another direct read of a PillarRelations day-hour flag. Branch6And8Combined is also read
        ' by several other tests in this routine.
        If PillarRelations.Branch6And8Combined Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时相冲，在30至45岁之间，防子女意外受重伤。" & vbCrLf

        End If
        ' Fixed day-hour branch pairs, and the order matters: a 申 day with a 亥 hour, then a 巳 day
        ' with a 寅 hour. A 亥 day with a 申 hour does not match.
        If BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "亥" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、申日亥时生，不利子女。" & vbCrLf

        End If
        If BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "寅" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、巳日寅时生，不利子女。" & vbCrLf

        End If

        ' Has three parts: BaZiPatternDeterminer.PillarIndex above 40; ElementTally27 and
        ' ElementTally28 both non-zero; and a branch row with flag 1 whose branch is void. The
        ' year and day branches are tested for void from one pillar only (day and year
        ' respectively), the month and hour branches from both.
        If (BaZiPatternDeterminer.PillarIndex > 40 And (StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally28 <> 0)) And (FourPillarsChart.BranchTenGodFlags(0, 1) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 1) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 1) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 1) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主旺，官星落空亡，命局有伤官和劫财，不利子女。" & vbCrLf

        End If
        ' Applies to male charts with at least 4 in ElementTally29 plus ElementTally27 and tally
        ' 48 or 45 above 8.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4 And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、男命食伤多且旺，不利子女。" & vbCrLf

        End If

        ' IsLonelyStar and IsWidowStar are both keyed on the year branch and here are checked
        ' against the hour branch.
        If (StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsWidowStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱遇孤辰寡宿，暗示自己对子女的爱心不够或者家教不严，子孙中有一位不太孝顺。" & vbCrLf

        End If
        ' Three alternatives, one each for the month, day and hour pillars. Each needs a lonely or
        ' widow star on that branch, counted from the year branch, together with flag 3 or 4 on
        ' that pillar. The month and hour accept the flag on stem or branch; the day accepts it
        ' only on the branch.
        If ((StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsWidowStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4))) Or (StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or StarRules.IsWidowStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) And (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(2, 4)) Or (StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsWidowStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4) Or FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤与遇孤辰寡宿同柱，子女少或不得力，老来难靠子女。" & vbCrLf

        End If
        ' Each alternative takes one stem row with flag 1 or 2 and requires that stem to combine with
        ' none of the other three stems: year against month, day and hour; month against day, hour
        ' and year; hour against year, month and day.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、男命官杀混杂，子女不听话，难于管教。" & vbCrLf

        End If
        ' Both the day and the hour GanZhi must be exactly 甲子.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、甲子日甲子时，子女体质差，小时要好好照顾。" & vbCrLf

        End If
        ' These four tests cover each combination of day-stem and hour-stem polarity, so at most
        ' one fires. A stem for which GetStemPolarity returns neither 阳 nor 阴 fires none of them.
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、阳日阳时先生男。" & vbCrLf

        End If
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阴" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、阴日阴时先生女。" & vbCrLf

        End If
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阴" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、阳日阴时先生男后生女。" & vbCrLf

        End If
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、阴日阳时先生女后生男。" & vbCrLf

        End If

        ' Needs indices 1 and 2 in the stems and zero in tallies 26, 30, 36 and 40. It also needs
        ' 丑, 未 and 戌 all present (2, 8, 11) or 寅, 巳 and 申 all present (3, 6, 9). The last group is
        ' the same year/month/hour stem rule as the male test above, without a gender condition.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40) = 0 And ((FourPillarsChart.TwelveStageCounts(2) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(11) <> 0) Or (FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0)) And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、官杀混杂，命带三刑，无财星，多半是出生背景复杂。" & vbCrLf

        End If

        ' Needs indices 2, 6 and 8 all present in the stems.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(8) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、偏官、偏印、偏财全，多半出生背景复杂。" & vbCrLf

        End If

        ' For integer values this holds when CurrentYear - TrueSolarYear is from 24 to 44; both bounds
        ' are exclusive as written.
        If BaziChart.Gender2 = "女" And BaziChart.CurrentYear - BaziChart.TrueSolarYear > 23 And BaziChart.CurrentYear - BaziChart.TrueSolarYear < 45 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、如果怀孕，预产之年如与丈夫四柱时支相冲，要预防流产。" & vbCrLf

        End If
        ' GetLifeStage2 of the hour stem on the hour branch is called three times and compared
        ' with 死, 墓 and 绝; any one match fires.
        If LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支坐死墓绝，不利子女，或子女难养。" & vbCrLf

        End If

        ' Applies the same stage test to each pillar whose stem carries flag 3 or 4: year stem on
        ' year branch, month stem on month branch, hour stem on hour branch. Each stem is paired
        ' with its own branch, whereas the test above reads only the hour pillar.
        If (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝") Or (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(1, 4)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "绝") Or (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤坐死墓绝，不利子女。" & vbCrLf

        End If
        ' Four gender-by-day-stem-polarity cases. A chart with Gender2 of 男 or 女 and a polarity of
        ' 阳 or 阴 gets exactly one of them.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、遇七杀流年易生儿子。" & vbCrLf

        End If
        If BaziChart.Gender2 = "男" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、遇正官流年易生儿子。" & vbCrLf

        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、遇伤官流年易生儿子。" & vbCrLf

        End If
        If BaziChart.Gender2 = "女" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、遇食神流年易生儿子。" & vbCrLf

        End If
        ' Uses the same per-row void pattern as the official test above but on flag 4, for male
        ' charts with SpareFlag19. The female version two tests below is identical except for the
        ' gender and its text.
        If (BaziChart.Gender2 = "男" And FourPillarsChart.SpareFlag19) And (FourPillarsChart.BranchTenGodFlags(0, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神为喜用但落空亡，克损子女，自己福气少。子女入宗教界易有成就。" & vbCrLf

        End If
        ' Uses flag 2 with the same per-row void pattern, for male charts only and with no
        ' SpareFlag condition.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(0, 2) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 2) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 2) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 2) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、七杀落空亡，克损子女。" & vbCrLf

        End If
        If (BaziChart.Gender2 = "女" And FourPillarsChart.SpareFlag19) And (FourPillarsChart.BranchTenGodFlags(0, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神为喜用但落空亡，有流产之兆，且子女难养，自己福气少。" & vbCrLf

        End If
        ' Female counterpart on flag 3, gated by SpareFlag20 instead of SpareFlag19.
        If (BaziChart.Gender2 = "女" And FourPillarsChart.SpareFlag20) And (FourPillarsChart.BranchTenGodFlags(0, 3) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 3) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 3) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 3) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、伤官为喜用但落空亡，有流产之兆，且子女难养。" & vbCrLf

        End If
        ' Tests the hour branch for void from the year or the day pillar, with no other condition.
        ' BuildChildrenReport has the same check with different wording.
        If (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱落空亡，子女中至少有一位健康不良。" & vbCrLf

        End If
        ' Uses the flag 4 void pattern without any gender or SpareFlag condition. Any chart that
        ' passes the male or female 食 void test above therefore also passes this one.
        If (FourPillarsChart.BranchTenGodFlags(0, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食神落空亡，子女中至少有一位健康不良。" & vbCrLf

        End If
        ' Checks IsRobberyStar on the hour branch, counted from the year branch or from the day
        ' branch.
        If (StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支有劫煞，子女有个性，小时候比较难管教。" & vbCrLf

        End If
        ' This test and the next split on whether SpareFlag19 or SpareFlag20 is set and on
        ' BranchGodPresent(3). Each also requires index 3 or 4 in the stems.
        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And LifeStageCalculator.BranchGodPresent(3) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤为喜用，但子女宫为忌神，表明子女自身条件不好，但能帮助自己。" & vbCrLf

        End If

        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And FourPillarsChart.SpareFlag19 = 0 And FourPillarsChart.SpareFlag20 = 0 And LifeStageCalculator.BranchGodPresent(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤为忌神，但子女宫为喜用神，表明子女自身条件好、品质好，但却不能帮助自己。" & vbCrLf

        End If

        ' Checks IsWenChang on the hour branch from the year stem or the day stem, and needs
        ' BranchGodPresent(3).
        If (StarRules.IsWenChang(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) And LifeStageCalculator.BranchGodPresent(3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时柱带文昌，主子女聪明有学位、技术、专长或者比较好的文凭。" & vbCrLf

        End If

        ' And binds tighter than Or inside the first group: either PillarWeights(3) above 20, or
        ' flag 1 on both the stem and the branch of the year, month or hour pillar. Outside it,
        ' the test needs PillarWeights(1) above 20, index 1 in the stems, ElementTally27 zero and
        ' PillarWeights(3) below 35. Example: a weight 3 of 25 passes both bounds; 36 fails even
        ' with the same-pillar flags.
        If (BaZiPatternDeterminer.PillarWeights(3) > 20 Or FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 1)) And BaZiPatternDeterminer.PillarWeights(1) > 20 And FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally27 = 0 And BaZiPatternDeterminer.PillarWeights(3) < 35 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身旺官旺，无伤官，子女孝顺贤良。" & vbCrLf

        End If

        ' Needs index 4 in the stems, SpareFlag19 or SpareFlag20, index 5 or 6 in the stems, and
        ' SpareFlag21 or SpareFlag22.
        If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤及财为喜用，子女必才学兼优。" & vbCrLf

        End If

        ' Needs SpareFlag21 or 22, SpareFlag13 or 14, flag 1 or 2 on the hour stem, and flag 5 or
        ' 6 on the month stem.
        If (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And (FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14) And (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时上见正偏官，月柱见财，皆为喜用，子女孝顺且得力。" & vbCrLf

        End If

        ' Thresholds on BaZiPatternDeterminer.PillarWeights: index 2 above 40 and index 4 below
        ' 14. The weight tests that follow pair index 1 with the texts' 日主, 2 with 印, 3 with 官杀, 4
        ' with 财 and 5 with 食伤.
        If BaZiPatternDeterminer.PillarWeights(2) > 40 And BaZiPatternDeterminer.PillarWeights(4) < 14 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、印旺财轻，不利子女，最好让子女拜干亲。" & vbCrLf

        End If
        ' Needs weight 1 above 30 and weight 5 above 24, with index 3 or 4 in the stems.
        If BaZiPatternDeterminer.PillarWeights(1) > 30 And BaZiPatternDeterminer.PillarWeights(5) > 24 And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主健旺，有食伤而无印星，子女必多。" & vbCrLf

        End If
        ' Needs weight 1 below 15, weight 5 above 35, weight 2 strictly between 15 and 35, and
        ' weight 4 below 10. Example: weights 10, 40, 20 and 5 pass; a weight 2 of exactly 15
        ' fails.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(5) > 35 And BaZiPatternDeterminer.PillarWeights(2) > 15 And BaZiPatternDeterminer.PillarWeights(2) < 35 And BaZiPatternDeterminer.PillarWeights(4) < 10 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，食伤重，有印星而无财星坏印，必有子女。" & vbCrLf

        End If
        ' Three stem rows are joined by Or. Each needs flag 3 or 4 on the year, month or hour
        ' stem, no 3 or 4 on that pillar's branch, and that stem combining with none of the other
        ' three stems. The inner If then also requires indices 7 and 8 to be absent from the
        ' stems.
        If (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4)) And Not (FourPillarsChart.BranchTenGodFlags(0, 3)) And Not (FourPillarsChart.BranchTenGodFlags(0, 4)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(1, 4)) And Not (FourPillarsChart.BranchTenGodFlags(1, 3)) And Not (FourPillarsChart.BranchTenGodFlags(1, 4)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And Not (FourPillarsChart.BranchTenGodFlags(3, 3)) And Not (FourPillarsChart.BranchTenGodFlags(3, 4)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(3)) Then
            ' The counter moves only if this inner test passes as well as the outer one.
            If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) Then
                itemNumber = itemNumber + 1
                Report = Report & "　　" & itemNumber & "、食伤星未被印星克破，亦未被合成它神，一定有子。" & vbCrLf

            End If

        End If
        ' Needs flag 9 or 10 on the hour stem and no 1 or 2 on the hour branch. The hour stem must
        ' combine with none of the year, day and month stems. Weight 1 must be below 15, and
        ' neither index 1 nor index 2 may be in the stems.
        If (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And Not (FourPillarsChart.BranchTenGodFlags(3, 1)) And Not (FourPillarsChart.BranchTenGodFlags(3, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), BaziChart.PillarNames(3)) And BaZiPatternDeterminer.PillarWeights(1) < 15 And Not (FourPillarsChart.TenGodInStems(1)) And Not FourPillarsChart.TenGodInStems(2) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，比劫现时柱不受破坏，可享子女之福。" & vbCrLf

        End If
        ' Needs weight 1 below 15, weight 5 above 15 and weight 3 below 7.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(1) < 25 And BaZiPatternDeterminer.PillarWeights(5) > 15 And BaZiPatternDeterminer.PillarWeights(3) < 7 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无官杀，有食伤比劫，有子女。" & vbCrLf

        End If
        ' The weak-day-master variants share weight 1 below 15 and differ in weights 2 to 5. This
        ' one needs weight 4 exactly 0 and weight 5 strictly between 10 and 20.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(4) = 0 And BaZiPatternDeterminer.PillarWeights(5) > 10 And BaZiPatternDeterminer.PillarWeights(5) < 20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无财星，食伤轻，有子女。" & vbCrLf

        End If
        ' Needs weight 4 of zero, weight 2 strictly between 10 and 20, and weight 3 above 20.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(4) = 0 And BaZiPatternDeterminer.PillarWeights(2) > 10 And BaZiPatternDeterminer.PillarWeights(2) < 20 And BaZiPatternDeterminer.PillarWeights(3) > 20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无财星有印，又有旺官，有子女。" & vbCrLf

        End If

        ' Needs weight 4 strictly between 0 and 20 and weights 2 and 3 both above 20. A chart
        ' matching the test above, with weight 4 of 0, cannot match this one.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(4) > 0 And BaZiPatternDeterminer.PillarWeights(4) < 20 And BaZiPatternDeterminer.PillarWeights(2) > 20 And BaZiPatternDeterminer.PillarWeights(3) > 20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，财星轻，官印均旺，有子女。" & vbCrLf

        End If

        ' Strong-side variant: weight 1 above 25, weight 2 strictly between 13 and 25, and weight
        ' 4 below 6.
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And BaZiPatternDeterminer.PillarWeights(2) > 13 And BaZiPatternDeterminer.PillarWeights(2) < 25 And BaZiPatternDeterminer.PillarWeights(4) < 6 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主强，有印无财，有子女。" & vbCrLf

        End If

        ' Needs weight 1 above 20, weight 2 of at least 25, and weights 4 and 5 both below 6. A
        ' weight 2 of exactly 25 passes here but fails the previous test, which needs it below 25.
        If BaZiPatternDeterminer.PillarWeights(1) > 20 And BaZiPatternDeterminer.PillarWeights(2) >= 25 And BaZiPatternDeterminer.PillarWeights(4) < 6 And BaZiPatternDeterminer.PillarWeights(5) < 6 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主强，印星健旺，财及食伤皆弱，少子女。" & vbCrLf

        End If

        ' Needs weight 1 above 28, at least 3 in ElementTally25 plus ElementTally28, weight 2
        ' above 16, and weight 3 below 6.
        If BaZiPatternDeterminer.PillarWeights(1) > 28 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 And BaZiPatternDeterminer.PillarWeights(2) > 16 And BaZiPatternDeterminer.PillarWeights(3) < 6 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主强比劫多，无官杀，有印，有子女。" & vbCrLf

        End If

        ' Needs weight 1 above 28, weight 2 below 7, and weight 5 strictly between 10 and 18.
        If BaZiPatternDeterminer.PillarWeights(1) > 28 And BaZiPatternDeterminer.PillarWeights(2) < 7 And BaZiPatternDeterminer.PillarWeights(5) > 10 And BaZiPatternDeterminer.PillarWeights(5) < 18 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主强，无印星，食伤弱，有子女。" & vbCrLf

        End If
        ' Needs weight 1 below 15, weight 2 below 7, and weight 5 above 40.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(2) < 7 And BaZiPatternDeterminer.PillarWeights(5) > 40 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱无印星，食伤强旺，少子女。" & vbCrLf

        End If

        ' Needs weight 1 below 15, weight 2 strictly between 15 and 25, and weight 4 above 40.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(2) > 15 And BaZiPatternDeterminer.PillarWeights(2) < 25 And BaZiPatternDeterminer.PillarWeights(4) > 40 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱有印星，但有强财克印，少子女。" & vbCrLf

        End If
        ' Needs weight 1 below 15, weight 3 above 40, at least 3 in ElementTally22, and weight 5
        ' below 7.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(3) > 40 And StemBranchRules.ElementTally22 >= 3 And BaZiPatternDeterminer.PillarWeights(5) < 7 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，杀重无制，少子女。" & vbCrLf

        End If
        ' Needs weight 1 below 15, weight 2 strictly between 10 and 20, at least 3 in
        ' ElementTally27, and weight 5 above 37.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(2) > 10 And BaZiPatternDeterminer.PillarWeights(2) < 20 And StemBranchRules.ElementTally27 >= 3 And BaZiPatternDeterminer.PillarWeights(5) > 37 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身弱印轻而伤官重，少子女。" & vbCrLf

        End If

        ' Needs weight 1 above 20, weight 2 above 25 and weight 4 below 10. A chart with weight 2
        ' above 25 and weights 4 and 5 below 6 also meets the similar test above, so both items
        ' appear.
        If BaZiPatternDeterminer.PillarWeights(1) > 20 And BaZiPatternDeterminer.PillarWeights(2) > 25 And BaZiPatternDeterminer.PillarWeights(4) < 10 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强印旺，无财坏印，少子女。" & vbCrLf

        End If
        ' Switches to BaZiPatternDeterminer.BranchTally: indices 1 and 5 above 25, index 2 below
        ' 10, index 4 zero. The 丑 plus 辰 counts (2 and 5) must also total at least 2.
        If BaZiPatternDeterminer.BranchTally(1) > 25 And BaZiPatternDeterminer.BranchTally(5) > 25 And BaZiPatternDeterminer.BranchTally(2) < 10 And BaZiPatternDeterminer.BranchTally(4) = 0 And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) >= 2 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、四柱土金过湿，少子女。" & vbCrLf

        End If

        ' Needs BranchTally 1 above 15 and BranchTally 3 above 25, a month branch of 亥, 子 or 丑,
        ' BranchTally 4 of zero, and a day stem of 庚 or 辛.
        If BaZiPatternDeterminer.BranchTally(1) > 15 And BaZiPatternDeterminer.BranchTally(3) > 25 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And BaZiPatternDeterminer.BranchTally(4) = 0 And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、四柱金寒水冷，少子女。" & vbCrLf

        End If

        ' Needs BranchTally 2 above 15 and BranchTally 3 above 35, a month branch of 亥 or 子,
        ' BranchTally 1 below 13, BranchTally 5 of zero, and a day stem of 甲 or 乙. This test and
        ' the one above need different day-stem groups, so they never both fire.
        If BaZiPatternDeterminer.BranchTally(2) > 15 And BaZiPatternDeterminer.BranchTally(3) > 35 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And BaZiPatternDeterminer.BranchTally(1) < 13 And BaZiPatternDeterminer.BranchTally(5) = 0 And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、四柱水泛木浮，少子女。" & vbCrLf

        End If
        ' Needs weight 5 below 15 and a flag 3 or 4 stem whose own branch gives 墓 from
        ' GetLifeStage2. Only 墓 counts here, whereas the earlier test also accepts 死 and 绝.
        If BaZiPatternDeterminer.PillarWeights(5) < 15 And ((FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" Or (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(1, 4)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" Or (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤星入墓，不利子女。" & vbCrLf

        End If
        ' Needs index 3 or 4 and index 7 or 8 present in the stems, BranchTally 2 above 35, and
        ' BranchTally 5 below 12.
        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And BaZiPatternDeterminer.BranchTally(2) > 35 And BaZiPatternDeterminer.BranchTally(5) < 12 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤受克无救，易伤子。" & vbCrLf

        End If
        ' Needs BranchTally 1 below 15, index 9 in the stems, and BranchTally 5 of zero.
        If BaZiPatternDeterminer.BranchTally(1) < 15 And FourPillarsChart.TenGodInStems(9) And BaZiPatternDeterminer.BranchTally(5) = 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主弱，无食伤，不利子女，或子女难养。" & vbCrLf

        End If
        ' Uses exact counts: ElementTally24 equal to 3 and ElementTally29 equal to 1, plus
        ' BranchTally 4 below 12. Counts of 4 and 1, or 3 and 2, do not match.
        If StemBranchRules.ElementTally24 = 3 And StemBranchRules.ElementTally29 = 1 And BaZiPatternDeterminer.BranchTally(4) < 12 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、八字三印一食，不利子女。" & vbCrLf

        End If

        ' Needs flag 3 or 4 on the hour stem, with IsPeachBlossom on the hour branch counted from
        ' the year or the day branch. Any chart passing this also passes the plain hour-branch
        ' test that follows, so both lines appear.
        If (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支食伤坐桃花，子女交异性朋友早。" & vbCrLf

        End If
        If StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时支是桃花，子女貌美。" & vbCrLf

        End If

        ' Per-stem version of the peach-blossom check. The year stem goes with the year branch
        ' counted from the day branch; the month stem with the month branch and the hour stem with
        ' the hour branch, each counted from the year or day branch. The hour alternative repeats
        ' the condition of the first peach-blossom test, so such a chart gets all three lines.
        If (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(1, 4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) Or (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤坐桃花，子女貌美。" & vbCrLf

        End If

        ' Uses the same day-hour branch pairs as the 申亥 and 巳寅 tests earlier in this routine, with
        ' shorter wording, so a matching chart receives both versions.
        If BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "亥" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、申日亥时，不利子女。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "寅" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、巳日寅时，不利子女。" & vbCrLf

        End If
        ' Applies to female charts whose hour stem and hour branch carry flags 3 and 10 in either
        ' order; And binds before Or inside the parentheses.
        If (FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 10) Or FourPillarsChart.StemTenGodFlags(2, 10) And FourPillarsChart.BranchTenGodFlags(3, 3)) And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、女命时柱是劫财伤官，易因子女之事与邻居不和。" & vbCrLf

        End If
        ' Eight female twin tests follow, one for each branch value shared by the day and the
        ' hour: 辰, 戌, 丑, 未, 寅, 申, 巳, 亥. The day branch has one value, so at most one of the eight
        ' fires. 寅寅 and 申申 can still add to the earlier TenGodCounts-based twin tests, which have
        ' no gender condition.
        If BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "辰" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是辰，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "戌" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是戌，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "丑" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是丑，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(8) = "未" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是未，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "寅" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是寅，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "申" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是申，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "巳" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是巳，容易生生双胞胎。" & vbCrLf

        End If

        If BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(8) = "亥" And BaziChart.Gender2 = "女" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日时两支是亥，容易生生双胞胎。" & vbCrLf

        End If
        ' Five tests pick their text by day-stem pair (壬癸, 甲乙, 丙丁, 戊己, 庚辛) whenever SpareFlag19 or
        ' SpareFlag20 is set. Each stem belongs to one pair, so at most one fires. The element in
        ' each text is not the day stem's own: 壬 or 癸 selects the 木 text, 甲 or 乙 the 火 text, and
        ' so on round the cycle.
        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤是木且为喜用，子女性情忠厚仁慈，修身养性，仁人爱物，敬老尊贤，孝顺父母。" & vbCrLf

        End If

        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤是火且为喜用，子女性情热情刚烈，知书达理，进退得体，好胜心强，守法重礼。" & vbCrLf

        End If
        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤是土且为喜用，子女性情温厚耿直，言出必行，重视信用，深得人望，接近宗教。" & vbCrLf

        End If
        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤是金且为喜用，子女性情中义豪气，抑强扶弱，刚直不屈，直言不讳，善恶分明。" & vbCrLf

        End If
        If (FourPillarsChart.SpareFlag19 Or FourPillarsChart.SpareFlag20) And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、食伤是水且为喜用，子女性情聪明智慧，机谋权变，才华横溢，应变力强，是非分明。" & vbCrLf

        End If

        ' Needs weight 1 above 25 and SpareFlag21 or SpareFlag22. It also needs either index 5 or
        ' 6 in the stems with 9 or 10 on the hour stem, or index 5 or 6 in TenGodInBranches with 9
        ' or 10 on the hour branch.
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And ((FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) Or (FourPillarsChart.TenGodInBranches(5) Or FourPillarsChart.TenGodInBranches(6)) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强以财为用神，时柱逢比劫，子女个性刚强，独断独行，不纳忠言，人际关系不佳，易养成浪费习惯。" & vbCrLf

        End If
        ' Inside the last group, And binds tighter than Or. Flag 9 or 10 on the hour stem
        ' qualifies by itself. Flag 9 or 10 on the hour branch qualifies only if none of the six
        ' PillarRelations flags linking the hour branch with the year, month or day branch is set.
        If BaZiPatternDeterminer.PillarWeights(1) < 15 And (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10) Or (Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch6And8Combined And Not PillarRelations.Branch2And8Clashed And Not PillarRelations.Branch4And8Clashed And Not PillarRelations.Branch6And8Clashed) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10))) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身弱以比劫为用神，时柱逢比劫，子女懂事，积极进取，个性坚强，临事不惧，常能协助父母兴家立业。" & vbCrLf

        End If

        ' Needs weight 1 above 25, SpareFlag20, and flag 3 on the hour stem. The next test is the
        ' same with SpareFlag19 and flag 4.
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And FourPillarsChart.SpareFlag20 And FourPillarsChart.StemTenGodFlags(2, 3) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强以伤官泄秀为用神，时柱逢伤官，子女相貌俊秀，聪明活泼，领悟力高，才华横溢，十分活跃。" & vbCrLf

        End If
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And FourPillarsChart.SpareFlag19 And FourPillarsChart.StemTenGodFlags(2, 4) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强以食神泄秀为用神，时柱逢食神，子女温文敦厚，聪明敏锐，体格壮实，口才流利，人际关系良好，能富且贵。" & vbCrLf

        End If
        ' Needs weight 1 above 25, SpareFlag21 and SpareFlag13 both set, and weights 3 and 4 both
        ' above 18.
        If BaZiPatternDeterminer.PillarWeights(1) > 25 And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag13 And BaZiPatternDeterminer.PillarWeights(3) > 18 And BaZiPatternDeterminer.PillarWeights(4) > 18 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强健旺，财官生旺为喜用，子女身材适中，谈吐有力，做事客观，临事不惧，行事稳重。" & vbCrLf

        End If
        ' Needs weight 1 above 18 only, SpareFlag21, weight 2 above 28, and weight 4 above 20.
        If BaZiPatternDeterminer.PillarWeights(1) > 18 And FourPillarsChart.SpareFlag21 And BaZiPatternDeterminer.PillarWeights(2) > 28 And BaZiPatternDeterminer.PillarWeights(4) > 20 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、身强，印星健旺，取财星制印，子女个性正直，重视精神与物质生活，能修身养性，适应环境，调整行事手法，能尊重社会道德规范。" & vbCrLf

        End If
        ' Needs weight 1 above 24, weight 5 strictly between 10 and 20, and weights 2 and 4 both
        ' above 18.
        If BaZiPatternDeterminer.PillarWeights(1) > 24 And BaZiPatternDeterminer.PillarWeights(5) > 10 And BaZiPatternDeterminer.PillarWeights(5) < 20 And BaZiPatternDeterminer.PillarWeights(2) > 18 And BaZiPatternDeterminer.PillarWeights(4) > 18 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、日主健旺，伤官轻，见印星制伤官，但命局有财克印救伤官，子女聪明睿智，经济观念强，是做生意高手。" & vbCrLf

        End If
        ' Needs SpareFlag21 or SpareFlag22, flag 5 or 6 on the hour stem, and flag 9 or 10 on the
        ' hour branch.
        If (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、财为喜用坐于时干，时支是比劫，易因子女而破财。" & vbCrLf

        End If
        ' Needs a day stem of 甲 with an hour branch of 卯 and index 2 absent from the stems. No
        ' ten-god flag of the hour pillar is consulted.
        If Not FourPillarsChart.TenGodInStems(2) And BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(8) = "卯" Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、劫财羊刃伤官集于时柱，七杀不透，易因子女之事而破财。" & vbCrLf

        End If

        ' Needs flag 3 on every pillar: the year and month on stem or branch, the day on its
        ' branch only, and the hour on stem or branch. In contrast, the branch-only test in
        ' BuildChildrenReport does not let a stem stand in for any pillar.
        If (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 3)) And (FourPillarsChart.StemTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 3)) And FourPillarsChart.BranchTenGodFlags(2, 3) And (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(3, 3)) Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、四柱伤官，子息不安。" & vbCrLf

        End If
        ' Applies to female charts with flag 2 on the hour branch, the day-hour
        ' Branch6And8Combined flag set, and StarRules.YangBladeScore above 0.
        If BaziChart.Gender2 = "女" And FourPillarsChart.BranchTenGodFlags(3, 2) And PillarRelations.Branch6And8Combined And StarRules.YangBladeScore > 0 Then
            itemNumber = itemNumber + 1
            Report = Report & "　　" & itemNumber & "、时煞逢冲，羊刃无制，女多产厄。" & vbCrLf

        End If
    End Sub
End Module
