' Builds the career section of a chart reading as numbered lines of Chinese text in PrimaryText.
' It does this by running a fixed sequence of rule checks against values held on FourPillarsChart,
' StemBranchRules, StarRules, BaZiPatternDeterminer, LifeStageCalculator, PillarRelations and
' BaziChart. Those values are only read here, so they must already hold the current chart's
' results before BuildCareerText runs. Each matching rule bumps _retryCount and appends one line
' carrying that number, so items are numbered 1, 2, 3 in the order the checks appear. The opening
' group of education rules is made mutually exclusive through IsActive, while every later rule is
' tested on its own and any number of them may add a line.
Partial Module CareerReportBuilder
    ''' <summary>
    ''' Rebuilds the section from scratch on each call: the counter, the text and the gate are reset
    ''' first, so nothing from an earlier call survives. The method returns nothing, and its result
    ''' is left in PrimaryText.
    ''' </summary>
    Public Sub BuildCareerText()
        ' _retryCount is the item number printed before each line. Starting at 0 means the first
        ' matching rule is numbered 1.
        _retryCount = 0
        PrimaryText = ""
        ' IsActive gates the education rules up to the 假化气格 check. The first of them that matches
        ' sets it True, and every later one in that group requires it False, so at most one
        ' education line is written. Rules after that group neither read nor set it.
        IsActive = False
        ' The heading is appended before any rule runs, so PrimaryText holds at least this line
        ' even when no rule matches.
        PrimaryText = PrimaryText & "六、功名事业及就业趋向： （心作良田百世耕有余，德为至宝一生用不尽）" & vbCrLf
        ' Either side is enough: TenGodInStems(7) with ElementTally44 of 8 or more, or
        ' TenGodInStems(8) with ElementTally41 of 8 or more. This rule needs no IsActive test
        ' because it runs first, right after IsActive was reset to False.
        If (FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally44 >= 8) Or (FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally41 >= 8) Then
            _retryCount += 1
            ' Each item line is two ideographic spaces, the current number, the 、 separator, the
            ' rule text and a CRLF. Every rule below builds its line the same way.
            PrimaryText = PrimaryText & "　　" & _retryCount & "、印星旺透，此人喜爱读书学习，成债优异，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True

        End If
        ' The four rules from here each pair TenGodInStems(7) with one other stem flag, (1), (2),
        ' (3) or (4), and require SpareFlag15. When several pairs are present, only the first in
        ' this order writes, because it sets IsActive. For example, with flags 7, 2 and 3 set and
        ' SpareFlag15 True, only the 杀印相生且喜印 line appears.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.SpareFlag15 = True And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官印相生且喜印，主有功名，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(2) And FourPillarsChart.SpareFlag15 = True And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、杀印相生且喜印，主有功名，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(3) And FourPillarsChart.SpareFlag15 = True And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官佩印且喜印，主有功名，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag15 = True And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神佩印且喜印，主有功名，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        ' ElementTally24 plus ElementTally21 must be positive, one of SpareFlag15 or SpareFlag16
        ' must be set, and StarRules.LiteraryScore enters the condition directly as an operand of
        ' And.
        If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 0 And (FourPillarsChart.SpareFlag15 Or FourPillarsChart.SpareFlag16)) And StarRules.LiteraryScore And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、印为喜用，且八字中有文昌等吉神，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        ' The four chart-balance properties from here are tried in a fixed order. The first True
        ' one writes its line, and the rest are skipped through IsActive.
        If FourPillarsChart.HasMetalWaterBalance And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、八字金白水清，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.HasWoodFireBalance And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、八字木火通明，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.HasFireWaterStrength And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、八字水火既济，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        If FourPillarsChart.HasBalancedElements And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财官印三奇格，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If

        ' Three groups must all hold: a LiteraryScore of at least 1; at least one of CanopyCount,
        ' StarScore3 or StarScore4; and at least one of NobleCount, PeachBlossomCount, StarScore17
        ' or StarScore18. For example, LiteraryScore 1, CanopyCount 0, StarScore3 1, NobleCount 0
        ' and StarScore18 2 passes.
        If StarRules.LiteraryScore >= 1 And (StarRules.CanopyCount >= 1 Or StarRules.StarScore3 >= 1 Or StarRules.StarScore4 >= 1) And (StarRules.NobleCount >= 1 Or StarRules.PeachBlossomCount >= 1 Or StarRules.StarScore17 >= 1 Or StarRules.StarScore18 >= 1) _
            And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、八字有文昌等文上吉星，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        ' There are five groups, one for each n from 1 to 5. Each needs TenGodCounts(n) exactly 1
        ' and TenGodCounts(n + 5) exactly 2, with the day stem in PillarNames(5) equal to one of a
        ' fixed pair. For n = 3, counts of 1 at index 3 and 2 at index 8 with a day stem of 丙 or 辛
        ' match. Larger counts fail, so 2 and 2 does not qualify. This is the last rule gated by
        ' IsActive.
        If ((FourPillarsChart.TenGodCounts(1) = 1 And FourPillarsChart.TenGodCounts(6) = 2 And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "己")) Or (FourPillarsChart.TenGodCounts(2) = 1 And FourPillarsChart.TenGodCounts(7) = 2 And (BaziChart.PillarNames(5) = "乙" Or BaziChart.PillarNames(5) = "庚")) _
            Or (FourPillarsChart.TenGodCounts(3) = 1 And FourPillarsChart.TenGodCounts(8) = 2 And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "辛")) Or (FourPillarsChart.TenGodCounts(4) = 1 And FourPillarsChart.TenGodCounts(9) = 2 And (BaziChart.PillarNames(5) = "丁" Or BaziChart.PillarNames(5) = "壬")) _
            Or (FourPillarsChart.TenGodCounts(5) = 1 And FourPillarsChart.TenGodCounts(10) = 2 And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "癸"))) And IsActive = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命局为假化气格，可获得较高学历或有较高学识及文化水平。" & vbCrLf
            IsActive = True
        End If
        ' The four day-element rules from here each read a different StemRowScores entry: 木 uses
        ' 1, 水 uses 2, 火 uses 3 and 土 uses 4. They accept only scores from 2 to 4 inclusive, plus
        ' SlotFlags(1) or (2). Each compares the element to a different character, so at most one
        ' of the four can match, and a 金 result matches none. For example, a 火 day with
        ' StemRowScores(3) = 4 and SlotFlags(2) True writes the 火 line, while a score of 5 writes
        ' nothing.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (PillarRelations.StemRowScores(1) <= 4 And PillarRelations.StemRowScores(1) >= 2) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日干为木，木性调和，事业利于法律事务，慈善机构，银行业务，国际贸易，船务，医院等。" & vbCrLf

        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And (PillarRelations.StemRowScores(3) <= 4 And PillarRelations.StemRowScores(3) >= 2) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日干为火，火性调和，事业利于工程，农垦，煤铁，医药，化工，采矿，电器等。" & vbCrLf
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (PillarRelations.StemRowScores(4) <= 4 And PillarRelations.StemRowScores(4) >= 2) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日干为土，调和旺相，事业利于经营地产，建筑，农作，矿产，国际贸易等。" & vbCrLf

        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And (PillarRelations.StemRowScores(2) <= 4 And PillarRelations.StemRowScores(2) >= 2) And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日干为水，调和旺相，事业喜教授，记者，高级秘书，并有承办，经销，代理之才干。" & vbCrLf

        End If
        ' Needs TenGodInStems(3), ElementTally45 strictly above 8 and PillarWeights(1) strictly
        ' above 24. A tally of exactly 8 fails here, unlike the >= 8 tests in the education group.
        If FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally45 > 8 And BaZiPatternDeterminer.PillarWeights(1) > 24 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官泄秀，宜从事文学，书画，文教，艺术等职业。" & vbCrLf
        End If

        ' Tests the same two stem flags as the 杀印相生且喜印 education rule, but without SpareFlag15 or
        ' IsActive, so both lines can appear for the same chart.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(7) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、杀印相生，宜从事军事或外科医事，或企业之高级职员。" & vbCrLf

        End If
        ' The sum of ElementTally22 and ElementTally21 must be exactly 0; any nonzero sum skips
        ' the 官印双清 line even when both stem flags are set.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7) And (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally21 = 0) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官印双清，宜学习政治，法律。" & vbCrLf

        End If
        ' Shares TenGodInStems(1) with the rule above but pairs it with (5) or (6) instead, so
        ' both lines can be written together.
        If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财官相辅，宜学习政治，法律或财政。" & vbCrLf

        End If
        ' One flag from each side is needed: (3) or (4), and (5) or (6).
        If (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食伤生财，宜学习和从事商务、金融、财政、贸易、或技术性商业。" & vbCrLf

        End If
        ' The thresholds are complementary to the 身旺财轻 rule further down. This rule needs
        ' ElementTally46 or ElementTally50 above 8, while that rule needs both at or below 8, so the
        ' two lines never appear together.
        If (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身财两停，宜商务，贸易等。" & vbCrLf

        End If
        ' Needs ElementTally45 above 8, tallies 23, 22, 33 and 32 summing to 0, and ElementTally27
        ' plus ElementTally29 of at least 2. For example, 27 = 1 with 29 = 1 passes the last
        ' check, while 27 = 1 alone does not.
        If (StemBranchRules.ElementTally45 > 8) And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32 = 0) And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官伤尽，宜武备、如军事、警备等职业。" & vbCrLf

        End If
        ' SlotFlags(0) or (1) is the test used by rules whose text speaks of a strong self (身旺).
        ' Here it is joined with four tallies, 26, 30, 36 and 40, summing to 0.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40 = 0) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺无依，如果独立经营，最好找个好参谋，否则易因一时冲动，决策失误，损失较大。" & vbCrLf

        End If
        ' SlotFlags(3) or (4) is the counterpart used by rules whose text speaks of a weak self
        ' (身弱). The four tallies must sum to at most 1, and ElementTally47 and ElementTally44 must
        ' each be under 8, so a value of 8 fails.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 1) And StemBranchRules.ElementTally47 < 8 And StemBranchRules.ElementTally44 < 8 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身弱无助，最好不要独立经营。" & vbCrLf

        End If
        ' Needs SpareFlag25 together with an ElementTotals(2) of exactly 0. Any positive total
        ' there skips the line.
        If FourPillarsChart.SpareFlag25 And FourPillarsChart.ElementTotals(2) = 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、五行需水，宜流动事业或外交职务。" & vbCrLf

        End If
        ' Fires whenever ElementTally25 plus ElementTally28 reaches 3, with no strength flag
        ' involved; 2 plus 1 qualifies.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、比劫重叠，不宜为官，不是无当职之能，而是缺乏掌权之机！以从事工商事业，医生，会计，教师等自由职业为宜，收入更好！" & vbCrLf

        End If
        ' The five rules from here pair TenGodInStems(1) with the day element and a BranchTally
        ' entry above 25: 木 uses 1, 土 uses 2, 火 uses 3, 金 uses 4 and 水 uses 5. The text names the
        ' officer's element, not the day stem's, so a 土 day writes the 木为正官 line. For a 金 day with
        ' BranchTally(4) at 26, the 火为正官 line is written, while 25 writes nothing. One element
        ' result can match only one of the five.
        If FourPillarsChart.TenGodInStems(1) And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And BaZiPatternDeterminer.BranchTally(2) > 25 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、木为正官，人格廉直而仁慈，同时也懂得控制自己，而和社会，团体取得协调，适合作行政，司法，总务等管理工作。" & vbCrLf

        End If
        If FourPillarsChart.TenGodInStems(1) And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And BaZiPatternDeterminer.BranchTally(4) > 25 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、火为正官，个性很强，因此，常会路见不平拔刀相助，有威严，适合担任竞争性少的文化，艺术，教育工作。" & vbCrLf

        End If
        If FourPillarsChart.TenGodInStems(1) And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And BaZiPatternDeterminer.BranchTally(5) > 25 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、土为正官，个性温和，同时又是正直的人，在各方面表现都很方正和宽容，虽然适合多方面的工作，不过比较适合农林或土木制造方面的工作。" & vbCrLf

        End If
        If FourPillarsChart.TenGodInStems(1) And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And BaZiPatternDeterminer.BranchTally(1) > 25 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、金为正官，处理事情果断，义气，同时经济概念也很正确，适合与在财政、经济、金融、军队警察等行业工作的人员交流和交往，或者在这方面有收获。" & vbCrLf

        End If
        If FourPillarsChart.TenGodInStems(1) And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And BaZiPatternDeterminer.BranchTally(3) > 25 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、水为正官，个性随和，同时也很有理性，有智谋，虽然适合在工商界发展，不过，如果能从事有关知性方面的工作，将会发挥其个性，如自由业、工商、水产等。" & vbCrLf

        End If
        ' This rule and the next weigh ElementTally29 × 48 + 27 × 45 against 24 × 44 + 21 × 41.
        ' For example, 1 × 10 + 0 × 9 = 10 against 1 × 9 + 0 × 12 = 9 picks this line. Both rules
        ' also need YangBladeScore nonzero, ElementTally42 above 8, and SlotFlags(0) or (1).
        If StarRules.YangBladeScore <> 0 And StemBranchRules.ElementTally42 > 8 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 > StemBranchRules.ElementTally24 * StemBranchRules.ElementTally44 + StemBranchRules.ElementTally21 * StemBranchRules.ElementTally41) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强杀旺带刃，食伤强于印枭，多就武职或工程界或为外科医生。" & vbCrLf

        End If
        If StarRules.YangBladeScore <> 0 And StemBranchRules.ElementTally42 > 8 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 < StemBranchRules.ElementTally24 * StemBranchRules.ElementTally44 + StemBranchRules.ElementTally21 * StemBranchRules.ElementTally41) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强杀旺带刃，印枭强于食伤，多就文职或商业主管及学术界。" & vbCrLf

        End If
        ' And binds tighter than Or, so this is four separate groups joined by Or. Each pairs the
        ' index-7 flags of one row with star checks against PillarNames(2), (4), (6) and (8) in
        ' turn, and any one group is enough. Branch row 2 has no stem flag beside it, and stem row 2
        ' goes with branch row 3, the same pairing the 食神带刃坐官星 and 食神与正印同柱 rules below
        ' use. And and Or do not short-circuit, so every helper call here runs even after an earlier
        ' group has matched.
        If (FourPillarsChart.StemTenGodFlags(0, 7) Or FourPillarsChart.BranchTenGodFlags(0, 7)) And (StarRules.IsWenChang(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) _
            Or (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.BranchTenGodFlags(1, 7)) And (StarRules.IsWenChang(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) _
            Or FourPillarsChart.BranchTenGodFlags(2, 7) And (StarRules.IsWenChang(BaziChart.PillarNames(1), BaziChart.PillarNames(6)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6))) _
            Or (FourPillarsChart.StemTenGodFlags(2, 7) Or FourPillarsChart.BranchTenGodFlags(3, 7)) And (StarRules.IsWenChang(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、华盖或文昌或空亡同正印同柱，其人可在学术界，文化界，或宗教团体有所成就。" & vbCrLf
        End If
        ' Either the stem flag or the row-1 branch flag for index 8 is enough; no other branch row
        ' is checked.
        If FourPillarsChart.TenGodInStems(8) Or FourPillarsChart.BranchTenGodFlags(1, 8) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱有偏印，对事务敏感度颇高，故从事调查，侦讯，情报等工作较擅长。也适合往偏业发展，如明星、艺人、餐厅及其他靠人缘的生意。" & vbCrLf
        End If

        ' Each of the three groups needs the index-4 stem flag and the index-1 branch flag on the
        ' same pillar. YangBladeScore must be nonzero for any group to count.
        If StarRules.YangBladeScore <> 0 And ((FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 1)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(1, 1)) _
            Or (FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 1))) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神带刃坐官星，官禄易得。" & vbCrLf
        End If

        ' Either wealth stem flag, (5) or (6), together with TenGodInStems(8). The 柱有偏印 line above
        ' is therefore always written alongside this one.
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And FourPillarsChart.TenGodInStems(8) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财制偏印，在实业方面会有所成就。" & vbCrLf
        End If

        ' Also implies the 柱有偏印 line, since TenGodInStems(8) alone satisfies that rule.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(8) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正官偏印相生，于薪水阶层会有发展。" & vbCrLf
        End If

        ' SpareFlag17 and SpareFlag18 return in the 财多身弱 rules below, each tied to one of them,
        ' while here either one is enough.
        If FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、比肩或劫财为喜用，适合经营共同事业，公司，同时可添设分支机构。也可自己赤手空拳创一番事业。" & vbCrLf
        End If
        ' This uses the same tie rule as the two 身强杀旺带刃 rules above: strict > here and < in
        ' the next rule, so equal sums write neither line. Earth day stems are excluded from both.
        If StarRules.YangBladeScore <> 0 And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) <> "土" And (StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 > StemBranchRules.ElementTally23 * StemBranchRules.ElementTally43 + StemBranchRules.ElementTally22 * StemBranchRules.ElementTally42) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命有劫财羊刃，食伤比官杀强，应尽量从事脑力工作，或专攻一门特殊的才艺或学习一门专业技术。" & vbCrLf
        End If

        If StarRules.YangBladeScore <> 0 And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) <> "土" And (StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 < StemBranchRules.ElementTally23 * StemBranchRules.ElementTally43 + StemBranchRules.ElementTally22 * StemBranchRules.ElementTally42) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命有劫财羊刃，食伤比官杀弱，应尽量从事极端破坏或极端创造性职业，如军人，警察，情治单位，工程爆破，发明，典当，拍卖等较为有利。" & vbCrLf
        End If

        ' Needs IsPillarFlag19 with both ElementTally23 and ElementTally22 nonzero; a 0 in either
        ' skips the line.
        If BaZiPatternDeterminer.IsPillarFlag19 And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally22 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神格且带有正官与七杀，以从事不生产的事业为宜，如医卜星相，三教九流术业等。" & vbCrLf

        End If

        ' Six pairings across three pillars: stem index 4 with branch index 7 on the same pillar,
        ' or the reverse. SpareFlag15 must also be set. For example, StemTenGodFlags(1, 7) with
        ' BranchTenGodFlags(1, 4) matches.
        If FourPillarsChart.SpareFlag15 And ((FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 7)) Or (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.BranchTenGodFlags(0, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(1, 7)) Or (FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.BranchTenGodFlags(1, 4)) _
               Or (FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 7)) Or (FourPillarsChart.StemTenGodFlags(2, 7) And FourPillarsChart.BranchTenGodFlags(3, 4))) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神与正印同柱，且印为用神，利于写作。" & vbCrLf

        End If

        ' SpareFlag19 plus either the row-1 branch flag for index 4 or the index-4 stem flag.
        If FourPillarsChart.SpareFlag19 And (FourPillarsChart.BranchTenGodFlags(1, 4) Or FourPillarsChart.TenGodInStems(4)) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神为用神，喜欢唱歌，最符合歌星条件。" & vbCrLf
        End If


        ' ElementTally48 of at least 8 with either stem flag (5) or (6); 8 itself qualifies.
        If StemBranchRules.ElementTally48 >= 8 And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神生财，利经营药品，饮食，饲料，饼干或饲养家禽家畜等。" & vbCrLf
        End If

        ' Compares ElementTally28 × 49 + 30 × 50 with 25 × 47 + 26 × 46, then requires each of the
        ' counts 28, 30, 25 and 26 to be nonzero. A chart lacking any one of them is skipped even
        ' when the products favour the left. For example, with all four counts at 1, 9 + 8 = 17
        ' against 6 + 7 = 13 passes.
        If BaZiPatternDeterminer.IsPillarFlag19 And (StemBranchRules.ElementTally28 * StemBranchRules.ElementTally49 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 > StemBranchRules.ElementTally25 * StemBranchRules.ElementTally47 + StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46) And StemBranchRules.ElementTally28 <> 0 And StemBranchRules.ElementTally30 <> 0 And StemBranchRules.ElementTally25 <> 0 And StemBranchRules.ElementTally26 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神格且劫财偏财的力量比比肩正财的力量强，最好往歌唱，音乐，美术，舞蹈，服装设计，美容等方面发展。" & vbCrLf

        End If

        ' Either the row-2 branch flag for index 3 or the stem flag is enough. This line can
        ' therefore appear alongside the 伤官泄秀 line, which also reads TenGodInStems(3).
        If FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.TenGodInStems(3) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日支坐伤官或天干透伤官，适合从事技术，生产，学者的工作。或者艺术设计等工作。" & vbCrLf
        End If


        ' Needs a 金 day element and the row-1 branch flag for index 3; the stem flag for index 3
        ' is not consulted.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.BranchTenGodFlags(1, 3) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、金水伤官，雄辩滔滔，适合做用口才方面的工作，如记者、播音员忌、讲师等，将有很大前途。" & vbCrLf

        End If


        ' Besides both tallies being at or below 8, the sum of ElementTally26 and ElementTally30
        ' must be at most 2.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally50 <= 8) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <= 2) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺财轻，适合作技术工作。" & vbCrLf

        End If
        ' TravelHorseCount must be nonzero, plus at least one of ElementTally26 or ElementTally30.
        If StarRules.TravelHorseCount <> 0 And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、有财星和驿马，做事容易得到收益，且适合做交通，运输，买卖，资讯方面的职业。" & vbCrLf
        End If
        ' Also needs ElementTally50 above 8. When SlotFlags(1) is set, the 身财两停 rule accepts the
        ' same chart, so both lines can appear together.
        If StarRules.VoidCount <> 0 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally50 > 8 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺偏财旺，带空破，可做一小商人，或是善于外交辞令的商人。" & vbCrLf
        End If
        ' This pairs with the next rule through > and <, so equal sums write neither line.
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(3) And (StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 > StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏财遇伤官，且其力强于正财与食神，应选择刺激性，投机性，冒险性或具有挑战性的事业，如贸易，加工，业务，推销等。" & vbCrLf
        End If
        ' For example, ElementTally27 = 1 and 45 = 9 give 9 on the left, while 29 = 1 and 48 = 10
        ' give 10 on the right, so this weaker-side line is chosen.
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(3) And (StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 < StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏财遇伤官，且其力弱于正财与食神，应选择'文市行业'，如公务员、文秘、文档、文教、行政等方面或者范围。" & vbCrLf

        End If
        ' This needs TenGodInStems(9) True and (10) False, and the next rule asks for the opposite.
        ' At most one of the two lines is written, and when both flags are set or neither is,
        ' neither line fires.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3) And FourPillarsChart.SpareFlag17 And FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TenGodInStems(10) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财多身弱，比肩为用，适合与友人合伙经营生意，适合银行、会计等工作。" & vbCrLf

        End If
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3) And FourPillarsChart.SpareFlag18 And FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInStems(9) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财多身弱，劫财为用，应避免与亲友合伙，而以独立经营为宜。否则，虎头蛇尾，不欢而散！。" & vbCrLf

        End If
        ' Compares Gender2 with the literal 女 and needs nonzero peach-blossom, noble and canopy
        ' counts.
        If BaziChart.Gender2 = "女" And StarRules.PeachBlossomCount <> 0 And StarRules.NobleCount <> 0 And StarRules.CanopyCount <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、女命带桃花，贵人，华盖，适合演艺界。" & vbCrLf

        End If
        ' The same precedence applies here. Each BranchTenGodFlags row is paired only with its own
        ' IsRobberyStar calls, and the outer parentheses make SpareFlag13 a requirement for every
        ' group.
        If (FourPillarsChart.BranchTenGodFlags(0, 1) And StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(2, 1) And StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(1, 1) And (StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) _
            Or FourPillarsChart.BranchTenGodFlags(3, 1) And (StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)))) And FourPillarsChart.SpareFlag13 Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、劫煞与正官并，且正官为喜用，其人长相威严，人人敬畏，比较偏向军事或较需要有果断判决性的官职。" & vbCrLf

        End If
        ' Any nonzero PeachBlossomCount together with any nonzero VoidCount is enough.
        If StarRules.PeachBlossomCount <> 0 And StarRules.VoidCount <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命带空亡与桃花，心灵手巧，可成为不错的艺人。" & vbCrLf
        End If
        If FourPillarsChart.AllYin Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱纯阴，喜僧道医卜相等类别的神秘文化。" & vbCrLf
        End If
        ' This and the 四柱偏财强于正财 rule below compare the same two products in opposite strict
        ' directions, so they never both fire and a tie writes neither. Only this one also demands
        ' an ElementTally46 of at least 8.
        If StemBranchRules.ElementTally26 <> 0 And StemBranchRules.ElementTally46 >= 8 And (StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46 > StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱正财强于偏财者，若经商，宜开门市店为好。" & vbCrLf

        End If
        ' PillarWeights(4) must exceed 30 while PillarWeights(2) is under 8; both bounds are
        ' strict.
        If BaZiPatternDeterminer.PillarWeights(4) > 30 And BaZiPatternDeterminer.PillarWeights(2) < 8 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、八字财旺，印星乏力，适宜经商，以巧制胜。" & vbCrLf

        End If
        ' Shares TenGodInStems(8) with the 柱有偏印 and 正官偏印相生 rules, so a chart with stem flags 1, 7
        ' and 8 set gets all three lines.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(8) Then

            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正偏印同透，除本职工作外，还喜欢偏业旁谋。" & vbCrLf
        End If
        ' Both ElementTally30 and 26 must be nonzero, so a chart with no 26 never writes this line
        ' even when 30 × 50 is positive. For example, 30 = 2 and 50 = 9 give 18, against 26 = 1
        ' and 46 = 10 giving 10, which passes.
        If StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 > StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46 And StemBranchRules.ElementTally30 <> 0 And StemBranchRules.ElementTally26 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱偏财强于正财者，若经商，宜从事产品加工，批发推销等。" & vbCrLf

        End If
        ' Four tallies, 43, 42, 44 and 41, must each be under 8. Then 29 × 48 + 30 × 50 must
        ' exceed 27 × 45 + 26 × 46, and all four of 29, 30, 27 and 26 must be nonzero.
        If StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 And (StemBranchRules.ElementTally29 * StemBranchRules.ElementTally48 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50 > StemBranchRules.ElementTally27 * StemBranchRules.ElementTally45 + StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46) _
    And StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally30 <> 0 And StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally26 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱官杀印甚弱，食神偏财强于伤官正财，不宜从公，经商为上，最适合产品加工，推销，批发代理商等；还可从事出版业，文具店，书店，花店，艺术业等。" & vbCrLf

        End If
        ' Any one of IsPillarFlag2 through IsPillarFlag12 is enough. IsPillarFlag19, tested by the
        ' two 食神格 rules above, is not part of this set.
        If ((BaZiPatternDeterminer.IsPillarFlag2) Or (BaZiPatternDeterminer.IsPillarFlag3) Or (BaZiPatternDeterminer.IsPillarFlag4) Or (BaZiPatternDeterminer.IsPillarFlag5) Or (BaZiPatternDeterminer.IsPillarFlag6) Or (BaZiPatternDeterminer.IsPillarFlag7) Or (BaZiPatternDeterminer.IsPillarFlag8) Or (BaZiPatternDeterminer.IsPillarFlag9) Or (BaZiPatternDeterminer.IsPillarFlag10) Or (BaZiPatternDeterminer.IsPillarFlag11) Or (BaZiPatternDeterminer.IsPillarFlag12)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、本命局为特殊格局，如行运不悖，最易致富。" & vbCrLf
        End If
        ' Needs PillarWeights(1) above 34, PillarWeights(3) and (4) above 19, plus SpareFlag21 and
        ' SpareFlag13.
        If (BaZiPatternDeterminer.PillarWeights(1) > 34) And (BaZiPatternDeterminer.PillarWeights(3) > 19) And (BaZiPatternDeterminer.PillarWeights(4) > 19) And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag13 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺，财官有力，如行运吉顺，最易致富。" & vbCrLf
        End If

        ' Uses the same PillarWeights(1) threshold of 34 as the rules around it, but only stem
        ' flags for the rest: (3) or (4), plus (6).
        If BaZiPatternDeterminer.PillarWeights(1) > 34 And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And FourPillarsChart.TenGodInStems(6) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺，以食伤生偏财，适合证券、期货行业。" & vbCrLf
        End If
        ' Only ColumnFlags(0) and (2) are read; entry 1 may hold either value.
        If LifeStageCalculator.ColumnFlags(0) And LifeStageCalculator.ColumnFlags(2) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱时柱均为喜用神，如行运吉顺，最易致富。" & vbCrLf
        End If

        ' Differs from the 财官有力 rule by reading PillarWeights(5) and SpareFlag19 in place of
        ' PillarWeights(3) and SpareFlag13, so both lines can be written for one chart.
        If (BaZiPatternDeterminer.PillarWeights(1) > 34) And (BaZiPatternDeterminer.PillarWeights(5) > 19) And (BaZiPatternDeterminer.PillarWeights(4) > 19) And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag19 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺，有食伤生财为喜用，如行运吉顺，最易致富。" & vbCrLf
        End If
        ' This and the next rule share every condition except the branch helper they call.
        If (BaZiPatternDeterminer.PillarWeights(1) < 18 And BaZiPatternDeterminer.PillarWeights(4) > 40) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And FourPillarsChart.StemTenGodFlags(2, 1) = False And FourPillarsChart.StemTenGodFlags(2, 2) = False And FourPillarsChart.BranchTenGodFlags(2, 1) = False And FourPillarsChart.BranchTenGodFlags(2, 2) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财多身弱，得禄于时支，且日支和时干无官杀星来破坏，如行运吉顺，最易致富。" & vbCrLf
        End If

        ' If IsProsperityBranch and IsYangBlade both return True for the same day stem and
        ' PillarNames(8), both 财多身弱 lines are written.
        If (BaZiPatternDeterminer.PillarWeights(1) < 18 And BaZiPatternDeterminer.PillarWeights(4) > 40) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And FourPillarsChart.StemTenGodFlags(2, 1) = False And FourPillarsChart.StemTenGodFlags(2, 2) = False And FourPillarsChart.BranchTenGodFlags(2, 1) = False And FourPillarsChart.BranchTenGodFlags(2, 2) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财多身弱，得刃于时支，且日支和时干无官杀星来破坏，如行运吉顺，最易致富。" & vbCrLf
        End If
        ' This needs PillarWeights(4) below 10 and the next rule needs it above 10, so they never
        ' both fire. A weight of exactly 10 fails both.
        If BaZiPatternDeterminer.PillarWeights(1) > 40 And (FourPillarsChart.TenGodInStems(10) Or FourPillarsChart.TenGodInStems(9)) And FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And BaziChart.IsCalendarLoaded = False And FourPillarsChart.SpareFlag17 = False And FourPillarsChart.SpareFlag18 = False And BaZiPatternDeterminer.PillarWeights(4) < 10 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强，比劫透干无制，如果行运不利，则难于创业，适宜做上班族。" & vbCrLf
        End If

        ' PillarWeights(4) must lie strictly between 10 and 22, while PillarWeights(5) and (3)
        ' must each be under 10. IsCalendarLoaded, SpareFlag17 and SpareFlag18 must all be False.
        If BaZiPatternDeterminer.PillarWeights(1) > 40 And BaZiPatternDeterminer.PillarWeights(5) < 10 And BaZiPatternDeterminer.PillarWeights(3) < 10 And BaziChart.IsCalendarLoaded = False And FourPillarsChart.SpareFlag17 = False And FourPillarsChart.SpareFlag18 = False And BaZiPatternDeterminer.PillarWeights(4) > 10 And BaZiPatternDeterminer.PillarWeights(4) < 22 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强比劫重，有财星，但无官杀与食伤，如果行运不利，则难于创业，适宜做上班族。" & vbCrLf
        End If

        ' And binds tighter than Or, so the parenthesised part is true exactly when one of
        ' ColumnFlags(0), (1) and (2) is True and the other two are False. For example, (False,
        ' True, False) passes while (True, True, False) fails. All four BranchGodPresent entries
        ' must also be False.
        If (LifeStageCalculator.ColumnFlags(0) And LifeStageCalculator.ColumnFlags(1) = False And LifeStageCalculator.ColumnFlags(2) = False Or LifeStageCalculator.ColumnFlags(1) And LifeStageCalculator.ColumnFlags(0) = False And LifeStageCalculator.ColumnFlags(2) = False Or LifeStageCalculator.ColumnFlags(2) And LifeStageCalculator.ColumnFlags(1) = False And LifeStageCalculator.ColumnFlags(0) = False) _
            And LifeStageCalculator.BranchGodPresent(0) = False And LifeStageCalculator.BranchGodPresent(1) = False And LifeStageCalculator.BranchGodPresent(2) = False And LifeStageCalculator.BranchGodPresent(3) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、用神孤悬天干，孤悬无助，难于创业，适宜做上班族。" & vbCrLf
        End If
        ' Unlike the rule above, this checks only ColumnFlags(0) and (2) and BranchGodPresent(0) and
        ' (3). Entries 1 and 2 play no part.
        If BaziChart.IsCalendarLoaded = False And LifeStageCalculator.ColumnFlags(0) = False And LifeStageCalculator.ColumnFlags(2) = False And LifeStageCalculator.BranchGodPresent(0) = False And LifeStageCalculator.BranchGodPresent(3) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱时柱均为忌神，如行运不顺，则难于创业，适宜做上班族。" & vbCrLf
        End If
        ' Eight conditions must all hold. PillarWeights(5) must be under 6 and ElementTally29 plus
        ' 27 must equal 0, while ElementTally23 plus 22 must be above 0.
        If BaZiPatternDeterminer.PillarWeights(1) > 20 And BaZiPatternDeterminer.PillarWeights(2) > 30 And BaZiPatternDeterminer.PillarWeights(5) < 6 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 = 0 And BaziChart.IsCalendarLoaded = False And FourPillarsChart.SpareFlag15 = False And BaZiPatternDeterminer.PillarWeights(3) > 18 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 > 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身强印旺，没有食伤泄秀生财，反见官杀生印，如果行运不利，则难于创业，适宜做上班族。" & vbCrLf
        End If
        ' A weight below 17 here and above 28 in the next rule keeps those two apart. Both also
        ' demand TenGodInStems(8) False while the rule after them demands it True, so at most one of
        ' the three clothing-trade lines appears.
        If (BaZiPatternDeterminer.PillarWeights(1) < 17 And (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4))) And StemBranchRules.ElementTally21 <> 0 And StemBranchRules.ElementTally21 >= StemBranchRules.ElementTally24 And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身弱，食伤坐于月令，有偏印生身，适合服装行业，如服装设计。" & vbCrLf
        End If
        ' Needs ElementTally29 plus 27 above 0, the reverse of the 身强印旺 rule above, which needs
        ' that sum at 0, so those two never fire together.
        If BaZiPatternDeterminer.PillarWeights(1) > 28 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) > 0 And StemBranchRules.ElementTally21 <> 0 And StemBranchRules.ElementTally21 >= StemBranchRules.ElementTally24 And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、身旺有偏印，得食伤泄秀，适合服装行业，如服装设计。" & vbCrLf
        End If
        ' This is the only one of the three clothing rules that needs TenGodInStems(8) True,
        ' paired with stem flag (3) or (4).
        If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏印食伤透出，适合服装行业，如服装设计。" & vbCrLf
        End If
        ' Needs both ElementTally27 and ElementTally22 nonzero. As the last check, its line, when
        ' written, always carries the highest item number.
        If StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally22 <> 0 Then
            _retryCount += 1
            PrimaryText = PrimaryText & "　　" & _retryCount & "、命带七杀伤官，适合律师职业。" & vbCrLf
        End If
    End Sub
End Module
