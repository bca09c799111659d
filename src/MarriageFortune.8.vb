' Builds the marriage section of a chart reading by testing a long series of independent rules
' against chart data held in BaziChart, FourPillarsChart, StemBranchRules, StarRules,
' PillarRelations, BaZiPatternDeterminer and LifeStageCalculator. Each rule that holds appends one
' numbered line to SectionFour. The sub itself writes only the shared NoteCount counter and the
' SectionFour text, so its notes continue whatever numbering was already in NoteCount. The order
' of the If blocks sets both the order and the numbers of the output. Odd PillarNames indices are
' passed as stems and even ones as branches, with pairs 1-2, 3-4, 5-6 and 7-8 forming the four
' pillars; rules that test Gender2 apply only when it equals "男" or "女", and any other value
' leaves just the gender-free rules.
Partial Module MarriageFortune
    ''' <summary>
    ''' Every rule follows the same pattern: increment NoteCount first, then append a full-width
    ''' indent, the new count, "、", the note text and vbCrLf. VB's And and Or evaluate both
    ''' operands, so every helper in a condition is called even when the result is already settled.
    ''' And binds tighter than Or, and the groupings below depend on that precedence. Example: if
    ''' NoteCount is 3 on entry and two rules match, their lines are numbered 4 and 5 and NoteCount
    ''' ends at 5.
    ''' </summary>
    Public Sub AppendMarriageAdvice()
        ' Inside the parentheses, four And-terms are joined by Or, one per branch position.
        ' BranchTenGodFlags row 0 goes with PillarNames(2), row 1 with 4, row 2 with 6 and row 3
        ' with 8, and each needs column 5 or 6 set. The year branch is tested for IsVoidBranch
        ' only against PillarGanZhi(3) and the day branch only against PillarGanZhi(1), while the
        ' month and hour branches accept either.
        If BaziChart.Gender2 = "男" And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) Or (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) Or (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、男命财落空亡，适宜晚婚，夫妻感情易变，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Uses the same four-position layout as the male rule above, but with flag columns 1 or 2.
        ' ElementTally23 + ElementTally22 must also equal exactly 1, so a total of 0 or 2 skips
        ' the note even when a void branch matches.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And (FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2)) Or (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) And (FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(2, 2)) Or (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) And (FourPillarsChart.BranchTenGodFlags(3, 1) Or FourPillarsChart.BranchTenGodFlags(3, 2))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、女命官杀落空亡，夫缘差，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' With no parentheses, And binds first, so this holds when all three pillars in any one of
        ' these triples pass IsKuiGang: 1-2, 3-4, 5-6; 1-2, 3-4, 7-8; or 3-4, 5-6, 7-8. A chart
        ' where only 1-2, 5-6 and 7-8 pass does not match.
        If StarRules.IsKuiGang(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And StarRules.IsKuiGang(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or StarRules.IsKuiGang(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And StarRules.IsKuiGang(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And StarRules.IsKuiGang(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Or StarRules.IsKuiGang(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsKuiGang(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、魁罡重重，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Both calls pass the year branch PillarNames(2) first and test the day and hour branches
        ' against it; both must hold.
        If StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And StarRules.IsLonelyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日时临孤寡，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' CanopyCount is compared as a number; a value of three or more adds the note.
        If StarRules.CanopyCount >= 3 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、柱中华盖重重，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' ElementTally21 and ElementTally28 must each reach 2 on their own, so a 3 and 1 split
        ' does not qualify.
        If StemBranchRules.ElementTally21 >= 2 And StemBranchRules.ElementTally28 >= 2 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、枭劫重重，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' For "男", this fires only when SpareFlag17 is False and the day branch (row 2) has column
        ' 9 or 10 set.
        If BaziChart.Gender2 = "男" And Not FourPillarsChart.SpareFlag17 And (FourPillarsChart.BranchTenGodFlags(2, 9) Or FourPillarsChart.BranchTenGodFlags(2, 10)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、男命日坐比劫，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Row 2 of BranchTenGodFlags is the day branch, matching the position the note text names.
        If BaziChart.Gender2 = "女" And FourPillarsChart.BranchTenGodFlags(2, 3) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、女命日坐伤官，不利婚姻，难得夫助，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Each IsDrainingPair call passes the day stem PillarNames(5) first and then three
        ' branches. The calls cover year-month-day, year-day-hour and month-day-hour, so every
        ' tested triple contains the day branch PillarNames(6).
        If BaziChart.Gender2 = "女" And (FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、女命日支合化成伤官局，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Reads only the three PillarRelations flags that pair position 6 with 2, 4 or 8, so a
        ' relation involving the day branch in any of those pairs is enough.
        If PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日支受冲，婚姻难得美满，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Uses the same day-branch pairing as the previous rule, read from the Clashed flags
        ' instead.
        If PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日支受刑，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Applies to both genders; the two tallies must sum to at least 3, for example 2 and 1.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、比劫较多，晚婚有利。" & vbCrLf
        End If

        ' Needs the TenGodInStems(3) flag and ElementTally45 strictly above 8, so a value of
        ' exactly 8 does not count.
        If FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally45 > 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、伤官明显，择偶条件高，适宜晚婚，否则于事业家庭有阻碍。" & vbCrLf
        End If

        ' Mirrors the previous rule, using TenGodInStems(8) and ElementTally41.
        If FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally41 > 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、枭神明显，易婚变。" & vbCrLf
        End If

        ' Counts must match exactly: index 5 equal to 2 and index 10 equal to 1. Three at index 5,
        ' or two at index 10, skips the note.
        If FourPillarsChart.TenGodCounts(5) = 2 And FourPillarsChart.TenGodCounts(10) = 1 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、柱中两戊合一癸，再娶再嫁。" & vbCrLf
        End If

        ' This rule and the next are gender mirrors, so a chart flagged AllYang for "女", or AllYin
        ' for "男", produces neither note.
        If BaziChart.Gender2 = "男" And FourPillarsChart.AllYang Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、四柱纯阳，心性过于刚强，不易屈服，于婚姻不利。适合与四柱纯阴之女性婚配。" & vbCrLf
        End If

        If BaziChart.Gender2 = "女" And FourPillarsChart.AllYin Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、四柱纯阴，温柔服从，但易钻牛角尖，于婚姻不利。适合与四柱纯阳之男性婚配。" & vbCrLf
        End If

        ' Overcoming is checked in both directions between the day stem's element and the day
        ' branch's element, so either one overcoming the other is enough.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))) Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日干支相战，婚姻不顺。" & vbCrLf
        End If

        ' For "男", ElementTally24 and ElementTally21 together must reach 4.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、印多不利妻子。" & vbCrLf
        End If

        ' All three parts are required: gender, ElementTally26 + ElementTally30 of at least 4, and
        ' TenGodInStems(4).
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 And FourPillarsChart.TenGodInStems(4) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、食神见财多，有艳福。" & vbCrLf
        End If

        ' Column 4 must be set in all four branch rows, year through hour; three of four is not
        ' enough.
        If BaziChart.Gender2 = "男" And FourPillarsChart.BranchTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 4) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、食神立四支，若不加强休养，约束自己，则易走上邪路。" & vbCrLf
        End If

        ' Needs column 2 or column 8 on the day branch row.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 2) Or FourPillarsChart.BranchTenGodFlags(2, 8)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日为七杀或偏印，妻多小产。" & vbCrLf
        End If

        ' TenGodCounts indices 1 to 4 must all be nonzero, so any one at zero blocks the note.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(2) <> 0 And FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(4) <> 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、柱中甲乙丙丁无间断，不利妻。" & vbCrLf
        End If

        ' StemTenGodFlags row 2 is the hour stem; in the rules below, rows 0, 1 and 2 go with
        ' PillarNames 1, 3 and 7. This condition matches column 10 on the day branch with column 8
        ' on the hour stem or hour branch. It also matches column 10 on the hour branch with
        ' column 8 on the hour stem or day branch.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 10) And (FourPillarsChart.StemTenGodFlags(2, 8) Or FourPillarsChart.BranchTenGodFlags(3, 8)) Or FourPillarsChart.BranchTenGodFlags(3, 10) And (FourPillarsChart.StemTenGodFlags(2, 8) Or FourPillarsChart.BranchTenGodFlags(2, 8))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日时刃煞逢枭，半路妻儿损。" & vbCrLf
        End If

        ' GetLifeStage2 gets the day stem and day branch, and its result is compared with the
        ' string "沐". GetStemPolarity must also return "阳" for the day stem.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "沐" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日坐沐浴，得美妻，但需避免是非。" & vbCrLf
        End If

        ' Stem flags 3 and 8 must both be present.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(8) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、柱中伤枭两备，难得良妻贵子。" & vbCrLf
        End If

        ' PillarWeights(4) and PillarWeights(3) must both be below 12; either one at 12 or more
        ' stops the note.
        If BaziChart.Gender2 = "男" And BaZiPatternDeterminer.PillarWeights(4) < 12 And BaZiPatternDeterminer.PillarWeights(3) < 12 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、财绝官囚，妻迟子晚。" & vbCrLf
        End If

        ' Three thresholds on separate tallies are all required, with ElementTally49 strictly
        ' above 8.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And StemBranchRules.ElementTally28 >= 2 And StemBranchRules.ElementTally49 > 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、财盛劫重，防弟夺妻。" & vbCrLf
        End If

        ' Combines column 4 on the day branch with stem flag 8.
        If BaziChart.Gender2 = "男" And FourPillarsChart.BranchTenGodFlags(2, 4) And FourPillarsChart.TenGodInStems(8) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日坐食神又逢枭，主妻矮小身弱或多病。" & vbCrLf
        End If

        ' Column 1 on the day branch must combine with column 3 or 4 on the month branch (row 1)
        ' or the hour branch (row 3); the year branch row is not read.
        If BaziChart.Gender2 = "男" And FourPillarsChart.BranchTenGodFlags(2, 1) And (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4) Or FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日坐正官被食伤克制，主妻多病。" & vbCrLf
        End If

        ' Any day branch whose element GetBranchElement reports as "土" adds this note for "男".
        If BaziChart.Gender2 = "男" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "土" Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、日支带华盖，主配偶聪明有才艺，思想独特且喜研究哲学宗教，有出世之念且有孤芳自赏的心态。" & vbCrLf
        End If

        ' Needs SlotFlags(3) or SlotFlags(4), the 26 + 30 total of at least 3, and either
        ' ElementTally46 or ElementTally50 above 8.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、身衰财旺，破财损妻，或妻不从夫。" & vbCrLf
        End If

        ' The four tallies must sum to exactly zero; a single nonzero one, such as ElementTally36
        ' = 1, skips the note.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40 = 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、身旺无依（无依指无财），无妻或损妻。" & vbCrLf
        End If

        ' TwelveStageCounts 2, 5, 8 and 11 must each equal exactly 1, so two at any of these
        ' indices fails even when all four appear.
        If FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、辰戌丑未全，克配偶。" & vbCrLf
        End If

        ' Applies to both genders. It needs ElementTotals 3 and 4 at 2 or more each, ElementTotals
        ' 0 and 2 at zero, ElementTotals 1 at 2 or less, and TwelveStageCounts 2 plus 5 equal to
        ' 0.
        If FourPillarsChart.ElementTotals(3) >= 2 And FourPillarsChart.ElementTotals(4) >= 2 And FourPillarsChart.ElementTotals(0) = 0 And FourPillarsChart.ElementTotals(2) = 0 And FourPillarsChart.ElementTotals(1) <= 2 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、火炎土燥，身必孤单。" & vbCrLf
        End If

        ' Tests the same three day-branch triples as the draining rule for "女", here with
        ' IsWeakeningPair.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、妻宫合局来克身，有妻难留。" & vbCrLf
        End If

        ' Needs stem flags 2 and 4 together with nonzero ElementTally26, ElementTally23 and
        ' ElementTally24.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally26 <> 0 And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally24 <> 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、七杀有制遇三奇，一品之贵。" & vbCrLf
        End If

        ' ElementTally29 must be exactly 1, together with any of SlotFlags 1 to 3, stem flag 4 and
        ' the same three nonzero tallies as the previous rule.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally29 = 1 And (StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2) Or StemBranchRules.SlotFlags(3)) And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally26 <> 0 And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally24 <> 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、食神独者，安和，有子有寿。" & vbCrLf
        End If

        ' Needs ElementTally22 of at least 4 and ElementTally42 above 8, while tallies 24, 21, 25
        ' and 28 must all be zero.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally22 >= 4 And StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 = 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、弃命从杀，必配名家。" & vbCrLf
        End If

        ' The second IsTravelHorse argument is the branch being tested, and the first is the year or
        ' day branch used as reference. Each target is paired only with combinations touching its
        ' own position: year with 2And4; month with 2And4 or 4And6; day with 4And6 or 6And8; hour
        ' with 6And8.
        If BaziChart.Gender2 = "女" And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And4Combined Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Combined) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、马逢冲为人轻浮。" & vbCrLf
        End If

        ' There is one And-term per stem row, each tied to its own pillar: row 0 with pillar 1-2,
        ' row 1 with 3-4 and row 2 with 7-8. The day pillar 5-6 has no row here. Each term needs
        ' column 2 set, GetLifeStage2 of that pillar's stem and branch returning "长", and the stem
        ' polarity "阳".
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" Or FourPillarsChart.StemTenGodFlags(1, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" Or FourPillarsChart.StemTenGodFlags(2, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳") Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、七杀遇长生之位，必嫁贵夫。" & vbCrLf
        End If

        ' Applies to both genders; needs ElementTally29 of at least 3 and PillarWeights(5)
        ' strictly above 28.
        If StemBranchRules.ElementTally29 >= 3 And BaZiPatternDeterminer.PillarWeights(5) > 28 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、食神太多，欲望比较强烈，但不敢太放肆。" & vbCrLf
        End If

        ' Needs BranchTally(3) above 40 and a month branch PillarNames(4) from the five listed.
        ' Any other month branch blocks the note, however high the tally.
        If BaZiPatternDeterminer.BranchTally(3) > 40 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "申") Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、八字水太旺，自身约束力差，容易和异性发生关系。" & vbCrLf
        End If

        ' Needs BranchTally 4 and 5 each above 25, BranchTally(3) exactly 0, and a month branch
        ' from a different five-branch list.
        If BaZiPatternDeterminer.BranchTally(4) > 25 And BaZiPatternDeterminer.BranchTally(5) > 25 And BaZiPatternDeterminer.BranchTally(3) = 0 And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅") Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、八字火炎土燥，自身约束力差，容易和异性发生关系。" & vbCrLf
        End If

        ' The two virtue values are tested only for being nonzero, together with stem flag 7.
        If BaziChart.Gender2 = "女" And StarRules.HeavenlyVirtueFlag <> 0 And StarRules.MonthlyVirtueFlag <> 0 And FourPillarsChart.TenGodInStems(7) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、天月二德逢印，贵为高官之妇，两国之封。" & vbCrLf
        End If

        ' Strict comparisons on both sides leave a value of exactly 8 outside both tests.
        ' ElementTally44 at 8 fails, and so does ElementTally43 or ElementTally42 at 8.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally44 > 8 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、印旺官轻，坐堂招夫。" & vbCrLf
        End If

        ' All six conditions must hold, including tallies 22, 23, 32 and 33 summing to zero and
        ' tallies 27 plus 29 reaching 2.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally32 + StemBranchRules.ElementTally33 = 0 And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、伤官伤尽，无官见财，必嫁老夫作偏房。" & vbCrLf
        End If

        ' Follows the same per-pillar layout as the "长" rule above, but looks for "墓", and
        ' ElementTally22 + ElementTally23 must be exactly 1.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 = 1 And (FourPillarsChart.StemTenGodFlags(0, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" Or FourPillarsChart.StemTenGodFlags(1, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" Or FourPillarsChart.StemTenGodFlags(2, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳") Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、一杀清透逢墓，必配贵夫。" & vbCrLf
        End If

        ' Difference and size are checked separately. 22 = 3 with 23 = 1 passes, 22 = 3 with 23 =
        ' 2 fails the difference, and 22 = 2 with 23 = 0 fails the size test.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally22 - StemBranchRules.ElementTally23 >= 2 And StemBranchRules.ElementTally22 >= 3 And StemBranchRules.ElementTally42 >= 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、杀强官弱，离婚再嫁良夫。" & vbCrLf
        End If

        ' Here 8 falls on the low side for ElementTally45 (<= 8) but not for ElementTally43 (> 8).
        ' So 45 = 8 with 43 = 9 matches, while 43 = 8 does not.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally45 <= 8 And StemBranchRules.ElementTally43 > 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、官强伤弱，助夫兴家。" & vbCrLf
        End If

        ' Shares the zero-sum test on tallies 22, 23, 32 and 33 and the 27 + 29 test with the
        ' earlier rule on stem flag 3. In place of the stem flags, it needs any Harmed flag among
        ' position pairs 2-4, 4-6 and 6-8.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally32 + StemBranchRules.ElementTally33 = 0 And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、伤官伤尽支有合，无媒自嫁。" & vbCrLf
        End If

        ' Needs stem flag 5 or 6, and ElementTally46 or ElementTally50 above 8.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、财得地利夫。" & vbCrLf
        End If

        ' Needs stem flag 4 and ElementTally48 above 8.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally48 > 8 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、食神得地利子。" & vbCrLf
        End If

        ' Stem flag 1 is required, and the three tallies must sum to exactly 1.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally32 = 1 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、女命无杀，一贵可作夫人。" & vbCrLf
        End If

        ' Uses the same IsTravelHorse reference pattern as the earlier travel-horse rule, but
        ' pairs each branch with column 1 of its own pillar's stem row. The day branch is not
        ' tested, since only stem rows 0, 1 and 2 are used.
        If BaziChart.Gender2 = "女" And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And FourPillarsChart.StemTenGodFlags(0, 1) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And FourPillarsChart.StemTenGodFlags(1, 1) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And FourPillarsChart.StemTenGodFlags(2, 1)) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、明官骑马，丈夫增荣，黄金满柜。" & vbCrLf
        End If

        ' IsProsperityBranch gets the day stem and day branch, and stem flag 4 must also be set.
        If BaziChart.Gender2 = "女" And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And FourPillarsChart.TenGodInStems(4) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、专禄食神，必受诰命。" & vbCrLf
        End If

        ' ElementTally27 must be zero, while ElementTally23 and ElementTally29 are nonzero, and
        ' ElementTally46 or ElementTally50 is above 8.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally27 = 0 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、财旺生官，辅食无伤，夫荣子贵。" & vbCrLf
        End If

        ' Three tallies must be above 8, and ElementTally24 must be exactly 1.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally43 > 8 And StemBranchRules.ElementTally48 > 8 And StemBranchRules.ElementTally47 > 8 And StemBranchRules.ElementTally24 = 1 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、官食禄旺，一印有助，终得宠。" & vbCrLf
        End If

        ' Applies the same exactly-one rule used for indices 2, 5, 8 and 11, here to indices 1, 4,
        ' 7 and 10.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(7) = 1 And FourPillarsChart.TwelveStageCounts(10) = 1 Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、子午卯酉，嫁给子午卯酉为佳。" & vbCrLf
        End If

        ' The four StarRules values and ElementTally23 need only be nonzero, plus either
        ' ElementTally26 or ElementTally30 nonzero.
        If BaziChart.Gender2 = "女" And StarRules.YangBladeScore <> 0 And StarRules.DeathGodCount <> 0 And StarRules.RobberyStarCount <> 0 And StarRules.NobleCount <> 0 And StemBranchRules.ElementTally23 <> 0 And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then
            NoteCount += 1
            SectionFour &= "　　" & NoteCount & "、亡劫及羊刃，天乙同生禄马乡，色绝过人贞且洁。" & vbCrLf
        End If

    End Sub
End Module
