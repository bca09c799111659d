' Builds the numbered list of injury, illness and longevity remarks for a chart. BuildRemarks runs
' a fixed sequence of independent tests over state already filled in other modules: pillar names
' and stem-branch pairs, tallies, clash, combination and harm flags, and star scores. For each
' test that passes, it bumps the shared counter FirstShortValue and appends one numbered line to
' PrimaryText. Neither value is reset here, so numbering and text continue from what the caller
' left. It calls AssessFateWarnings and CountSpecialPillars near the end and then reads
' SecondaryText and SecondShortValue, and it closes with a fixed unnumbered note.
Partial Module BaziRemarks
    ''' <summary>
    ''' The remark texts read PillarNames 1 to 8 as the year, month, day and hour stem then branch,
    ''' and PillarGanZhi 1 to 4 as the year, month, day and hour pillars; the comments below use
    ''' those readings. All of that state must describe the current chart before the call. And and
    ''' Or here are the non-short-circuit forms, so every helper call in a condition runs even when
    ''' an earlier operand already settles the result. No inline condition reads PrimaryText or
    ''' FirstShortValue, so moving a block changes only its position and number.
    ''' </summary>
    Public Sub BuildRemarks()
        ' The outer parentheses put the metal test on the month branch in front of the whole Or
        ' chain. Inside it, And binds tighter than Or, so each term pairs one pillar holding 庚申
        ' with a different pillar holding 辛酉. Example: 庚申 at index 2 and 辛酉 at index 4 with a
        ' metal month branch passes, while two 庚申 pillars and no 辛酉 fail.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And (FourPillarsChart.PillarGanZhi(1) = "庚申" And (FourPillarsChart.PillarGanZhi(2) = "辛酉" Or FourPillarsChart.PillarGanZhi(3) = "辛酉" Or FourPillarsChart.PillarGanZhi(4) = "辛酉") Or FourPillarsChart.PillarGanZhi(2) = "庚申" And (FourPillarsChart.PillarGanZhi(1) = "辛酉" Or FourPillarsChart.PillarGanZhi(3) = "辛酉" Or FourPillarsChart.PillarGanZhi(4) = "辛酉") Or FourPillarsChart.PillarGanZhi(3) = "庚申" And (FourPillarsChart.PillarGanZhi(2) = "辛酉" Or FourPillarsChart.PillarGanZhi(1) = "辛酉" Or FourPillarsChart.PillarGanZhi(4) = "辛酉") Or FourPillarsChart.PillarGanZhi(4) = "庚申" And (FourPillarsChart.PillarGanZhi(2) = "辛酉" Or FourPillarsChart.PillarGanZhi(3) = "辛酉" Or FourPillarsChart.PillarGanZhi(1) = "辛酉")) Then
            ' The counter is raised before the line is built, so a call entered with
            ' FirstShortValue at 0 numbers its first remark 1, the next 2, and so on. CShort
            ' throws OverflowException if the sum passes 32767. Every block below repeats this
            ' pair of statements.
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、柱中庚申辛酉，金又在旺乡，防兵刃之伤。" & vbNewLine
        End If
        ' Both counts only need to be nonzero; one of each is enough.
        If FourPillarsChart.TenGodCounts(4) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、天干有丁癸，主人应预防心血管系统疾病或糖尿病等。" & vbNewLine
        End If
        ' This block and the next test the same year-stem slot for different values, so at most
        ' one of the two can fire. This one accepts any nonzero BranchElementCounts(4); the next
        ' needs at least three.
        If BaziChart.PillarNames(1) = "壬" And FourPillarsChart.BranchElementCounts(4) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年干为壬，地支中有土，主暗昧多病。" & vbNewLine
        End If
        ' The threshold is inclusive: a count of exactly 3 passes, 2 does not.
        If BaziChart.PillarNames(1) = "癸" And FourPillarsChart.BranchElementCounts(4) >= 3 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年干为癸，地支多见土，主肾有病。" & vbNewLine
        End If
        ' The two counts are summed before the test, so 2 and 1 (total 3) pass just as 3 and 0 do.
        ' The branch side holds when the day or hour branch is 申 or 酉; the four comparisons cover
        ' both values at both positions.
        If FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) >= 3 And (BaziChart.PillarNames(6) = "申" Or BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(6) = "酉" Or BaziChart.PillarNames(8) = "申") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱丙或丁多，且日时支有申酉，口舌易生疮。" & vbNewLine
        End If
        ' Same shape as the first rule, minus the month-branch test. Each Or term fixes one index
        ' holding 丙辰 and looks for 丙戌 at the other three, so any two distinct pillars carrying the
        ' pair fire it, in either order. A new pair rule of this kind needs all four terms to stay
        ' symmetric.
        If FourPillarsChart.PillarGanZhi(1) = "丙辰" And (FourPillarsChart.PillarGanZhi(2) = "丙戌" Or FourPillarsChart.PillarGanZhi(3) = "丙戌" Or FourPillarsChart.PillarGanZhi(4) = "丙戌") Or FourPillarsChart.PillarGanZhi(2) = "丙辰" And (FourPillarsChart.PillarGanZhi(1) = "丙戌" Or FourPillarsChart.PillarGanZhi(3) = "丙戌" Or FourPillarsChart.PillarGanZhi(4) = "丙戌") Or FourPillarsChart.PillarGanZhi(3) = "丙辰" And (FourPillarsChart.PillarGanZhi(2) = "丙戌" Or FourPillarsChart.PillarGanZhi(1) = "丙戌" Or FourPillarsChart.PillarGanZhi(4) = "丙戌") Or FourPillarsChart.PillarGanZhi(4) = "丙辰" And (FourPillarsChart.PillarGanZhi(2) = "丙戌" Or FourPillarsChart.PillarGanZhi(3) = "丙戌" Or FourPillarsChart.PillarGanZhi(1) = "丙戌") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、丙辰见丙戌，终有凶事发生。" & vbNewLine
        End If
        ' Identical structure to the previous block, with 戊辰 and 戊戌.
        If FourPillarsChart.PillarGanZhi(1) = "戊辰" And (FourPillarsChart.PillarGanZhi(2) = "戊戌" Or FourPillarsChart.PillarGanZhi(3) = "戊戌" Or FourPillarsChart.PillarGanZhi(4) = "戊戌") Or FourPillarsChart.PillarGanZhi(2) = "戊辰" And (FourPillarsChart.PillarGanZhi(1) = "戊戌" Or FourPillarsChart.PillarGanZhi(3) = "戊戌" Or FourPillarsChart.PillarGanZhi(4) = "戊戌") Or FourPillarsChart.PillarGanZhi(3) = "戊辰" And (FourPillarsChart.PillarGanZhi(2) = "戊戌" Or FourPillarsChart.PillarGanZhi(1) = "戊戌" Or FourPillarsChart.PillarGanZhi(4) = "戊戌") Or FourPillarsChart.PillarGanZhi(4) = "戊辰" And (FourPillarsChart.PillarGanZhi(2) = "戊戌" Or FourPillarsChart.PillarGanZhi(3) = "戊戌" Or FourPillarsChart.PillarGanZhi(1) = "戊戌") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、戊辰见戊戌，终有凶事发生。" & vbNewLine
        End If
        ' The count must equal 3 exactly, so a count of 4 does not fire. The Or group then needs
        ' at least one of the other three counts to be nonzero.
        If FourPillarsChart.TwelveStageCounts(3) = 3 And (FourPillarsChart.TwelveStageCounts(2) <> 0 Or FourPillarsChart.TwelveStageCounts(4) <> 0 Or FourPillarsChart.TwelveStageCounts(8) <> 0) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、柱中寅多，再遇丑或未或卯，遭狗咬之伤。" & vbNewLine
        End If
        ' Same four-term pair pattern: 癸亥 at any index together with 丁未 at another.
        If FourPillarsChart.PillarGanZhi(1) = "癸亥" And (FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(3) = "丁未" Or FourPillarsChart.PillarGanZhi(4) = "丁未") Or FourPillarsChart.PillarGanZhi(2) = "癸亥" And (FourPillarsChart.PillarGanZhi(1) = "丁未" Or FourPillarsChart.PillarGanZhi(3) = "丁未" Or FourPillarsChart.PillarGanZhi(4) = "丁未") Or FourPillarsChart.PillarGanZhi(3) = "癸亥" And (FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(1) = "丁未" Or FourPillarsChart.PillarGanZhi(4) = "丁未") Or FourPillarsChart.PillarGanZhi(4) = "癸亥" And (FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(3) = "丁未" Or FourPillarsChart.PillarGanZhi(1) = "丁未") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、癸亥见丁未，必伤头面。" & vbNewLine
        End If
        ' Compares element strings returned by the helpers: the day stem must map to 金 and the
        ' month branch to 火.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、金居火旺之地，四肢易伤。" & vbNewLine
        End If
        ' Four-term pair pattern for 戊寅 together with 己卯.
        If FourPillarsChart.PillarGanZhi(1) = "戊寅" And (FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") Or FourPillarsChart.PillarGanZhi(2) = "戊寅" And (FourPillarsChart.PillarGanZhi(1) = "己卯" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") Or FourPillarsChart.PillarGanZhi(3) = "戊寅" And (FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(1) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") Or FourPillarsChart.PillarGanZhi(4) = "戊寅" And (FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(1) = "己卯") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、柱中有戊寅己卯，家中有伤残之人。" & vbNewLine
        End If
        ' Both stage counts must be nonzero; their size does not matter.
        If FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、申为臂，遇巳火刑，手臂易受伤。" & vbNewLine
        End If
        ' Three things must all hold: a clash on one of the three branch pairs that include
        ' PillarNames(2), the day pillar element overcoming the year pillar element, and the hour
        ' pillar element overcoming it too. The later year-pillar rule needs only the day or the
        ' hour and accepts any clash pair. So a chart that passes here also passes there and gets
        ' both remarks.
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年支逢刑，年柱纳音被日时纳音克，多有意外之灾。" & vbNewLine
        End If
        ' The year pillar element must be 金, and the day or the hour branch must be 亥; the month
        ' branch is not looked at.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(8) = "亥") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年命纳音为金，日或时见亥，为金病在亥，防瘫痪之症。" & vbNewLine
        End If
        ' Same form for a 火 year pillar element, with 亥 or 子 accepted at either the day or the
        ' hour branch.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And (BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(8) = "子" Or BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(8) = "亥") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年命纳音为火，日或时见亥子水，防瘫痪之症。" & vbNewLine
        End If
        ' Each term ANDs an IsYangBlade result with CShort of a Boolean Or. CShort(True) is -1
        ' with all bits set and CShort(False) is 0, and a True from IsYangBlade widens to -1 the
        ' same way. So the bitwise And and Or of these values is nonzero exactly when the logical
        ' form would be true, and the trailing <> 0 turns that back into a Boolean. For each
        ' branch index given to IsYangBlade, the flags checked are the three combination flags
        ' that involve that index; for example, index 4 uses 2And4, 4And6 and 4And8.
        If (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And CShort(PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And CShort(PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And CShort(PillarRelations.Branch4And6Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch6And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And CShort(PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined)) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、羊刃遭冲克，有伤身之苦。" & vbNewLine
        End If
        ' All seven parts must hold. Worked case: day stem element 土, month branch element 火, and
        ' ElementTotals(3)=3 with (4)=3 gives each at least 2 and a sum of 6, so those parts pass;
        ' 2 and 3 would fail on the sum of 5. The CShort of the two stage counts must be 0, which
        ' with non-negative counts means both are zero. ElementTotals(2) must be zero too.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土") And FourPillarsChart.ElementTotals(3) >= 2 And FourPillarsChart.ElementTotals(4) >= 2 And FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4) >= 6 And CShort(FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) = 0 And FourPillarsChart.ElementTotals(2) = 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、火炎土焦，不管其成就多高，一生中必遭致命之灾。" & vbNewLine
        End If
        ' Not applies after the = comparison, so the first part means the day stem element is
        ' anything but 土. StemTenGodFlags rows are matched to BranchTenGodFlags rows 0 with 0, 1
        ' with 1 and 2 with 3, the same pairing the next two flag rules use. Any one such pair
        ' having column 3 on the stem side and column 10 on the branch side is enough.
        If Not LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.BranchTenGodFlags(0, 10) Or FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(1, 10) Or FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 10)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、劫财羊刃伤官同柱，傲慢，好赌，防牢役之灾，易得恶疾。" & vbNewLine
        End If
        ' This is an equality, not a minimum. It fires only at score 4 and the later test fires
        ' only at score 3, so a chart gets at most one of the two remarks.
        If StarRules.YangBladeScore = 4 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、羊刃立四支，多凶灾。" & vbNewLine
        End If
        ' All three counts must be nonzero.
        If FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(4) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、天干有庚，地支有寅卯二字，防兽咬，或下肢有病伤。" & vbNewLine
        End If
        ' This block, the next one and the last fixed rule before AssessFateWarnings share one
        ' test: a 甲 or 乙 day stem with a 申 or 酉 month branch. That last rule needs nothing more,
        ' so any chart passing here also receives it. Here the two tallies are summed and the test
        ' is inclusive at 4; for example, 3 and 1 pass.
        If (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、金旺克木，主神经痛，高血压，中风，跌打损伤，头晕目眩等症。" & vbNewLine
        End If
        ' Either TenGodInStems flag may be set. With the shared day-stem and month-branch test,
        ' this can fire alongside the previous block.
        If (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、木日干，生于金月，天干透印，酒量佳。" & vbNewLine
        End If
        ' Exactly 3; see the score-4 rule above.
        If StarRules.YangBladeScore = 3 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、柱中三羊刃，易伤残。" & vbNewLine
        End If
        ' Only indices 2, 1 and 4 are searched, so the day pillar at index 3 is not. The three
        ' following 甲-day rules use the same index set.
        If BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.PillarGanZhi(2) = "乙卯" Or FourPillarsChart.PillarGanZhi(1) = "乙卯" Or FourPillarsChart.PillarGanZhi(4) = "乙卯") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、甲日见乙卯，必遭凶灾。" & vbNewLine
        End If
        If BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(1) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、甲日见己卯，易遭盗致命，防牢役。" & vbNewLine
        End If
        If BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.PillarGanZhi(2) = "辛卯" Or FourPillarsChart.PillarGanZhi(1) = "辛卯" Or FourPillarsChart.PillarGanZhi(4) = "辛卯") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、甲日见辛卯，易遭凶灾。" & vbNewLine
        End If
        If BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.PillarGanZhi(2) = "丁卯" Or FourPillarsChart.PillarGanZhi(1) = "丁卯" Or FourPillarsChart.PillarGanZhi(4) = "丁卯") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、甲日见丁卯，易伤残。" & vbNewLine
        End If
        ' Each Not applies to the whole comparison after it, so the first three parts require both
        ' tallies and the blade score to be nonzero. Any of the six branch clash flags then
        ' completes the rule.
        If Not StemBranchRules.ElementTally22 = 0 And Not StemBranchRules.ElementTally27 = 0 And Not StarRules.YangBladeScore = 0 And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、柱中羊刃，伤官，并七杀，三刑，防牢役伤残。" & vbNewLine
        End If
        ' Same row pairing as the 劫财 rule above (stem rows 0, 1, 2 against branch rows 0, 1, 3).
        ' Column 3 is required on both sides, and there is no day-stem element test.
        If FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 3) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、干支皆伤官，一生多灾，颜面易伤。" & vbNewLine
        End If
        ' Each term takes one stem-flag row and asks GetLifeStage2 for the stage of that pillar's
        ' stem on its own branch: row 0 with PillarNames(1) and (2), row 1 with (3) and (4), row 2
        ' with (7) and (8). The day pillar is not tested. Column 9 or 10 set on the row, plus a
        ' stage of 墓, makes the term true.
        If (FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" Or (FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" Or (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、比劫坐墓，防官灾牢役。" & vbNewLine
        End If
        ' ElementTally26 and ElementTally22 must be nonzero, and ElementTally46 and ElementTally42
        ' must be at least 8. Then 26×46 plus 22×42 must exceed 24×44 plus 28×49. Example: 26=1,
        ' 46=10, 22=1 and 42=8 give 18; with 24=1, 44=5, 28=1 and 49=5 the other side is 10, so
        ' the rule fires. CShort throws OverflowException if either side leaves the Short range.
        If Not StemBranchRules.ElementTally26 = 0 And Not StemBranchRules.ElementTally22 = 0 And StemBranchRules.ElementTally46 >= 8 And StemBranchRules.ElementTally42 >= 8 And CShort(StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46 + CShort(StemBranchRules.ElementTally22 * StemBranchRules.ElementTally42)) > CShort(StemBranchRules.ElementTally24 * StemBranchRules.ElementTally44 + CShort(StemBranchRules.ElementTally28 * StemBranchRules.ElementTally49)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、正财七杀强旺，正印劫财衰，大都表示身上至少会有一处明显的外伤或潜伏多年的痼疾。" & vbNewLine
        End If
        ' Fires only when VoidCount is exactly 4.
        If StarRules.VoidCount = 4 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱皆空亡，聪明但健康不良。" & vbNewLine
        End If
        ' The first group needs a FirstElementFlags entry set together with its own branch at the
        ' day or hour position: 0 with 巳, 1 with 申, 2 with 亥, 3 with 寅. The second group tests
        ' IsHeavenlyVirtue against the month branch for five targets, each joined with a further
        ' check. The month, day and hour stems go with IsStemCombination against the year stem.
        ' The day and hour branches go with the 2And6 and 2And8 harm flags. Because <> 0 binds
        ' before And, it applies to the second group alone.
        If (PillarRelations.FirstElementFlags(0) And (BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(8) = "巳") Or PillarRelations.FirstElementFlags(1) And (BaziChart.PillarNames(6) = "申" Or BaziChart.PillarNames(8) = "申") Or PillarRelations.FirstElementFlags(2) And (BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(8) = "亥") Or PillarRelations.FirstElementFlags(3) And (BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(8) = "寅")) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(3)) And CShort(LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3))) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5)) And CShort(LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5))) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7)) And CShort(LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7))) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And CShort(PillarRelations.Branch2And6Harmed) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) And CShort(PillarRelations.Branch2And8Harmed)) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱中地支有三合，且三合长生在日或时支，有天德与年柱天干相合或地支相合，主高寿，子孙后代也高寿。" & vbNewLine
        End If
        ' The year pillar element picks the branch searched at the month, day and hour positions:
        ' 金 with 巳, 水 with 申, 木 with 亥, 火 with 寅. An element with no entry here, such as 土, never
        ' passes. The second group needs IsHeavenlyVirtue for the month branch to hold against the
        ' month, day or hour stem.
        If (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(8) = "巳") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "水" And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(6) = "申" Or BaziChart.PillarNames(8) = "申") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(8) = "亥") Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(8) = "寅")) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(3)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年柱纳音于地支临长生，四柱天干有天德，主高寿，子孙后代也高寿。" & vbNewLine
        End If
        ' Looser than the earlier year-branch clash rule. Either the day or the hour pillar
        ' element overcoming the year pillar element is enough, and any of the six clash flags
        ' counts.
        If (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)))) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年柱纳音被日柱或时柱纳音所克，地支遭刑，易招致灾祸。" & vbNewLine
        End If
        ' Compares the month branch element with the year pillar element and has no other
        ' condition, so it can fire together with the rules on either side.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年柱纳音被月柱地支所克，易招致灾祸。" & vbNewLine
        End If
        ' The first group is the same either-day-or-hour test as two rules above. The second asks
        ' IsStemControlling whether the day stem or the hour stem stands against the year stem,
        ' passing the later pillar's stem first, as the stem-chain rule further down does.
        If (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)))) And (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(1)) Or LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、年柱纳音被日柱或时柱纳音所克，且年干被日干或时干所克，一生中必有大灾。终生来看，还会带有伤印或者疤痕。" & vbNewLine
        End If
        ' Three parts must hold. First, IsStemBranchPair on the month stem and branch. Second, the
        ' month stem controlling the year stem. Third, either the day branch or the hour branch
        ' passing IsBranchPunishment against the year branch while IsElementStrong holds for that
        ' branch's element, judged by the month branch.
        If LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) And (LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And LifeStageCalculator.IsElementStrong(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), BaziChart.PillarNames(4)) Or LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(8), BaziChart.PillarNames(2)) And LifeStageCalculator.IsElementStrong(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)), BaziChart.PillarNames(4))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、月干旺相克年干，日支或时支旺相刑年支，中晚年必有官灾。" & vbNewLine
        End If
        ' This and the next four blocks differ only in the PillarElementCounts index and the
        ' element literal given to IsElementStrong: 4 with 土, 1 with 木, 0 with 金, 3 with 火, 2 with
        ' 水. Each needs at least one clash flag, at least one combination flag, a count of 3 or
        ' more, and IsElementStrong false for that element against the month branch. Keep index
        ' and literal paired if one is edited.
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And FourPillarsChart.PillarElementCounts(4) >= 3 And Not LifeStageCalculator.IsElementStrong("土", BaziChart.PillarNames(4)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有刑冲，纳音土多，且处休囚死地，脾胃有病。" & vbNewLine
        End If
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And FourPillarsChart.PillarElementCounts(1) >= 3 And Not LifeStageCalculator.IsElementStrong("木", BaziChart.PillarNames(4)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有刑冲，纳音木多，且处休囚死地，肝胆有病。" & vbNewLine
        End If
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And FourPillarsChart.PillarElementCounts(0) >= 3 And Not LifeStageCalculator.IsElementStrong("金", BaziChart.PillarNames(4)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有刑冲，纳音金多，且处休囚死地，肺或呼吸器官有病。" & vbNewLine
        End If
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And FourPillarsChart.PillarElementCounts(3) >= 3 And Not LifeStageCalculator.IsElementStrong("火", BaziChart.PillarNames(4)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有刑冲，纳音火多，且处休囚死地，心脏或血液循环系统有病。" & vbNewLine
        End If
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And FourPillarsChart.PillarElementCounts(2) >= 3 And Not LifeStageCalculator.IsElementStrong("水", BaziChart.PillarNames(4)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有刑冲，纳音水多，且处休囚死地，肾或泌尿系统有病。" & vbNewLine
        End If
        ' A chain from the hour stem down to the year stem: hour over day, day over month, month
        ' over year. All three links are required.
        If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(3)) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱天干自下而上递克，凶灾较轻，只危及长辈，不危及本身。" & vbNewLine
        End If
        ' The same chain on pillar elements, index 4 to 3 to 2 to 1, through ElementOvercomes. The
        ' inner parentheses do not change the result, since all three terms are joined by And.
        If (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)))) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱纳音自下而上递克，凶灾较重，不但危及长辈，也危及本身。" & vbNewLine
        End If
        ' The year pillar must be 甲寅 itself, and only the day and hour pillars are searched for
        ' 辛丑.
        If FourPillarsChart.PillarGanZhi(1) = "甲寅" And (FourPillarsChart.PillarGanZhi(3) = "辛丑" Or FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、甲寅年，辛丑日或时，定有官司刑凶之事发生。" & vbNewLine
        End If
        ' TenEvilsDay is ANDed bitwise with three CShort values that are -1 for True and 0 for
        ' False. So the result is nonzero only when all four hold: the flag set, ProsperityCount
        ' zero, the year or day stem controlling the other, and the year and day branches
        ' clashing. If treats any nonzero Short as True.
        If StarRules.TenEvilsDay And CShort(StarRules.ProsperityCount = 0) And CShort(LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) Or LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(1))) And CShort(LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、十恶大败日与年柱天克地冲，八字无禄，一生易招灾祸。" & vbNewLine
        End If
        ' Only the day pillar is tested, and either value fires.
        If FourPillarsChart.PillarGanZhi(3) = "丙子" Or FourPillarsChart.PillarGanZhi(3) = "丁亥" Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、日元火遭坐下水克，应预防眼疾。" & vbNewLine
        End If
        ' Both star counts must be above zero, and both TenGodInStems flags must be set.
        If StarRules.GouStarCount > 0 And StarRules.JiaoStarCount > 0 And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、命局有勾绞煞，且天干官杀透出，易受外伤，应防牢狱之灾。" & vbNewLine
        End If
        ' Needs TenGodInStems(3) plus at least one of flags 1 and 2. A chart that passes the
        ' previous rule therefore also passes this one whenever flag 3 is set.
        If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、伤官与官或杀在天干，易受外伤。" & vbNewLine
        End If
        ' ElementTally29 must be 4 or more, and SlotFlags(4) must be set.
        If StemBranchRules.ElementTally29 >= 4 And StemBranchRules.SlotFlags(4) Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、身弱食神多，健康不佳，防灾祸。" & vbNewLine
        End If
        ' Here <> 0 binds tighter than And, so it compares only the CShort of the two combination
        ' flags. The rule needs IsKuiGang on the day stem and branch, plus either the 4And6 or the
        ' 6And8 combination flag.
        If StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And CShort(PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、魁罡遇冲，防灾祸。" & vbNewLine
        End If
        ' CShort folds the whole four-part test into -1 or 0, which is then ANDed with
        ' IsRobberyStar(...) <> 0, the comparison binding first. The four parts are a 丁 day stem,
        ' a nonzero TwelveStageCounts(6), ElementTally26 + ElementTally30 not zero, and a 亥 day
        ' branch. IsRobberyStar is asked about the year and day branches.
        If CShort(BaziChart.PillarNames(5) = "丁" And Not FourPillarsChart.TwelveStageCounts(6) = 0 And Not StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And BaziChart.PillarNames(6) = "亥") And StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) <> 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、劫煞克日主，有金生扶劫煞，命局有羊刃，防车祸。" & vbNewLine
        End If
        ' Four nonzero checks, with each Not applying to its whole comparison.
        If Not FourPillarsChart.TenGodCounts(5) = 0 And Not FourPillarsChart.TenGodCounts(6) = 0 And Not FourPillarsChart.TwelveStageCounts(3) = 0 And Not FourPillarsChart.TwelveStageCounts(4) = 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、干有戊己，支有寅卯，家中可能有人患四肢风病，瘫痪之疾。" & vbNewLine
        End If
        ' TenGodCounts(1) must be exactly 1, not merely nonzero. Example: counts (1)=1 and (7)=1,
        ' month branch 申, and ElementTotals(0)=3, (2)=1, (1)=2 fire. Raising ElementTotals(1) to 3
        ' stops it.
        If FourPillarsChart.TenGodCounts(1) = 1 And Not FourPillarsChart.TenGodCounts(7) = 0 And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And FourPillarsChart.ElementTotals(0) >= 3 And FourPillarsChart.ElementTotals(2) <= 1 And FourPillarsChart.ElementTotals(1) <= 2 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、秋天金旺，庚金克甲木，头部易受外伤或应预防头疼之疾病，走水运可缓解。" & vbNewLine
        End If
        ' Twelve alternatives, each demanding two pillars with the same value. The 甲子 term
        ' compares indices 3 and 4, while the other eleven compare indices 1 and 2.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "甲子" Or FourPillarsChart.PillarGanZhi(1) = "甲戌" And FourPillarsChart.PillarGanZhi(2) = "甲戌" Or FourPillarsChart.PillarGanZhi(1) = "乙酉" And FourPillarsChart.PillarGanZhi(2) = "乙酉" Or FourPillarsChart.PillarGanZhi(1) = "丙申" And FourPillarsChart.PillarGanZhi(2) = "丙申" Or FourPillarsChart.PillarGanZhi(1) = "丁未" And FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(1) = "戊午" And FourPillarsChart.PillarGanZhi(2) = "戊午" Or FourPillarsChart.PillarGanZhi(1) = "己巳" And FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(1) = "辛卯" And FourPillarsChart.PillarGanZhi(2) = "辛卯" Or FourPillarsChart.PillarGanZhi(1) = "辛丑" And FourPillarsChart.PillarGanZhi(2) = "辛丑" Or FourPillarsChart.PillarGanZhi(1) = "壬寅" And FourPillarsChart.PillarGanZhi(2) = "壬寅" Or FourPillarsChart.PillarGanZhi(1) = "壬子" And FourPillarsChart.PillarGanZhi(2) = "壬子" Or FourPillarsChart.PillarGanZhi(1) = "癸亥" And FourPillarsChart.PillarGanZhi(2) = "癸亥" Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、命带冲天杀，早年易遭大挫折。" & vbNewLine
        End If
        ' The four stage counts are summed and must total zero, which with non-negative counts
        ' means each is zero. The month branch must also be neither 巳 nor 午.
        If Not FourPillarsChart.TenGodCounts(6) = 0 And CShort(FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 And Not BaziChart.PillarNames(4) = "巳" And Not BaziChart.PillarNames(4) = "午" Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、己土虚，脾胃功能差。" & vbNewLine
        End If
        ' Any nonzero TwelveStageCounts(9) is enough, so this always fires when the earlier
        ' arm-injury rule, which tests the same count, has fired.
        If Not FourPillarsChart.TwelveStageCounts(9) = 0 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、申金代表骨质，防骨质增生，肩周炎等疾病。" & vbNewLine
        End If
        ' The threshold is strict: a tally of exactly 40 does not fire. The companion rule below
        ' has the same shape with BranchTally(3) and SpareFlag25.
        If BaZiPatternDeterminer.BranchTally(2) > 40 And Not FourPillarsChart.SpareFlag24 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱忌木，应预防肝胆、四肢、关节、眼目等疾病，如：肋下疼痛、消化不良、头目胀痛、易怒、四肢麻木、口苦、视力不佳等。" & vbNewLine
        End If
        ' Same test on the next tally and flag.
        If BaZiPatternDeterminer.BranchTally(3) > 40 And Not FourPillarsChart.SpareFlag25 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱忌水，应预防肾、膀胱、腰部等生殖泌尿系统疾病，如：发育不良、排尿异常、阳痿早泄、精神不振、脱发、早衰、牙齿不好等。" & vbNewLine
        End If
        ' Each group searches all four pillars, so the rule needs 丙申 in one pillar and 庚寅 in
        ' another, since a pillar cannot hold both.
        If (FourPillarsChart.PillarGanZhi(1) = "丙申" Or FourPillarsChart.PillarGanZhi(2) = "丙申" Or FourPillarsChart.PillarGanZhi(3) = "丙申" Or FourPillarsChart.PillarGanZhi(4) = "丙申") And (FourPillarsChart.PillarGanZhi(1) = "庚寅" Or FourPillarsChart.PillarGanZhi(2) = "庚寅" Or FourPillarsChart.PillarGanZhi(3) = "庚寅" Or FourPillarsChart.PillarGanZhi(4) = "庚寅") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱有丙申、庚寅，主易受伤灾或病足。" & vbNewLine
        End If
        ' Only the shared day-stem and month-branch test; see the note at the first rule that uses
        ' it.
        If (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、木日干，生于金月，发稀。" & vbNewLine
        End If
        ' Cleared so that text from an earlier run cannot pass the length test below unless
        ' AssessFateWarnings writes it again during this call. The clear must come before the
        ' call.
        SecondaryText = ""
        AssessFateWarnings()
        ' Len counts characters, so at least 11 are needed. The text becomes one numbered entry,
        ' with the same indent and 、 as the fixed remarks.
        If Len(SecondaryText) > 10 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、" & SecondaryText & vbNewLine
        End If
        ' SecondShortValue is read right after this call, so the call must stay before the check.
        CountSpecialPillars()
        If SecondShortValue >= 3 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、八字中悬针多，易患眼疾。" & vbNewLine
        End If
        ' Both counts must be exactly 2; 3 and 1 do not fire.
        If FourPillarsChart.PillarElementCounts(2) = 2 And FourPillarsChart.PillarElementCounts(3) = 2 Then
            BaziRemarks.FirstShortValue = CShort(BaziRemarks.FirstShortValue + 1)
            BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + "　　" & BaziRemarks.FirstShortValue & "、四柱纳音二水二火，主贵显及寿长。" & vbNewLine
        End If
        ' Closes the text with a blank line and a fixed two-line note that takes no number and
        ' leaves FirstShortValue unchanged. No vbNewLine follows it, so anything appended later
        ' starts on the note's last line.
        BaziRemarks.PrimaryText = BaziRemarks.PrimaryText + vbNewLine & "　　注：一阴一阳谓之道，偏阴偏阳谓之疾。五行平衡健安顺，如若偏枯有灾险。" & vbNewLine & "　　　　流年不平现流月，大运不平灾流年。五脏兼对六亲位，不吊即孝也花钱。"
    End Sub

End Module
