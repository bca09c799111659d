' Builds a numbered list of health remarks for one chart by testing a fixed series of conditions.
' The conditions read the stem and branch strings in BaziChart.PillarNames, the counts, flags and
' pillar strings in FourPillarsChart, and the tallies and slot flags in StemBranchRules, with
' LifeStageCalculator supplying element and relation lookups. Each matching condition increments
' the shared counter FirstShortValue and appends one indented, numbered line to the shared
' PrimaryText. The chart data must be filled in before the call; the code only reads it and
' assigns nothing but those two fields. The conditions are independent, so several can fire for
' one chart, and their order here fixes the order of the output.
Partial Module BaziRemarks

    ''' <summary>
    ''' Appends one entry per matching rule in the form two full-width spaces, the number, "、", the
    ''' text, then a line break. Numbering continues from the value FirstShortValue has on entry and
    ''' is never reset here: if it is 3 on entry and two rules match, the entries are numbered 4 and
    ''' 5 and the counter ends at 5. VB And and Or do not short-circuit, so every lookup in a
    ''' condition runs even after an earlier part is already False. And binds tighter than Or, which
    ''' decides the grouping of the unbracketed mixed conditions below.
    ''' </summary>
    Public Sub BuildEyeRemarks()
        ' Across these rules, odd PillarNames indexes are compared with stem characters and even
        ' indexes with branch characters. The remark texts treat index 5 as the day stem and index
        ' 4 as the month branch. This rule needs both lookups to return 火 and the two
        ' StemBranchRules tallies to reach at least 3 together, for example 2 plus 1.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火旺又得木生，常闹眼疾。" & vbCrLf
        End If
        ' Either of the two TwelveStageCounts slots may be nonzero; the remark names them as 寅 and
        ' 卯. Only the month branch element is checked for 金.
        If (FourPillarsChart.TwelveStageCounts(3) <> 0 Or FourPillarsChart.TwelveStageCounts(4) <> 0) And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、寅卯木遇金克伤，视力受损。" & vbCrLf
        End If
        ' Index 5 must be exactly "丙". A "辛" is accepted in either stem position 3 or 7, and the
        ' month branch must map to 水.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(3) = "辛" Or BaziChart.PillarNames(7) = "辛") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙辛相合，目疾或近视。" & vbCrLf
        End If
        ' Needs ElementTotals(0) of at least 4, so a total of 3 does not match.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.ElementTotals(0) >= 4 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙遇金多伤眼睛。" & vbCrLf
        End If
        ' Pairs a fixed month branch with a nonzero TwelveStageCounts slot; the next rule repeats
        ' the pattern with a different branch and slot.
        If BaziChart.PillarNames(4) = "亥" And FourPillarsChart.TwelveStageCounts(6) <> 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、巳亥冲克，易得眼疾。" & vbCrLf
        End If
        If BaziChart.PillarNames(4) = "子" And FourPillarsChart.TwelveStageCounts(7) <> 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、子午冲克，易得眼疾。" & vbCrLf
        End If
        ' The sum of the two tallies must reach 4, so 3 plus 0 fails while 2 plus 2 passes.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、土旺且多，木弱，听力差。" & vbCrLf
        End If
        ' Each of the two stems has its own TenGodCounts slot, so 壬 needs slot 10 and 癸 needs slot
        ' 9. Either StemTenGodFlags entry in row 2, column 5 or 6, then completes the match.
        If ((BaziChart.PillarNames(5) = "壬" And FourPillarsChart.TenGodCounts(10) <> 0) Or (BaziChart.PillarNames(5) = "癸" And FourPillarsChart.TenGodCounts(9) <> 0)) And (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、壬癸重叠，时见财，有眼疾。" & vbCrLf
        End If
        ' Both PillarElementCounts values must be exact: 3 and 1. A count of 4 in slot 2 does not
        ' match.
        If FourPillarsChart.PillarElementCounts(2) = 3 And FourPillarsChart.PillarElementCounts(3) = 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、四柱纳音水克火，有眼疾。" & vbCrLf
        End If
        ' Delegates to two relation tests. The first compares stem 3 with stem 1, and the second
        ' compares branch 4 with branch 2, in that argument order.
        If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) And LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、年干被克，年支被刑，头面眼目之疾。" & vbCrLf
        End If
        ' SlotFlags are used as Booleans here; either of the first two is enough, together with
        ' ElementTotals(3) of at least 2.
        If BaziChart.PillarNames(5) = "丁" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And FourPillarsChart.ElementTotals(3) >= 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丁火太旺，应预防心脏病。" & vbCrLf
        End If
        ' Needs many of ElementTotals(1), at least 4, while ElementTotals(3) is exactly 1. A total
        ' of 0 in slot 3 does not match.
        If BaziChart.PillarNames(5) = "丁" And FourPillarsChart.ElementTotals(1) >= 4 And FourPillarsChart.ElementTotals(3) = 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中木多丁火极弱，应预防心肌梗塞。" & vbCrLf
        End If
        ' Compares two whole pillar strings, so both the stem and the branch of each must agree.
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、日柱庚午，时柱辛巳，多有心血病。" & vbCrLf
        End If
        ' Only checks that both TwelveStageCounts slots are present, in any positions.
        If FourPillarsChart.TwelveStageCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(2) <> 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、午丑相见，应预防心肺疾病。" & vbCrLf
        End If
        ' ElementTotals(4) of at least 4 with ElementTotals(0) exactly 1. A chart with 0 in slot 0
        ' is left out.
        If BaziChart.PillarNames(5) = "辛" And FourPillarsChart.ElementTotals(4) >= 4 And FourPillarsChart.ElementTotals(0) = 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、辛金弱遇土重，应预防肺炎。" & vbCrLf
        End If
        ' Upper bound of 2 on ElementTotals(4) is inclusive, so 4 in slot 1 and 2 in slot 4 still
        ' match.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.ElementTotals(1) >= 4 And FourPillarsChart.ElementTotals(4) <= 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、土弱木旺，应预防脾胃之病。" & vbCrLf
        End If
        ' Same totals pattern as the earlier slot-1 rules, but it excludes a month branch whose
        ' element is 金.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.ElementTotals(1) >= 4 And FourPillarsChart.ElementTotals(0) = 1 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金弱木旺，弱金不可能制服旺木，当心脾气暴躁，注意性格修养，否则易因气愤生病。" & vbCrLf
        End If
        ' Without extra brackets the totals test reads as (slot 1 at least 3 and slot 2 at least
        ' 2) or (slot 1 at least 2 and slot 2 at least 3). So 3 and 2 match, 2 and 3 match, and 2
        ' and 2 do not.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水") And (FourPillarsChart.ElementTotals(1) >= 3 And FourPillarsChart.ElementTotals(2) >= 2 Or FourPillarsChart.ElementTotals(1) >= 2 And FourPillarsChart.ElementTotals(2) >= 3) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中水木两旺，伤脾胃。" & vbCrLf
        End If
        ' Needs four tests to hold at once: stem element, month branch element, a high
        ' ElementTotals(0) and a low ElementTotals(4).
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.ElementTotals(0) >= 4 And FourPillarsChart.ElementTotals(4) <= 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金多土弱，伤脾胃。" & vbCrLf
        End If
        ' Besides the totals, it needs ElementTotals(3) of exactly 0 and both TwelveStageCounts
        ' slots 8 and 11 empty. Any single count in either slot blocks the remark.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And FourPillarsChart.ElementTotals(2) >= 4 And FourPillarsChart.ElementTotals(4) <= 2 And FourPillarsChart.ElementTotals(3) = 0 And FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、水多土寒，伤脾胃，胃寒。" & vbCrLf
        End If
        ' Mixes four TwelveStageCounts slots and two TenGodCounts slots into one sum that must
        ' reach 3. For example, two in TwelveStageCounts(2) plus one in TenGodCounts(9) is enough.
        ' The month test also accepts the literal branch "丑" besides a 水 element.
        If BaziChart.PillarNames(5) = "丙" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(3) = 1 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) >= 3 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙火极弱生冬月，应预防小肠之疾。" & vbCrLf
        End If
        ' Same six-slot sum and month test as the previous rule, but the ElementTotals(3) bound is
        ' at most 1 here instead of exactly 1.
        If BaziChart.PillarNames(5) = "庚" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(3) <= 1 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) >= 3 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、庚金弱生冬月，大肠有疾，伤筋骨或腰痛筋痛。" & vbCrLf
        End If
        ' Checks branch 6 against one value and branches 4 and 8 against the other. Branch 2 is
        ' not tested.
        If BaziChart.PillarNames(6) = "辰" And (BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(8) = "戌") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、辰戌相冲，应预防胃病。" & vbCrLf
        End If
        ' Needs the sum of ElementTotals(3) and (4) to be at most 2, so 1 and 1 pass and 2 and 1
        ' fail.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(2) >= 3 And FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4) <= 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中水多且旺，火土两弱，应预防胃溃疡或胃下垂。" & vbCrLf
        End If
        ' The month test widens to include "辰" as well as "丑", and the two tallies must total at
        ' least 4, for example 3 and 1.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4 And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，柱中水多且旺，主胸闷、癫痫、口痛、咽哑、惊风、语言蹇涩、近视、眼疾、小肠疝气、小便淋浊等。" & vbCrLf
        End If
        ' Needs branch 4 to equal "子" and either TenGodInStems flag 5 or 6 to be set.
        If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，生于子月，见天干透财，足有疾。" & vbCrLf
        End If
        ' Fires on the month branch and day stem alone, with no count test. Any chart matching the
        ' fire-bureau rule further down therefore also gets this entry.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，生于火旺之月，心脏易有疾病。" & vbCrLf
        End If
        ' Each IsWeakeningPair call gets stem 5 plus three of the four branch positions: (2,4,6),
        ' (2,6,8), (2,4,8) and (4,6,8). Together they cover every three-branch subset, and any one
        ' returning True is enough. TenGodInStems(2) must also be set.
        If FourPillarsChart.TenGodInStems(2) And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And (FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，七杀透，又地支三合官杀，应预防聋哑残疾。" & vbCrLf
        End If
        ' These four rules each compare the same PillarGanZhi(3) string with a different value, so
        ' at most one of them can fire for a chart.
        If FourPillarsChart.PillarGanZhi(3) = "丙戌" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙戌日生，项有病。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "丙辰" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙辰日生，项有病。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "丁丑" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丁丑日生，项有病。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "丁未" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丁未日生，项有病。" & vbCrLf
        End If
        ' The first pair of tallies must total at least 2 and the second pair must total exactly
        ' 0. For example, 1 plus 1 with 0 plus 0 matches.
        If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 2 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，八字有食伤，无官杀，主心神恍惚，无心办事。" & vbCrLf
        End If
        ' Besides the day pillar, it needs two nonzero TwelveStageCounts slots and
        ' BaziChart.Gender2 equal to "女".
        If FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.TwelveStageCounts(1) > 0 And FourPillarsChart.TwelveStageCounts(2) > 0 And BaziChart.Gender2 = "女" Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丁亥日生，地支会水局，应预防妇科病。" & vbCrLf
        End If
        ' By And-before-Or precedence, the count test is (slots 6, 7 and 8 all present) or (slots
        ' 3, 7 and 11 all present), with slot 7 common to both triples.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And (FourPillarsChart.TwelveStageCounts(6) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(8) > 0 Or FourPillarsChart.TwelveStageCounts(3) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(11) > 0) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、火日干，地支成火局，易有心脏病。" & vbCrLf
        End If
        ' The entry is built in two steps, so its line break depends on the flag below.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4) And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、土日干，柱中木多且旺，主脾胃不和，泻泄黄肿，偏食，呕吐，右手沉重，湿毒流注。"
            ' Exactly one of this line and the next runs, so the entry always ends in a line
            ' break. When TenGodInStems(3) is set, the extra sentence lands on the same numbered
            ' line before the break.
            If Not FourPillarsChart.TenGodInStems(3) Then PrimaryText = PrimaryText & vbCrLf
            If FourPillarsChart.TenGodInStems(3) Then PrimaryText = PrimaryText & "干透伤官，头面有疾。" & vbCrLf
        End If
        ' Shares the triple-count test of the fire-bureau rule above. It also requires at least
        ' one of the twelve PillarRelations flags, which cover every pair of branch positions 2,
        ' 4, 6 and 8 as either clashed or combined.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And (FourPillarsChart.TwelveStageCounts(6) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(8) > 0 Or FourPillarsChart.TwelveStageCounts(3) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(11) > 0) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、土日干，地支成火局带刑冲，有严重眼疾。" & vbCrLf
        End If
        ' The month test accepts a 火 element or any of three literal branches, and the two tallies
        ' must total at least 4.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4 And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金日干，柱中火多且旺，主肠风痔漏，便后出血，痰火咳嗽，气喘吐血，精神异常，失神躁郁，皮肤枯躁，脓血无力。" & vbCrLf
        End If
        ' The brackets around the tally sum only group the addition; the test is still a combined
        ' total of at least 4.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金日干，柱中土多埋金，主气眩之疾。" & vbCrLf
        End If
        ' Needs one of two complete triples of nonzero TwelveStageCounts: (2, 11, 8) or (3, 6, 9),
        ' together with a 庚 or 辛 stem at index 5.
        If (FourPillarsChart.TwelveStageCounts(2) > 0 And FourPillarsChart.TwelveStageCounts(11) > 0 And FourPillarsChart.TwelveStageCounts(8) > 0 Or FourPillarsChart.TwelveStageCounts(3) > 0 And FourPillarsChart.TwelveStageCounts(6) > 0 And FourPillarsChart.TwelveStageCounts(9) > 0) And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金日干，支见三刑，驼背。" & vbCrLf
        End If
        ' Needs TenGodInStems flag 5 or 6, the same pair used by the earlier 子-month rule.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、金日干生于金月，干透财，易伤于金属利器。" & vbCrLf
        End If
        ' Reuses the tally pair 23 and 22 with a threshold of 4, as the fire-stem and metal-stem
        ' rules do, but it pairs it with a 土 month element.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4) And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、水日干，柱中土多且旺，主遗精盗汗，寒战咬牙，耳聋目盲，伤寒感冒，腰膝疼痛，怕冷恶寒。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodCounts(3) Or FourPillarsChart.TenGodCounts(4)) And FourPillarsChart.TwelveStageCounts(3) = 0 And FourPillarsChart.TwelveStageCounts(4) = 0 And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、水日干，食伤无根，易患腹泻。" & vbCrLf
        End If
        ' Stems 1, 3 and 5 must each be 壬 or 癸 in any mix, and stem 7 must be 丙 or 丁.
        If (BaziChart.PillarNames(1) = "壬" Or BaziChart.PillarNames(1) = "癸") And (BaziChart.PillarNames(3) = "壬" Or BaziChart.PillarNames(3) = "癸") And (BaziChart.PillarNames(7) = "丙" Or BaziChart.PillarNames(7) = "丁") And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、水日干，壬癸重重，时干见火，主眼目之灾。" & vbCrLf
        End If
        ' The combined tally must be exactly 0. One does not match, nor does two.
        If FourPillarsChart.TwelveStageCounts(9) > 0 And FourPillarsChart.TwelveStageCounts(1) > 0 And FourPillarsChart.TwelveStageCounts(5) > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、水日干，支成水局无土，肾虚耳闭。" & vbCrLf
        End If
        ' Needs both TenGodCounts slots nonzero and ElementTotals(2) exactly 0. Then one of
        ' TwelveStageCounts 6 or 7 and one of 9 or 10 must be present.
        If FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.ElementTotals(2) = 0 And (FourPillarsChart.TwelveStageCounts(6) <> 0 Or FourPillarsChart.TwelveStageCounts(7) <> 0) And (FourPillarsChart.TwelveStageCounts(9) <> 0 Or FourPillarsChart.TwelveStageCounts(10) <> 0) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、丙庚两旺逢燥土，有便秘。" & vbCrLf
        End If
        ' Needs the exact day pillar "己卯" and either SlotFlags 3 or 4. The month branch must be a
        ' 水 element or "丑", with at most 1 in ElementTotals(3).
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.PillarGanZhi(3) = "己卯" And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And FourPillarsChart.ElementTotals(3) <= 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、己卯日冬生而弱，遇寒则打嗝气。" & vbCrLf
        End If
        ' Uses the same cold-month test with a 土 day stem element and ElementTotals(1) of at least
        ' 3.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(3) <= 1 And FourPillarsChart.ElementTotals(1) >= 3 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、土寒逢木旺，易得脾胃之疾。" & vbCrLf
        End If
        ' Does not look at the day stem at all; only the month branch and ElementTotals(1) of at
        ' least 4 decide it.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or BaziChart.PillarNames(4) = "辰") And FourPillarsChart.ElementTotals(1) >= 4 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、木太旺，易得肝胆之疾。" & vbCrLf
        End If
        ' TwelveStageCounts slots 3 and 4 must both be empty, which their zero sum shows because
        ' counts are added. ElementTotals(1) must also be at most 1.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 And FourPillarsChart.ElementTotals(1) <= 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、木太弱，易得肝胆之疾。" & vbCrLf
        End If
        ' This rule and the next are gated by BaziChart.TrueSolarYear being above a fixed year,
        ' matching the child-oriented wording of the text.
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And BaziChart.TrueSolarYear > 1990 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、甲申日，小儿易得风肝之疾，腿足有伤，防头痛之疾。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And BaziChart.TrueSolarYear > 1990 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、乙酉日，小儿易得风肝之，腿足有伤。" & vbCrLf
        End If
        ' This rule and the next need a 金 month branch with ElementTotals(0) of at least 3 and
        ' ElementTotals(1) exactly 2. A total of 3 in slot 1 is left out.
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.ElementTotals(0) >= 3 And FourPillarsChart.ElementTotals(1) = 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、甲寅日，衰而受克，肝胆有疾。" & vbCrLf
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.ElementTotals(0) >= 3 And FourPillarsChart.ElementTotals(1) = 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、乙卯日，衰而受克，肝胆有疾。" & vbCrLf
        End If
        ' Needs ElementTotals(2) of at least 4 with ElementTotals(1) exactly 1.
        If BaziChart.PillarNames(5) = "乙" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And FourPillarsChart.ElementTotals(2) >= 4 And FourPillarsChart.ElementTotals(1) = 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、乙木弱而逢旺水，易得肝肿大，肝硬化，或肝火虚旺。" & vbCrLf
        End If
        ' The sum of ElementTotals(2) and (0) must reach 5, for example 3 plus 2, and
        ' ElementTotals(3) must be 0.
        If BaziChart.PillarNames(5) = "甲" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And FourPillarsChart.ElementTotals(2) + FourPillarsChart.ElementTotals(0) >= 5 And FourPillarsChart.ElementTotals(3) = 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中金水多，甲木弱，无火，易得胆结石。" & vbCrLf
        End If
        ' After the numbered entry, up to two extra sentences may follow, each on its own line
        ' with no number and no counter change. One depends on gender and a year upper bound, the
        ' other on a year lower bound, so a chart can get both, either or neither.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.ElementTotals(1) <= 2 And FourPillarsChart.TwelveStageCounts(2) = 0 And FourPillarsChart.ElementTotals(3) >= 4 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、木弱火旺，易伤肝胆，皮肤干燥，内热口干，痰喘咯血。" & vbCrLf
            If BaziChart.Gender2 = "女" And BaziChart.TrueSolarYear < 1980 Then
                PrimaryText = PrimaryText & "女性气血欠调，容易流产。" & vbCrLf
            End If
            If BaziChart.TrueSolarYear >= 1995 Then
                PrimaryText = PrimaryText & "小孩应预防惊风，夜间吵闹不安，咳嗽，面带青暗色。" & vbCrLf
            End If
        End If
        ' Uses the 水 month element alone, without "丑", and caps ElementTotals(3) at 1 and
        ' ElementTotals(4) at 2.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And FourPillarsChart.ElementTotals(2) >= 4 And FourPillarsChart.ElementTotals(3) <= 1 And FourPillarsChart.ElementTotals(4) <= 2 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中水旺，易得肾藏之病，或因肾藏引起的糖尿病，膀胱炎，性病等。" & vbCrLf
        End If
        ' Requires a 水 day stem element with a month branch that maps to neither 水 nor 金. Both
        ' TwelveStageCounts slots 1 and 12 must be empty, with low totals in slots 2 and 0.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And FourPillarsChart.ElementTotals(2) <= 2 And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 And FourPillarsChart.ElementTotals(0) <= 1 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中水弱，易得肾藏之病，或因肾藏引起的糖尿病，膀胱炎，性病等。" & vbCrLf
        End If
        ' Repeats every branch and totals test of the rule above for the exact stem "癸". It adds
        ' that TwelveStageCounts slot 8 or 5 must be present.
        If BaziChart.PillarNames(5) = "癸" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And FourPillarsChart.ElementTotals(2) <= 2 And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 And FourPillarsChart.ElementTotals(0) <= 1 And (FourPillarsChart.TwelveStageCounts(8) <> 0 Or FourPillarsChart.TwelveStageCounts(5) <> 0) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、癸水弱而入墓，肾虚而亏。" & vbCrLf
        End If
        ' Restricted to BaziChart.Gender2 equal to "男". ElementTotals(1) and (3) must both be 0,
        ' as shown by their zero sum.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(2) >= 4 And BaziChart.Gender2 = "男" And FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3) = 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、冬水旺无木又无火，易得阳萎。" & vbCrLf
        End If
        ' Both ElementTotals(0) and (2) must be 0 for the sum to be 0.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2) = 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、癸水极弱，再遇旺金塞水，应预防肾结石。" & vbCrLf
        End If
        ' Combines a stem flag, a nonzero StemBranchRules.ElementTally22 and a nonzero
        ' StarRules.YangBladeScore.
        If FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally22 <> 0 And StarRules.YangBladeScore <> 0 Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、伤官七杀带刃，肢体易受伤残。" & vbCrLf
        End If
        ' Tests only TenGodInStems(3), so every chart that matched the rule above also gets this
        ' entry, numbered one higher.
        If FourPillarsChart.TenGodInStems(3) Then
            FirstShortValue += 1
            PrimaryText = PrimaryText & "　　" & FirstShortValue & "、柱中有伤，必有伤灾。" & vbCrLf
        End If
    End Sub

End Module
