' Builds a numbered list of study, career and reputation readings by running a fixed series of
' independent rule tests and appending the text of each matching rule to PrimaryText. Every test
' only reads chart state held by FourPillarsChart, StemBranchRules, StarRules, PillarRelations,
' LifeStageCalculator and BaziChart, so those must be filled for the current chart before this
' runs. A match increments _retryCount and prints its new value as the item number. The counter is
' never reset here, so numbering continues from whatever value it holds on entry. Rules do not
' exclude each other: any number can match, and their lines appear in source order.
Partial Module CareerReportBuilder
    Public Sub BuildFortuneText()
        ' Every block below follows one pattern: test a condition, and on a match add one numbered
        ' line. Here ten-god index 7 must appear among the stems together with index 1 or index 2.
        If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then
            ' Incremented before the text is built, so the first matching rule gets the entry
            ' value plus one. With _retryCount at 0 on entry, the first item is numbered 1.
            _retryCount += 1S
            ' Each item is two ChrW(12288) ideographic spaces as an indent, then the counter
            ' converted by CStr, then the rule text, which starts with the 、 separator, then a
            ' ChrW(13) ChrW(10) line break. For example: indent + "1" + "、正印官杀…" + CRLF. Every
            ' block repeats this layout verbatim, so changing the layout means changing all of
            ' them.
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、正印官杀，利学业，诚实，发达。" & ChrW(13) & ChrW(10))
        End If
        ' Requires ten-god 1 in the stems, ElementTally44 strictly above 8, and at least one of
        ' SlotFlags 0, 1 or 2. A tally of exactly 8 fails.
        If (FourPillarsChart.TenGodInStems(1) And (StemBranchRules.ElementTally44 > 8S) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、日强印旺逢官，能够读书破万卷，下笔如有神。" & ChrW(13) & ChrW(10))
        End If
        ' Uses the same SlotFlags 0–2 gate as the rule above, but needs ten-gods 2 and 7 both
        ' present among the stems.
        If (FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(7) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、日主旺，杀印同透，四海扬名。" & ChrW(13) & ChrW(10))
        End If
        ' Counts only: fires when ElementTally25 plus ElementTally28 is 3 or more, e.g. 2 + 1. A
        ' later rule repeats this sum and adds a second test, so whenever that rule fires, this
        ' one has fired too.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3S Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、比劫重重，必有争夺之势，力争方胜。" & ChrW(13) & ChrW(10))
        End If
        ' All five conditions must hold: ten-gods 2 and 4 in the stems, ElementTally48 above 8,
        ' ElementTally22 at most 8, and ElementTally29 strictly greater than ElementTally22. Equal
        ' values fail.
        If (FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And (StemBranchRules.ElementTally48 > 8S) And (StemBranchRules.ElementTally22 <= 8S) And (StemBranchRules.ElementTally29 > StemBranchRules.ElementTally22)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、七杀制伏太过，乃是贫儒或作恶之人。" & ChrW(13) & ChrW(10))
        End If
        ' Weak-day-master rule with a second, stem-level test. At least one of the year, month or
        ' hour stem flags at index 1 or 2 must be set, and that stem must not form a stem combination
        ' with any other stem. PillarNames(1), (3), (5) and (7) are the stems compared. VB's And
        ' and Or do not short-circuit, so every IsStemCombination call runs, whatever the earlier
        ' flags are.
        If (((StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And ((StemBranchRules.ElementTally43 > 8S) Or (StemBranchRules.ElementTally42 > 8S)) And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2)) And ((((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And (Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)))) Or ((FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And (Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)))) Or ((FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And (Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))))))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、日主弱，官杀混杂，危机四伏，灾多难大。" & ChrW(13) & ChrW(10))
        End If
        ' IsKuiGang is tested on the day stem PillarNames(5) and the day branch PillarNames(6).
        ' The six relation flags are the combined or clashed pairs that involve branch 6. CShort
        ' turns their Or into -1 when any flag is set and into 0 otherwise. Because -1 has every
        ' bit set, the bitwise And leaves a non-zero IsKuiGang result non-zero, so the <> 0S test
        ' passes only when both sides hold.
        If ((StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And CShort((PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed))) <> 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、魁罡遇刑冲，财运起伏大，预防阶段性变成贫寒之士。" & ChrW(13) & ChrW(10))
        End If
        ' Ten-god counts 2, 3 and 4 must all be non-zero, and VoidCount must be non-zero.
        If ((((FourPillarsChart.TenGodCounts(2) <> 0S) And (FourPillarsChart.TenGodCounts(3) <> 0S)) And (FourPillarsChart.TenGodCounts(4) <> 0S)) And (StarRules.VoidCount <> 0S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、命遇乙丙丁，带空亡生旺，山林隐士。" & ChrW(13) & ChrW(10))
        End If
        ' And binds tighter than Or in VB, so this is four separate pairs. Each pair tests
        ' IsYangBlade of the day stem against branch 2, 4, 6 or 8, together with the combined or
        ' clashed flags for the neighbouring branch pairs that include that branch: 2 with 2–4; 4
        ' with 2–4 and 4–6; 6 with 4–6 and 6–8; 8 with 6–8. Any single non-zero pair makes the
        ' whole expression non-zero.
        If ((StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And CShort((PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And4Clashed)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And CShort((PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And4Clashed Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And6Clashed)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And CShort((PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Combined Or PillarRelations.Branch6And8Clashed)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And CShort((PillarRelations.Branch6And8Combined Or PillarRelations.Branch6And8Clashed))) <> 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、刑冲羊刃，读书挑剔。 " & ChrW(13) & ChrW(10))
        End If
        ' Requires ten-god 2 in the stems, ElementTally42 above 8, and tallies 24, 21, 34 and 31
        ' summing to zero. The sum is wrapped in CShort before it is compared.
        If ((FourPillarsChart.TenGodInStems(2) And (StemBranchRules.ElementTally42 > 8S)) And (CShort(((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) + StemBranchRules.ElementTally34) + StemBranchRules.ElementTally31) = 0S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、有杀无印欠文彩。" & ChrW(13) & ChrW(10))
        End If
        ' Parallels the previous rule, but for ten-god 1 and ElementTally43. It also requires
        ' ElementTally22 to be zero.
        If ((FourPillarsChart.TenGodInStems(1) And (StemBranchRules.ElementTally43 > 8S) And ((CShort(((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) + StemBranchRules.ElementTally34) + StemBranchRules.ElementTally31) = 0S) And (StemBranchRules.ElementTally22 = 0S)))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、有官无印难掌权，即使有权阶段'郎'；技巧百般赛吕布，恐怕乌江学霸王。" & ChrW(13) & ChrW(10))
        End If
        ' Comparisons bind tighter than And in VB. So ElementTally44 > 8S and ElementTally22 = 0S
        ' are evaluated first and then combined with the ten-god flag, even without inner
        ' parentheses.
        If ((FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally44 > 8S) And StemBranchRules.ElementTally22 = 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、有印无杀少威风。" & ChrW(13) & ChrW(10))
        End If
        ' Tests the stem and branch flags of one pillar together: stem row 0 with branch row 0,
        ' stem row 1 with branch row 1, and stem row 2 with branch row 3. In this method
        ' StemTenGodFlags rows run 0 to 2 and BranchTenGodFlags rows run 0 to 3, so the last stem
        ' row lines up with the last branch row.
        If ((FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 7)) Or (FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.BranchTenGodFlags(1, 7)) Or (FourPillarsChart.StemTenGodFlags(2, 2) And FourPillarsChart.BranchTenGodFlags(3, 7))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、七杀坐印，文武双全，功名显达，事业发达。" & ChrW(13) & ChrW(10))
        End If
        ' Uses SlotFlags 3 or 4 rather than 0–2. It requires ten-god 2 both on branch row 2 and
        ' among the stems.
        If ((FourPillarsChart.TenGodInStems(2) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4))) And FourPillarsChart.BranchTenGodFlags(2, 2)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、身弱，日支坐七杀，干再透七杀，难得大聪明。" & ChrW(13) & ChrW(10))
        End If
        ' Needs ten-god 7 and at least one of ten-gods 5 or 6 in the stems, plus SlotFlags 3 or 4,
        ' plus ElementTally46 or ElementTally50 above 8.
        If (FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And ((StemBranchRules.ElementTally46 > 8S) Or (StemBranchRules.ElementTally50 > 8S))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、印破财伤，少遂青云之志。" & ChrW(13) & ChrW(10))
        End If
        ' Fires on a single flag, branch row 1 holding ten-god 8, with no other condition.
        If FourPillarsChart.BranchTenGodFlags(1, 8) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、偏印当权，多学少成。" & ChrW(13) & ChrW(10))
        End If
        ' Requires tallies 23 and 22 to sum to zero, tallies 26 and 30 to sum to at least 3, and
        ' tally 46 or 50 to be above 8. For the second sum, 2 + 1 qualifies but 1 + 1 does not.
        If ((((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0S) And ((StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 3S)) And ((StemBranchRules.ElementTally46 > 8S) Or (StemBranchRules.ElementTally50 > 8S))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、四柱财多财旺，读书学习过程中有比较大的阻碍，需钢铁般的意志追求才能成就正果！" & ChrW(13) & ChrW(10))
        End If
        ' Joins five groups with And. ElementTally45 must be above 8, and tallies 23, 22, 33 and
        ' 32 must sum to zero. Tallies 27 plus 29 must reach at least 2. One of SlotFlags 0–2 must
        ' be set, and tally 46 or 50 must be above 8.
        If ((StemBranchRules.ElementTally45 > 8S) And ((CShort(((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) + StemBranchRules.ElementTally33) + StemBranchRules.ElementTally32) = 0S) And ((StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) >= 2S)) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And ((StemBranchRules.ElementTally46 > 8S) Or (StemBranchRules.ElementTally50 > 8S))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、伤官旺身旺财旺，名标金榜。" & ChrW(13) & ChrW(10))
        End If
        ' The left group needs ten-god 4 on stem rows 0 or 1 or branch rows 0 or 1. The right
        ' group needs ten-god 2 on stem row 2 or branch rows 2 or 3. One hit in each group is
        ' enough.
        If ((((FourPillarsChart.StemTenGodFlags(0, 4) Or FourPillarsChart.StemTenGodFlags(1, 4)) Or FourPillarsChart.BranchTenGodFlags(0, 4)) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And ((FourPillarsChart.StemTenGodFlags(2, 2) Or FourPillarsChart.BranchTenGodFlags(2, 2)) Or FourPillarsChart.BranchTenGodFlags(3, 2))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、食居前，杀居后，功名显达之人。" & ChrW(13) & ChrW(10))
        End If
        ' ElementTally27, StarRules.YangBladeScore and ElementTally22 only need to be non-zero;
        ' their size does not matter.
        If ((StemBranchRules.ElementTally27 <> 0S) And (StarRules.YangBladeScore <> 0S) And (StemBranchRules.ElementTally22 <> 0S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、伤官羊刃带七杀，名标金榜。" & ChrW(13) & ChrW(10))
        End If
        ' Matches the day stem as a literal string, so PillarNames(5) must hold exactly this
        ' character. FirstElementFlags(3) is read as a plain Boolean.
        If ((BaziChart.PillarNames(5) = "甲") And PillarRelations.FirstElementFlags(3)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、甲木伤官遇寅午戌，火明木秀有名声。" & ChrW(13) & ChrW(10))
        End If
        ' A single-flag rule: stem row 1 with ten-god 8. The branch-row test for the same ten-god
        ' is a separate rule above, so one chart can receive both lines.
        If FourPillarsChart.StemTenGodFlags(1, 8) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、月柱偏印，适合往偏业发展，如医界，艺术界，演艺界，自由业，服务业，美容业等。" & ChrW(13) & ChrW(10))
        End If
        ' Ten-god 1 must be in the stems but not the branches, and ten-god 2 in the branches but
        ' not the stems. Not binds tighter than And, so each Not negates only the flag beside it.
        If ((FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInBranches(1)) And (Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、杀藏官露，隐恶扬名，人生遇此，名震乡邦。" & ChrW(13) & ChrW(10))
        End If
        ' Needs ten-god 5 or 6 among the stems with neither in the branches, and ten-god 7 in the
        ' branches but not the stems.
        If (((FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (Not FourPillarsChart.TenGodInBranches(5) And Not FourPillarsChart.TenGodInBranches(6))) And (Not FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInBranches(7))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、藏印露财自身旺，为人慷慨乐观，口头上对金钱不太重视，然而善於利用储蓄等方式；或者暗中秘谋，寻找手段发展收入，也有成功的典型命例！" & ChrW(13) & ChrW(10))
        End If
        ' Needs ElementTally24 and StarRules.ProsperityCount to be non-zero, plus ElementTally47
        ' above 8.
        If ((StemBranchRules.ElementTally24 <> 0S) And (StarRules.ProsperityCount <> 0S) And (StemBranchRules.ElementTally47 > 8S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、印有禄护，追求单一学业可成功，在同行中成绩必佳，或者某个区域范围内能够扬名。" & ChrW(13) & ChrW(10))
        End If
        ' This rule and the next both need stem row 0 with ten-god 7. They differ only in whether
        ' stem row 1 holds ten-god 1 or ten-god 2, so both fire when row 1 has both flags.
        If (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(1, 1)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、官生年，名垂千古。" & ChrW(13) & ChrW(10))
        End If
        If (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(1, 2)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、杀生年，名垂千古。" & ChrW(13) & ChrW(10))
        End If
        ' Each stem row carrying ten-god 4 is paired with one branch's element: row 0 with
        ' PillarNames(2), row 1 with PillarNames(4), and row 2 with PillarNames(8). PillarNames(6)
        ' is not checked. Because And and Or do not short-circuit, GetBranchElement runs for all
        ' three branches whatever the flags are.
        If (((FourPillarsChart.StemTenGodFlags(0, 4) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水"))) Or ((FourPillarsChart.StemTenGodFlags(1, 4) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水"))) Or ((FourPillarsChart.StemTenGodFlags(2, 4) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "水")))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、食神入水，是带水灾的标志。" & ChrW(13) & ChrW(10))
        End If
        ' Needs branch row 2 or 3 with ten-god 1, and is further gated by
        ' FourPillarsChart.SpareFlag13.
        If ((FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(3, 1)) And FourPillarsChart.SpareFlag13) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、日或时坐正官，晚岁成名。" & ChrW(13) & ChrW(10))
        End If
        ' Tests the element of the day stem rather than its character. It also needs ten-god 1 on
        ' stem row 0 and SlotFlags 0 or 1; SlotFlags 2 is not included here.
        If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") And FourPillarsChart.StemTenGodFlags(0, 1) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、年逢官贵，某方面技术高，早岁成名，甚至有收获，但是，不能自满。" & ChrW(13) & ChrW(10))
        End If
        ' Tallies 23 and 22 must sum to exactly 1. A total of 0 or 2 fails even when stem row 2
        ' carries ten-god 2.
        If (((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 1S) And FourPillarsChart.StemTenGodFlags(2, 2) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、时逢一位偏官，名扬万里。" & ChrW(13) & ChrW(10))
        End If
        ' All four pillars' cycle indexes must fall in the same block of ten: 1–10, 11–20, and so
        ' on up to 51–60. For example, 12, 15, 18 and 20 pass in the second band, while a 9
        ' alongside an 11 fails every band. The first band has no lower bound, so any index of 10
        ' or less counts there, and an index above 60 fails every band. All 44 GetCycleIndex calls
        ' run on every pass.
        If (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 10S) _
            Or (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) > 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) > 10S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) > 10S) _
            Or (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) > 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) > 20S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) > 20S) _
            Or (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) > 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) > 30S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) > 30S) _
            Or (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) > 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) > 40S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) > 40S) _
            Or (BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) <= 60S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) <= 60S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) <= 60S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) <= 60S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(1)) > 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(2)) > 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(3)) > 50S And BaziChart.GetCycleIndex(FourPillarsChart.PillarGanZhi(4)) > 50S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、年月日时在一旬，金榜题名显威。" & ChrW(13) & ChrW(10))
        End If
        ' The day pillar must be exactly one of two GanZhi strings. Each string has its own
        ' twelve-stage count conditions: indexes 7 and 8 for the first, and 6, 9 and 5 for the
        ' second. In both cases tallies 23 and 22 must sum to zero.
        If (((((FourPillarsChart.PillarGanZhi(3) = "丙午") And (FourPillarsChart.TwelveStageCounts(7) >= 2S) And (FourPillarsChart.TwelveStageCounts(8) = 0S)) Or ((FourPillarsChart.PillarGanZhi(3) = "丁巳") And (FourPillarsChart.TwelveStageCounts(6) >= 2S) And (FourPillarsChart.TwelveStageCounts(9) = 0S) And (FourPillarsChart.TwelveStageCounts(5) = 0S))) And ((CShort((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22)) = 0S)))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、倒冲禄马，早岁成名。" & ChrW(13) & ChrW(10))
        End If
        ' CShort of each Boolean gives -1 or 0, so the And chain keeps the IsProsperityBranch
        ' result only when LiteraryScore is non-zero and ElementTally26 or ElementTally30 is
        ' non-zero. The day stem is checked against branch PillarNames(8).
        If ((StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And CShort((StarRules.LiteraryScore <> 0S)) And CShort(((StemBranchRules.ElementTally26 <> 0S) Or (StemBranchRules.ElementTally30 <> 0S)))) <> 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、归禄逢财遇文昌，艺术扬名。" & ChrW(13) & ChrW(10))
        End If
        ' The day stem must satisfy both IsProsperityBranch and IsNoblemanBranch on branch
        ' PillarNames(8). IsTravelHorse must also hold from PillarNames(6) or PillarNames(2) to
        ' that same branch.
        If ((StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)))) <> 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、贵人禄马在时中，光宗耀祖好儿郎。" & ChrW(13) & ChrW(10))
        End If
        ' Uses exact string matches on the day stem and on the full GanZhi of pillar 4.
        If ((BaziChart.PillarNames(5) = "丁") And (FourPillarsChart.PillarGanZhi(4) = "壬寅")) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、丁壬化木在寅时，文章盖世名天下。" & ChrW(13) & ChrW(10))
        End If
        ' Chains seven conditions with And. The day stem and pillar-4 GanZhi must match, tallies
        ' 23 and 22 must both be zero, and twelve-stage counts 7, 4 and 2 must all be zero.
        If ((((((((BaziChart.PillarNames(5) = "乙") And (FourPillarsChart.PillarGanZhi(4) = "丙子")) And (StemBranchRules.ElementTally23 = 0S)) And (StemBranchRules.ElementTally22 = 0S)) And (FourPillarsChart.TwelveStageCounts(7) = 0S)) And (FourPillarsChart.TwelveStageCounts(4) = 0S)) And (FourPillarsChart.TwelveStageCounts(2) = 0S))) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、乙木逢丙子时，无官冲害为奇，名播四海。" & ChrW(13) & ChrW(10))
        End If
        ' Needs ten-god 3 among the stems or on branch row 1, with tallies 26, 30, 36 and 40
        ' summing to zero.
        If ((FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.BranchTenGodFlags(1, 3)) And (CShort(((StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) + StemBranchRules.ElementTally36) + StemBranchRules.ElementTally40) = 0S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、伤官无一点财星，虽聪明机巧，不过虚名虚利。" & ChrW(13) & ChrW(10))
        End If
        ' All four tallies, 28, 27, 25 and 21, must be non-zero at the same time.
        If ((((StemBranchRules.ElementTally28 <> 0S) And (StemBranchRules.ElementTally27 <> 0S)) And (StemBranchRules.ElementTally25 <> 0S)) And (StemBranchRules.ElementTally21 <> 0S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、劫伤比枭，难逃恶寡之名。" & ChrW(13) & ChrW(10))
        End If
        ' IsProsperityBranch must hold for the day stem on branch PillarNames(4). That branch must
        ' also pass IsVoidBranch against the GanZhi of pillar 1 or pillar 3. The final <> 0S
        ' compares the combined result.
        If (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)))) <> 0S Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、建禄落空亡，平生向学却无成。" & ChrW(13) & ChrW(10))
        End If
        ' The first group passes on TenGodInBranches(1), or on any of eight PillarStems entries
        ' equal to 官. Those entries are columns 0 and 2 of rows 0 to 3; column 1 is skipped. The
        ' rule also requires ten-gods 1 and 2 both to be absent from the stems.
        If (FourPillarsChart.TenGodInBranches(1) Or (LifeStageCalculator.PillarStems(0, 0) = "官") Or (LifeStageCalculator.PillarStems(0, 2) = "官") Or (LifeStageCalculator.PillarStems(1, 0) = "官") Or (LifeStageCalculator.PillarStems(1, 2) = "官") Or (LifeStageCalculator.PillarStems(2, 0) = "官") Or (LifeStageCalculator.PillarStems(2, 2) = "官") Or (LifeStageCalculator.PillarStems(3, 0) = "官") Or (LifeStageCalculator.PillarStems(3, 2) = "官")) And (Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、地支上的正官，代表学历和权力，如果正官落空亡，则权力受损，一般仕途上多坎坷、波折，或者学历、官位、职务等等，容易受到伤害或嫉妒、歧视、压抑、失落等。" & ChrW(13) & ChrW(10))
        End If
        ' Repeats the ElementTally25 + ElementTally28 >= 3 test of the earlier rule and adds
        ' ElementTally47 or ElementTally49 above 8.
        If ((StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3S) And ((StemBranchRules.ElementTally47 > 8S) Or (StemBranchRules.ElementTally49 > 8S)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、比劫旺或多，利远方创业，不利家乡。" & ChrW(13) & ChrW(10))
        End If
        ' Passes LifePalacePillars(1) and the day branch PillarNames(6) to IsBranchClash.
        If LifeStageCalculator.IsBranchClash(BaziChart.LifePalacePillars(1), BaziChart.PillarNames(6)) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、命宫地支被日支冲克，一举成名。" & ChrW(13) & ChrW(10))
        End If
        ' And binds tighter than Or, which gives three pillar groups. Each group needs
        ' IsHeavenlyVirtue on that pillar's stem or branch, or IsMonthlyVirtue on its stem, all
        ' measured from PillarNames(4). It also needs IsPeachBlossom to land on that pillar's
        ' branch: branch 2 from branch 6, branch 6 from branch 2, and branch 8 from either. The
        ' pillar of PillarNames(3) and (4) has no group of its own.
        If ((StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1))) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) _
            Or (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5))) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) _
            Or (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)))) <> 0S Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、桃花与天月德同柱，富贵之命。" & ChrW(13) & ChrW(10))
        End If
        ' LiteraryScore must be non-zero. Also, a peach blossom on some branch must coincide
        ' with the index-4 branch flag of that same pillar. Each Boolean flag is converted with
        ' CShort so that it combines bitwise with the peach-blossom result.
        If (((CShort((StarRules.LiteraryScore <> 0S)) And ((StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And CShort(FourPillarsChart.BranchTenGodFlags(0, 4))) Or ((StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And CShort(FourPillarsChart.BranchTenGodFlags(1, 4))) Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And CShort(FourPillarsChart.BranchTenGodFlags(2, 4))) Or ((StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And CShort(FourPillarsChart.BranchTenGodFlags(3, 4)))))) <> 0S) Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、桃花与食神同柱，命局又有文昌，必以文扬名。" & ChrW(13) & ChrW(10))
        End If
        ' The four calls per element cover every choice of three branches from 2, 4, 6 and 8. A
        ' block matches when any of those calls gives a triad of that element and branch
        ' PillarNames(4) has the same element, e.g. a 水 triad with a 水 branch. All 16
        ' GetTriadElement calls and four GetBranchElement calls run every time.
        If (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、三合处旺地，发迹早。" & ChrW(13) & ChrW(10))
        End If
        ' Runs the same triad scan as the rule above, but PillarNames(4) must have a fixed partner
        ' element for each triad element: 金 triad with 木, 水 with 火, 木 with 金, and 火 with 水.
        If (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" _
            Or (LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
            _retryCount += 1S
            PrimaryText = (((PrimaryText & ChrW(12288) & ChrW(12288)) & CStr(_retryCount)) & "、三合处衰地，发迹晚。" & ChrW(13) & ChrW(10))
        End If
    End Sub
End Module
