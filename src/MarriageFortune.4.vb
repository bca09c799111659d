' Builds the marriage section of a reading for female charts. BuildMarriageReport runs a fixed
' series of independent rule checks in source order. Each rule whose condition holds increments
' the shared NoteCount and appends a numbered note, indented with full-width spaces, to the shared
' Report string, so several notes can come from one chart. Conditions only read values already
' computed elsewhere: element tallies in StemBranchRules, ten-god and twelve-stage arrays in
' FourPillarsChart, pillar text in BaziChart.PillarNames, and combination flags in
' PillarRelations. Those must be filled for the current chart first, and since NoteCount is never
' reset here, numbering continues from its current value.
Partial Friend Module MarriageFortune

    Public Sub BuildMarriageReport()
        ' Every rule in this method starts with Gender2 = "女", so a chart with any other value
        ' gets no notes. VB's And does not short-circuit, so all terms are still evaluated. Here
        ' PillarIndex must be below -10, ElementTally48 or ElementTally45 above 8,
        ' ElementTally29+ElementTally27 at least 3, and ElementTally24+ElementTally21 nonzero. For
        ' example, PillarIndex -12, ElementTally48 9, ElementTally29 2, ElementTally27 1 and
        ' ElementTally21 1 passes.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarIndex < -10 And ((StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8)) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 And Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0) Then
            NoteCount += 1
            ' The note is built in two parts: this clause ends in a comma, and the
            ' ElementTally44/ElementTally41 checks below add the closing sentence and the line
            ' break.
            Report &= "　　" & NoteCount & "、日主弱，食伤旺，以印星克伐食伤，"
            If StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8 Then
                Report &= "印星有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 Then
                Report &= "印星无力，丈夫难得发达，婚姻也难美满。" & vbCrLf
            End If
        End If

        ' Needs ElementTally25+ElementTally28 of at least 5, a zero sum for ElementTally24, 21, 23
        ' and 22 together, and a nonzero ElementTally29+ElementTally27.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 5 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And Not (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 = 0) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、满盘皆比劫，无印，无官杀，以食伤泄比劫为救助，"
            ' Same two-part ending as the first rule, chosen here by ElementTally48/ElementTally45
            ' against 8.
            If StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8 Then
                Report &= "食伤有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally48 < 8 And StemBranchRules.ElementTally45 < 8 Then
                Report &= "食伤无力，丈夫难得发达，婚姻也难美满。" & vbCrLf
            End If
        End If

        ' Mirrors the previous rule with the roles moved: ElementTally24+ElementTally21 of at
        ' least 5, ElementTally29, 27, 23 and 22 all summing to zero, and
        ' ElementTally26+ElementTally30 nonzero.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 5 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、满局皆印星，无官杀，无食伤，以财损印星为救助，"
            If StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8 Then
                Report &= "财星有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
                Report &= "财星无力，丈夫难得发达，婚姻也难美满。" & vbCrLf
            End If
        End If

        ' PillarNames(5) is the day stem and PillarNames(6)/(8) the day and hour branches, as the
        ' 日时 rule below reads them. Odd slots 1, 3, 5 and 7 hold stems and even slots hold the
        ' branch under each.
        If BaziChart.Gender2 = "女" And BaziChart.PillarNames(5) = "庚" And FourPillarsChart.TwelveStageCounts(6) <> 0 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、地支七杀是日主之长生，可配贵夫。" & vbCrLf
        End If

        ' The three PillarRelations flags tested all involve branch slot 6, so the day branch must
        ' be combined with none of branches 2, 4 or 8.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.BranchGodPresent(2) = True And PillarRelations.Branch2And6Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch6And8Combined = False Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、日支为喜用神，夫素质较好，夫妻感情好，关系和睦，能得夫助。" & vbCrLf
        End If

        ' Fires only when TenGodInStems(1) and TenGodInStems(7) are both True and
        ' ElementTally22+ElementTally32 is exactly zero.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TenGodInStems(7) = True And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally32 = 0 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官印透出，不见七杀，夫妻美满。" & vbCrLf
        End If

        ' And binds tighter than Or, so the parenthesised part reads as (丙 or 丁 day stem with
        ' TwelveStageCounts(1) and (2) nonzero) or (庚 or 辛 with TwelveStageCounts(6) and (9)
        ' nonzero). Example: day stem 丁, both counts 1, SpareFlag19 False, and
        ' ElementTally22+ElementTally23 = 1 fires; a sum of 2 does not.
        If BaziChart.Gender2 = "女" And FourPillarsChart.SpareFlag19 = False And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 = 1 And ((BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(2) <> 0 Or (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") And FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、地支夫星合成忌神食伤，婚姻难得美满。" & vbCrLf
        End If

        ' Three Or'd alternatives, one per non-day stem: stem 1 with branch 2 uses StemTenGodFlags
        ' row 0, stem 3 with branch 4 uses row 1, and stem 7 with branch 8 uses row 2. IsYangBlade
        ' gets the stem first and its own branch second.
        If (BaziChart.Gender2 = "女") And (StarRules.IsYangBlade(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And FourPillarsChart.StemTenGodFlags(0, 2) Or StarRules.IsYangBlade(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And FourPillarsChart.StemTenGodFlags(1, 2) Or StarRules.IsYangBlade(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) And FourPillarsChart.StemTenGodFlags(2, 2)) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、七杀坐羊刃，丈夫性格暴躁。" & vbCrLf
        End If

        ' Either TenGodInStems(5) or (6) with TenGodInStems(1), plus ElementTally46 or
        ' ElementTally50 above 8.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.TenGodInStems(5) = True Or FourPillarsChart.TenGodInStems(6) = True) And FourPillarsChart.TenGodInStems(1) = True And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、财旺生官，夺夫权。" & vbCrLf
        End If

        ' Both orders of 辰 and 戌 across the day branch (6) and hour branch (8) match. The same
        ' pair within one pillar, or in other slots, does not.
        If BaziChart.Gender2 = "女" And (BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "戌" Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "辰") Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、日时辰戌相冲，丈夫易有外遇，或娶偏房，夫妇易因此闹家庭风波。另外本人也要以身作则。" & vbCrLf
        End If

        ' Combines the ElementTally29+27 and ElementTally48/45 tests from the first rule with at
        ' least 3 from StarRules.PeachBlossomCount, with no weak-day test.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) And StarRules.PeachBlossomCount >= 3 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、食伤太旺，桃花遍地，异性缘太过，应当妥善处理与异性关系，防患于未然。" & vbCrLf
        End If

        ' Same three-stem layout as the 羊刃 rule. Each alternative needs that stem flagged in
        ' StemTenGodFlags column 1 or 2, GetLifeStage2 of the stem on its own branch equal to "长",
        ' GetStemPolarity "阳", and no combination between its branch and any other branch slot.
        ' For example, the first alternative checks the three flags that pair slot 2.
        If BaziChart.Gender2 = "女" And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch2And6Combined = False And PillarRelations.Branch2And8Combined = False Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And8Combined = False Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" And PillarRelations.Branch2And8Combined = False And PillarRelations.Branch4And8Combined = False And PillarRelations.Branch6And8Combined = False) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官杀星自坐长生，不遭冲，夫寿长。" & vbCrLf
        End If

        ' The last comparison is strict: ElementTally29+27 = 2 against ElementTally23+22 = 2 does
        ' not fire, 3 against 2 does.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.TenGodInStems(1) = True Or FourPillarsChart.TenGodInStems(2) = True) And (FourPillarsChart.TenGodInStems(3) = True Or FourPillarsChart.TenGodInStems(4) = True) And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官杀星遭食伤重克，不利丈夫。" & vbCrLf
        End If

        ' ElementTally25+ElementTally28 must be above 3, so a sum of exactly 3 is skipped.
        ' ElementTally23+22 must be zero, and ElementTally47 or ElementTally49 must be above 8.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 > 3 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、比劫重，无官杀，不利丈夫。" & vbCrLf
        End If
        ' Only day stems 壬 and 癸 are considered, each with a nonzero TwelveStageCounts(5).
        If BaziChart.Gender2 = "女" And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") And FourPillarsChart.TwelveStageCounts(5) <> 0 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、夫星入墓，丈夫健康不佳。" & vbCrLf
        End If

        ' Three per-stem alternatives like the 长生 rule, with the stage being "死" or "绝". The
        ' ElementTally43/42 below-8 test is repeated in each alternative, so it applies whichever
        ' stem matches.
        If BaziChart.Gender2 = "女" And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝") Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "绝") Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝")) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官杀星透干太弱，且自坐死绝，不利丈夫。" & vbCrLf
        End If
        ' Five alternatives keyed by day stem, each needing one TenGodCounts entry equal to
        ' exactly 1 and another equal to exactly 2. For example, day stem 己 needs TenGodCounts(1)
        ' = 1 and TenGodCounts(6) = 2; a count of 3 at index 6 fails.
        If BaziChart.Gender2 = "女" And (BaziChart.PillarNames(5) = "己" And FourPillarsChart.TenGodCounts(1) = 1 And FourPillarsChart.TenGodCounts(6) = 2 Or BaziChart.PillarNames(5) = "乙" And FourPillarsChart.TenGodCounts(7) = 1 And FourPillarsChart.TenGodCounts(2) = 2 Or BaziChart.PillarNames(5) = "辛" And FourPillarsChart.TenGodCounts(3) = 1 And FourPillarsChart.TenGodCounts(8) = 2 Or BaziChart.PillarNames(5) = "丁" And FourPillarsChart.TenGodCounts(9) = 1 And FourPillarsChart.TenGodCounts(4) = 2 Or BaziChart.PillarNames(5) = "癸" And FourPillarsChart.TenGodCounts(5) = 1 And FourPillarsChart.TenGodCounts(10) = 2) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、日主与比肩争合正官，丈夫易有外来之财，或有第三者与己争夫。" & vbCrLf
        End If

        ' BranchTenGodFlags rows 0–3 correspond to branch slots 2, 4, 6 and 8. Each flagged branch
        ' is passed as IsPeachBlossom's second argument against the day branch (6) or slot 2 as
        ' reference. Row 0 is tested only against 6, and row 2 (the day branch itself) only
        ' against slot 2.
        If (BaziChart.Gender2 = "女") And ((FourPillarsChart.BranchTenGodFlags(0, 1) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Or (FourPillarsChart.BranchTenGodFlags(1, 1) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4)))) Or (FourPillarsChart.BranchTenGodFlags(2, 1) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) Or (FourPillarsChart.BranchTenGodFlags(3, 1) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))))) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官带桃花，丈夫风流。" & vbCrLf
        End If

        ' Uses ElementTally23 alone, unlike the 官杀 rules that add ElementTally22.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally23 >= 4 Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官星太多，有多婚之兆。" & vbCrLf
        End If

        ' Needs TenGodInStems(1) and (2), at least 3 in ElementTally26+30, and some non-day stem
        ' flagged in StemTenGodFlags column 1 or 2. That stem must form no IsStemCombination with
        ' any of the other three stem slots, including the day stem at 5.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TenGodInStems(2) = True And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官杀混杂财星太多，意志不坚，易有私情，更防婚变。" & vbCrLf
        End If

        ' Like the 官带桃花 rule but driven by StemTenGodFlags column 2 on stems 1, 3 and 7, with the
        ' peach-blossom test made on each stem's own branch (2, 4 or 8).
        If (BaziChart.Gender2 = "女") And ((FourPillarsChart.StemTenGodFlags(0, 2) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 2) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4)))) Or (FourPillarsChart.StemTenGodFlags(2, 2) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))))) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、杀坐桃花，异性缘佳，但易因桃花惹出事端。婚姻难得稳定。" & vbCrLf
        End If

        ' The outer parentheses group the count test and the six IsWeakeningPair/IsWeakenedPair
        ' calls into one Or. Each call passes the day stem and three of branch slots 2, 4, 6 and
        ' 8. Whichever of these holds, ElementTally43 or ElementTally42 must still be above 8.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakenedPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakenedPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakenedPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、官杀星过重，定主晚婚，一般在36岁后才能结婚。" & vbCrLf
        End If

        ' Uses a higher financial-count bar than the 官杀混杂 rule: ElementTally26+ElementTally30 at
        ' least 4, with ElementTally46 or ElementTally50 above 8.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount += 1
            Report &= "　　" & NoteCount & "、财星过重，定主晚婚，一般在32岁后才能结婚。" & vbCrLf
        End If

    End Sub

End Module
