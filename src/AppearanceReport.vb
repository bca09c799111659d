''' <summary>
''' Builds a plain-text appearance report by testing a fixed sequence of chart conditions and
''' appending one indented Chinese phrase for each condition that holds. It only reads values
''' already computed and stored in other modules: pillar characters, ten-god counts and flags,
''' twelve-stage counts, element tallies and relation flags. Those modules must therefore be filled
''' in before BuildReport is called. The result is written to the shared ReportText field, which
''' every call replaces and callers read afterwards.
''' </summary>
Module AppearanceReport
    ''' <summary>
    ''' Nothing until BuildReport first runs; after that it holds the header plus every matched
    ''' phrase.
    ''' </summary>
    Public ReportText As String
    '获取歌诀
    Public Sub BuildReport()
        ' Clearing first means a second call rebuilds the report instead of appending to the
        ' previous one.
        ReportText = ""
        ' The header is written unconditionally, so a chart that matches no rule still yields this
        ' single line. Each later phrase is indented four spaces and ends with vbNewLine. Several
        ' can match, and they appear in the order of the checks.
        ReportText += "仪表：" & vbNewLine
        ' Entry 5 of PillarNames is compared with stem characters here and below, and entry 4 is
        ' passed to GetBranchElement. Both ten-god counts must sum to zero for this phrase.
        If BaziChart.PillarNames(5) = "甲" And FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) = 0 Then ReportText += "    甲木无伤，苗条。" & vbNewLine
        ' The tally test passes if either tally is nonzero. A Gender2 value other than "男" or "女"
        ' skips every gender-specific rule.
        If BaziChart.PillarNames(5) = "戊" And (StemBranchRules.ElementTally24 <> 0 Or StemBranchRules.ElementTally21 <> 0) And BaziChart.Gender2 = "男" Then ReportText += "    戊土有印，体格魁梧。" & vbNewLine
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.ElementTotals(4) = 0 Then ReportText += "    金水相涵，肤色白静。" & vbNewLine
        ' The parentheses group the two mirrored cases: branch 木 with stem 火, or branch 火 with
        ' stem 木. Each case needs the same element again in entry 8's branch or entry 7's stem,
        ' and the trailing stage-count test applies to both.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "火") Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "木")) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 Then ReportText += "    木火通明，秀丽可爱。" & vbNewLine
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.TenGodCounts(2) <> 0 Then ReportText += "    癸水生乙木，相貌一般，多才艺。" & vbNewLine
        If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then ReportText += "    伤官生财，英俊漂亮。" & vbNewLine
        If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TenGodInStems(8) And (StemBranchRules.ElementTally42 > 8 Or StemBranchRules.ElementTally41 > 8)) Then ReportText += "    枭杀格，人高马大，眉粗压眼。" & vbNewLine
        ' It needs flags 10 and 8 set while flag 2 is clear, so it never fires together with the
        ' preceding rule, which requires flag 2.
        If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(2) = False And BaziChart.Gender2 = "女" Then ReportText += "    枭劫者矮小，娇肖美丽，使人痛爱。" & vbNewLine
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7) Then ReportText += "    正官佩印，五官端正。" & vbNewLine
        ' It requires either slot flag, tally 45 above 8, four other tallies summing to zero, and
        ' tallies 27 and 29 summing to at least 2.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32 = 0 And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 Then ReportText += "    身强，伤官伤尽，英俊潇洒，外缘极优。" & vbNewLine
        If BaziChart.Gender2 = "女" And BaziChart.PillarNames(5) = "丙" And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then ReportText += "    丙火逢制貌女王。" & vbNewLine
        If BaziChart.Gender2 = "女" And BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then ReportText += "    甲逢金克貌如花。" & vbNewLine
        If BaziChart.Gender2 = "女" And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) And (BaziChart.PillarNames(5) <> "戊" And BaziChart.PillarNames(5) <> "己") Then ReportText += "    六合者，生性贤德，姿貌珠丽。" & vbNewLine
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And (PillarRelations.CombinationMarks(1, 0) Or PillarRelations.CombinationMarks(1, 1)) Then ReportText += "    乙庚合，且在旺相，门出秀丽之女。" & vbNewLine
        ' There are no outer parentheses, and And binds tighter than Or, so this is four
        ' alternatives. Each one pairs a BranchTenGodFlags row (0 to 3, column 7) with
        ' peach-blossom checks between specific entries. And/Or do not short-circuit, so every
        ' IsPeachBlossom call runs.
        If FourPillarsChart.BranchTenGodFlags(0, 7) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 7) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then ReportText += "    正印临桃花，聪明漂亮，多才多艺。" & vbNewLine
        ' Because And binds before Or, this reads as stem wood And (branch wood And score = 4, Or
        ' score > 4). A score of 5 qualifies on any branch, while 4 needs a wood branch, so 4 with
        ' a 火 branch fails.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And PillarRelations.StemRowScores(1) = 4 Or PillarRelations.StemRowScores(1) > 4) Then ReportText += "    木形之人，肤色白嫩，体质修长，手足纤细，口尖发美。" & vbNewLine
        ' It requires a score of at most 2, so it never coincides with the strong rule, which
        ' needs at least 4. A score of 3 matches neither.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "木" And PillarRelations.StemRowScores(1) <= 2 And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then ReportText += "    木气太弱，体格瘦长而且头发稀少。" & vbNewLine
        ' This is the same pattern for fire, which reads StemRowScores(3). Earth, metal and water
        ' use indices 4, 0 and 2, and wood uses 1.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And PillarRelations.StemRowScores(3) = 4 Or PillarRelations.StemRowScores(3) > 4) Then ReportText += "    火形之人，面貌上尖下阔，形体头小脚长，背部多肉，腹部良好广大，面部肉厚而平板，印堂窄而眉浓，鼻准丰而稍大，精神闪烁，语言急速。" & vbNewLine
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "火" And PillarRelations.StemRowScores(3) <= 2 And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then ReportText += "    火气偏枯，脸色呈黄色或黑色，体形瘦小而尖。" & vbNewLine
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And PillarRelations.StemRowScores(4) = 4 Or PillarRelations.StemRowScores(4) > 4) Then ReportText += "    土形之人，背圆腰阔，鼻大口方，面肥色黄，声音重浊，眉毛淡而眼不秀。" & vbNewLine
        ' The weak-earth test requires four stage counts to sum to zero, rather than the two used
        ' for the other elements.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "土" And PillarRelations.StemRowScores(4) <= 2 And FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 Then ReportText += "    土气偏枯，脸色常带忧愁之色，鼻低，声音重浊，体格瘦小，色黑黄。" & vbNewLine
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And PillarRelations.StemRowScores(0) = 4 Or PillarRelations.StemRowScores(0) > 4) Then ReportText += "    金形之人，面色方圆，眉毛高而眼稍深邃，鼻子挺直而高，耳朵带红，声音悠扬，体格壮硕，面貌秀美。" & vbNewLine
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And PillarRelations.StemRowScores(0) <= 2 And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then ReportText += "    金气偏枯，身材瘦小，面貌不正，性情暴躁。" & vbNewLine
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And PillarRelations.StemRowScores(2) = 4 Or PillarRelations.StemRowScores(2) > 4) Then ReportText += "    水形之人，面貌不平而头大，肩小腹大，语言清和，眉目清秀。命局好时肤色细白。" & vbNewLine
        ' Only the pair of rules matching entry 5's stem element can fire, and within that pair at
        ' most one phrase is added.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "水" And PillarRelations.StemRowScores(2) <= 2 And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then ReportText += "    水气偏枯，身材矮小，面色较黑，相貌平常，性情不定。" & vbNewLine
    End Sub
End Module
