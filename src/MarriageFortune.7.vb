' Appends numbered marriage and spouse readings to the shared SectionFour text by testing a long
' series of independent conditions over chart values held in BaziChart, FourPillarsChart,
' PillarRelations, StemBranchRules, StarRules, LifeStageCalculator and BaZiPatternDeterminer. Each
' passing check raises the shared NoteCount and appends one line: two ideographic spaces, the new
' count, an enumeration comma, the Chinese reading and CR LF. Most checks are gated on
' BaziChart.Gender2 being 女 or 男, while some apply to every chart whatever that value is. The
' routine only reads the chart state, so those values must be filled in before it runs, and
' numbering continues from whatever NoteCount holds on entry.
Partial Module MarriageFortune
    ''' <summary>
    ''' Checks run top to bottom and none stops the others, so one chart can collect many notes,
    ''' some of them overlapping, in the order of the If blocks. On these conditions VB And and Or
    ''' evaluate both operands, so every helper call inside a condition runs even when the outcome
    ''' is already settled. And binds tighter than Or, which decides how the long mixed conditions
    ''' below group.
    ''' </summary>
    Public Sub AppendMarriageNotes2()
        ' Female only. Because And binds tighter than Or, the Or-separated parts form four
        ' alternatives. Each one joins a peach blossom test, one BranchTenGodFlags(n, 2) entry
        ' with n from 0 to 3, and a clash or combination among branch indices 2, 4, 6 and 8. Any
        ' single alternative is enough.
        If BaziChart.Gender2 = "女" And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And FourPillarsChart.BranchTenGodFlags(0, 2) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And4Combined) Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And FourPillarsChart.BranchTenGodFlags(1, 2) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And FourPillarsChart.BranchTenGodFlags(2, 2) And (PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch6And8Combined) Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And FourPillarsChart.BranchTenGodFlags(3, 2) And (PillarRelations.Branch6And8Clashed Or PillarRelations.Branch6And8Combined)) Then
            NoteCount += 1
            ' Worked example: if NoteCount is 4 on entry, the increment makes it 5 and the text
            ' gains two U+3000 spaces, then "5、", the reading and CR LF. Every note below follows
            ' this pattern, so numbers never skip.
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、桃花临杀，遇刑冲害，因色破财或引起争斗官司。" & Chr(13) & Chr(10)
        End If
        ' Needs both equalities together, PillarNames(1) = PillarNames(5) and PillarNames(2) =
        ' PillarNames(6), plus any clash or combination on branch pairs 4–6 or 6–8.
        If BaziChart.Gender2 = "女" And BaziChart.PillarNames(1) = BaziChart.PillarNames(5) And BaziChart.PillarNames(2) = BaziChart.PillarNames(6) And (PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch6And8Combined) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、年柱与日柱相同，夫宫遇刑冲，不利丈夫。" & Chr(13) & Chr(10)
        End If
        ' Needs the stem combination of indices 1 and 3 plus a crossed pair of flags: row 0 column
        ' 1 with row 1 column 4, or row 1 column 1 with row 0 column 4.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And ((FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.StemTenGodFlags(1, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.StemTenGodFlags(0, 4))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、官星被食神合去，丈夫有情人，且年龄比自己小。" & Chr(13) & Chr(10)
        End If
        ' Uses the same stem-combination test as the previous check, so one chart can get both
        ' notes. This one needs StemTenGodFlags(1, 1) plus either row 0 column 4 with SpareFlag19,
        ' or row 0 column 9 with SpareFlag17.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And FourPillarsChart.StemTenGodFlags(1, 1) And ((FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.SpareFlag19) Or (FourPillarsChart.StemTenGodFlags(0, 9) And FourPillarsChart.SpareFlag17)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、官星被年上喜神合去，丈夫有情人，且其学识，工作能力，经济条件比自己好。" & Chr(13) & Chr(10)
        End If
        ' ElementTally23 must be exactly 0 and ElementTally45 strictly above 8, so a value of 8
        ' fails. Any one of the three ActiveCombinationFlags or the three Harmed relations then
        ' completes it.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally23 = 0 And StemBranchRules.ElementTally45 > 8 And (PillarRelations.ActiveCombinationFlags(0) Or PillarRelations.ActiveCombinationFlags(1) Or PillarRelations.ActiveCombinationFlags(2) Or PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、柱无官星，柱中干支有合，又伤官旺，必有多婚。" & Chr(13) & Chr(10)
        End If
        ' The tally difference must be strictly positive. Example: tallies 43 and 48 of 3 and 2,
        ' against 42 and 45 of 1 and 4, give 3 + 2 - 1 - 4 = 0, which fails. TenGodInStems(1) and
        ' (2) must both hold as well.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally43 + StemBranchRules.ElementTally48 - StemBranchRules.ElementTally42 - StemBranchRules.ElementTally45 > 0 And FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、官星食神强于伤官七杀，为贞节之妇。" & Chr(13) & Chr(10)
        End If
        ' Two alternatives. One is a stem combination of indices 3 and 5 with the row 1 stem flag
        ' in column 1 or 2. The other is Branch4And6Harmed with the row 1 branch flag in column 1
        ' or 2.
        If BaziChart.Gender2 = "女" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) Or PillarRelations.Branch4And6Harmed And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2))) Then
            NoteCount += 1
            ' The base text ends without CR LF. A line break comes only from one of the two
            ' follow-up sentences below, and those run only when SpareFlag13 and SpareFlag14 are
            ' both set or both clear. When the two flags differ, a bare line break ends this note
            ' instead.
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、月柱为夫星，与日柱合，丈夫为童年之伴或有亲戚关系。"
            ' The follow-up sentence joins the same numbered line and gets no number of its own;
            ' NoteCount was raised once for the whole note.
            If FourPillarsChart.SpareFlag13 And FourPillarsChart.SpareFlag14 Then
                SectionFour = SectionFour & "夫星为喜用神，深得丈夫疼爱。" & Chr(13) & Chr(10)
            End If
            If Not FourPillarsChart.SpareFlag13 And Not FourPillarsChart.SpareFlag14 Then
                SectionFour = SectionFour & "夫星为忌神，不得丈夫疼爱。" & Chr(13) & Chr(10)
            End If
            If FourPillarsChart.SpareFlag13 Xor FourPillarsChart.SpareFlag14 Then
                SectionFour = SectionFour & Chr(13) & Chr(10)
            End If
        End If
        ' Male mirror of the previous check: same stem and branch tests, with flag columns 5 or 6
        ' in place of 1 or 2, and no follow-up sentence.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) Or PillarRelations.Branch4And6Harmed And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、月柱为财星，与日柱合，妻子为童年之伴或有亲戚关系。" & Chr(13) & Chr(10)
        End If
        ' The sum ElementTally26 + ElementTally30 must be exactly 0. The next check has the same
        ' shape but uses Branch6And8Combined and passes branch index 8 to IsYangBlade in place of
        ' 4.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And PillarRelations.Branch4And6Combined And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、柱中无妻星，月柱羊刃冲妻宫，中年不利妻子或离婚。" & Chr(13) & Chr(10)
        End If
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And PillarRelations.Branch6And8Combined And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、柱中无妻星，时支羊刃冲妻宫，晚年不利妻子或生离死别。" & Chr(13) & Chr(10)
        End If
        ' Needs TenGodInStems(5) and a row 2 branch flag in column 5 or 6.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日坐妻星，天干透正财，多有双妻。" & Chr(13) & Chr(10)
        End If
        ' Male mapping from the element of PillarNames(5) to a TwelveStageCounts index that must
        ' be nonzero: 金→8, 水→11, 火→2, 土→5. No branch exists for 木, so that element never triggers
        ' this note.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(8) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.TwelveStageCounts(11) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(2) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.TwelveStageCounts(5) <> 0)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、妻星在墓库中，个子矮小或者身体无形当中染上痼疾，且妻思维精细，言语小气。" & Chr(13) & Chr(10)
        End If
        ' Female mapping with different indices: 金→11, 木→2, 火→5, 土→8. 水 has no branch, and the
        ' tally test here is ElementTally23 + ElementTally22 = 0.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(11) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.TwelveStageCounts(2) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(5) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.TwelveStageCounts(8) <> 0)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、夫星在墓库中，个子矮小或身体不好。" & Chr(13) & Chr(10)
        End If
        ' Applies to both genders: any ActiveCombinationFlags entry together with any Harmed
        ' relation on pairs 2–4, 4–6 or 6–8.
        If (PillarRelations.ActiveCombinationFlags(0) Or PillarRelations.ActiveCombinationFlags(1) Or PillarRelations.ActiveCombinationFlags(2)) And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、柱中有干合支合，人际关系广泛，异性缘佳，但婚缘易变，有多婚之象，应注意防范。" & Chr(13) & Chr(10)
        End If
        ' The row 2 stem flag and the row 3 branch flag must come from opposite column pairs: stem
        ' 5 or 6 with branch 3 or 4, or stem 3 or 4 with branch 5 or 6. Both from the same pair
        ' does not pass.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)) Or (FourPillarsChart.StemTenGodFlags(2, 3) Or FourPillarsChart.StemTenGodFlags(2, 4)) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、时柱同现妻子二星，或时支中同藏妻星，有喜上加喜之事。" & Chr(13) & Chr(10)
        End If
        ' All four TwelveStageCounts entries 3, 4, 5 and 6 must be nonzero at once; three of four
        ' gives no note.
        If BaziChart.Gender2 = "男" And FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(4) <> 0 And FourPillarsChart.TwelveStageCounts(5) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、四支寅卯辰巳，东方全见，不利妻儿。" & Chr(13) & Chr(10)
        End If
        ' Stem indices 1, 3, 5 and 7 must split into two combining pairs in one of the three
        ' possible ways: 1–3 with 5–7, 1–5 with 3–7, or 1–7 with 3–5.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、天干两两相合，后妻立子。" & Chr(13) & Chr(10)
        End If
        ' Overlaps the previous check. A chart that matched its second or third pairing also
        ' matches here, so both notes appear in a row.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、年干与日干或时干相合，妻易有意外破财之事。" & Chr(13) & Chr(10)
        End If
        ' A row 0 stem flag in column 1 or 2 is enough; no tally condition applies.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、夫星透年干，易早婚。" & Chr(13) & Chr(10)
        End If
        ' The count decides how much evidence is needed. Example: with ElementTally23 +
        ' ElementTally22 = 1, any one of the four row 0 flags passes. With a sum of 2, both a row
        ' 0 stem flag and a row 0 branch flag are needed. A sum of 0 or 3 never passes.
        If BaziChart.Gender2 = "女" And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 Or (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And (FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、年柱夫星，和日支配偶较远，谈论婚姻问题，可能彼此的距离较大，要么配偶曾经是在外之人。" & Chr(13) & Chr(10)
        End If
        ' Same count rule as the previous check, reading row 1 in place of row 0.
        If BaziChart.Gender2 = "女" And ((FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2) Or FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、月柱夫星，丈夫为邻近之人。" & Chr(13) & Chr(10)
        End If
        ' Only the single-count case exists here. The sum must be exactly 1, so a row 2 branch
        ' flag with a sum of 2 gives no note.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(2, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支为夫星，多嫁同学，同乡，同事等为妻。" & Chr(13) & Chr(10)
        End If
        ' Six pairings of column 1 with column 3, stem and branch in either order, read per row.
        ' Stem row 0 pairs with branch row 0, stem row 1 with branch row 1, and stem row 2 with
        ' branch row 3.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.BranchTenGodFlags(3, 1)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、伤官与正官同柱，不利丈夫，难得夫助。" & Chr(13) & Chr(10)
        End If
        ' Same 1-or-2 count rule as the year and month versions, here with stem row 2 and branch
        ' row 3.
        If BaziChart.Gender2 = "女" And ((FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2) Or FourPillarsChart.BranchTenGodFlags(3, 1) Or FourPillarsChart.BranchTenGodFlags(3, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And (FourPillarsChart.BranchTenGodFlags(3, 1) Or FourPillarsChart.BranchTenGodFlags(3, 2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、时柱夫星，一般认为晚婚为好，否则，缘在远方，结婚在异乡举行、进行；或者也多嫁外地之人。" & Chr(13) & Chr(10)
        End If
        ' Male versions of the positional checks start here: columns 5 and 6 replace 1 and 2, and
        ' ElementTally26 + ElementTally30 replaces ElementTally23 + ElementTally22. The 1-or-2
        ' count rule is kept.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 Or (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、年柱妻星，娶远方之女为妻。" & Chr(13) & Chr(10)
        End If
        ' Row 1 version of the male count rule.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、月柱妻星，娶邻近之女为妻。" & Chr(13) & Chr(10)
        End If
        ' Like the female row 2 check, only a sum of exactly 1 passes.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支为妻星，多娶同学，同乡，同事等为妻。" & Chr(13) & Chr(10)
        End If
        ' Stem row 2 with branch row 3, under the same count rule.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6) Or FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、时柱妻星，多为晚婚，且妻子年龄比自己小得多，也多为远方之女。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent and driven wholly by a flag set earlier in StarRules.
        If StarRules.HeavenlyJoyFlag Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、天喜入命，恐防早恋；专家警告：初恋不成功，早婚不甜蜜。" & Chr(13) & Chr(10)
        End If
        ' PeachBlossomCount must be at least 2. After that, the first three alternatives each join
        ' an IsElementStrong test with peach blossom tests. The last two peach blossom tests, on
        ' index 4, need no strength test, because And binds tighter than Or.
        If StarRules.PeachBlossomCount >= 2 And (LifeStageCalculator.IsElementStrong(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), BaziChart.PillarNames(4)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or LifeStageCalculator.IsElementStrong(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)), BaziChart.PillarNames(4)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsElementStrong(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), BaziChart.PillarNames(4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、桃花多而旺，易早婚或适婚，或者交异性朋友早。" & Chr(13) & Chr(10)
        End If
        ' Passes when at least two of the three ActiveCombinationFlags are set. Example: flags (1,
        ' 0, 1) match the second pairing, while (0, 0, 1) matches none.
        If PillarRelations.ActiveCombinationFlags(0) And PillarRelations.ActiveCombinationFlags(1) Or PillarRelations.ActiveCombinationFlags(0) And PillarRelations.ActiveCombinationFlags(2) Or PillarRelations.ActiveCombinationFlags(1) And PillarRelations.ActiveCombinationFlags(2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、天干合多，婚缘易变，主再婚又生子。" & Chr(13) & Chr(10)
        End If
        ' PillarNames(5) is matched against five stem characters, each tied to one TenGodCounts
        ' index: 甲→6, 丙→8, 戊→10, 庚→2, 壬→4. The count must equal 2 exactly, so 3 fails, and any
        ' other stem never passes.
        If BaziChart.Gender2 = "男" And (BaziChart.PillarNames(5) = "甲" And FourPillarsChart.TenGodCounts(6) = 2 Or BaziChart.PillarNames(5) = "丙" And FourPillarsChart.TenGodCounts(8) = 2 Or BaziChart.PillarNames(5) = "戊" And FourPillarsChart.TenGodCounts(10) = 2 Or BaziChart.PillarNames(5) = "庚" And FourPillarsChart.TenGodCounts(2) = 2 Or BaziChart.PillarNames(5) = "壬" And FourPillarsChart.TenGodCounts(4) = 2) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日干有两财星来合者，容易有双妻的暗示。" & Chr(13) & Chr(10)
        End If
        ' Thresholds: ElementTally22 at least 2, ElementTally42 strictly above 8, and
        ' ElementTally26 + ElementTally30 at least 1.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally22 >= 2 And StemBranchRules.ElementTally42 > 8 And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 > 0)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、杀重有财生杀，主妻不得力。" & Chr(13) & Chr(10)
        End If
        ' Here ElementTally42 needs only 8 or more, whereas the previous check needs more than 8.
        ' ElementTally23 must be at least 3, ElementTally24 nonzero, and SpareFlag15 set.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally23 >= 3 And StemBranchRules.ElementTally42 >= 8 And StemBranchRules.ElementTally24 <> 0 And FourPillarsChart.SpareFlag15) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、官多用印，财星来破坏，主妻不得力。" & Chr(13) & Chr(10)
        End If
        ' Both alternatives need the stem combination of indices 1 and 3. They differ only in the
        ' StemTenGodFlags row (0 or 1) and the branch index (2 or 4) passed to IsCardinalBranch.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 5) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And FourPillarsChart.IsCardinalBranch(BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 5) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And FourPillarsChart.IsCardinalBranch(BaziChart.PillarNames(4)))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、正才星被比肩或劫财干合，才星又自坐沐浴或桃花，主妻在情感上有丰富的内涵，或者在某些行为上有任性所为之隐秘！" & Chr(13) & Chr(10)
        End If
        ' Needs a stem combination of index 1 with 5 or 7. Then the element of PillarGanZhi(1)
        ' picks the branch that PillarNames(6) and (8) must both equal: 金 needs 午, 火 needs 卯, 木
        ' needs 子. The last alternative groups (element 水 Or the element of PillarNames(1) &
        ' PillarNames(2) being 土) and needs 酉 in both places.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7))) And ((LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) = "午") Or (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) = "卯") Or (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) = "子") Or (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "水" Or LifeStageCalculator.GetPillarElement(BaziChart.PillarNames(1) & BaziChart.PillarNames(2)) = "土") And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) = "酉") Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、年干与日干或时干相合，同时日时地支又为年柱纳音败地，道德淡漠之人。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent and driven by a precomputed StarRules flag.
        If StarRules.YinYangErrorDay Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、阴阳差错日，主婚姻不顺。" & Chr(13) & Chr(10)
        End If
        ' A single branch flag, row 2 column 1, with no tally or relation condition.
        If BaziChart.Gender2 = "女" And FourPillarsChart.BranchTenGodFlags(2, 1) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命日支坐官，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent. BranchGodPresent(2) must hold and none of six listed relations
        ' involving branch 6 may be set. Harm relations are not among the six, so they do not
        ' block the note.
        If LifeStageCalculator.BranchGodPresent(2) And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch6And8Combined And Not PillarRelations.Branch2And6Clashed And Not PillarRelations.Branch4And6Clashed And Not PillarRelations.Branch6And8Clashed Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支为喜用，不被刑冲，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Any of eight flags passes: stem or branch, rows 0 or 1, columns 5 or 6. Unlike the
        ' positional checks above, no tally count is required.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6) Or FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命财星在年月柱，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Female counterpart using columns 1 and 2.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 1) Or FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2) Or FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命官星在年月柱，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Needs SlotFlags(0) or SlotFlags(1), plus ElementTally46 or ElementTally50 strictly above
        ' 8.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命身旺，柱中财星旺，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Female counterpart reading ElementTally43 and ElementTally42 against the same 8 bound.
        If BaziChart.Gender2 = "女" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命身旺，柱中官杀旺，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent. It compares a string entry of PillarStems with 枭 and needs
        ' SpareFlag16 to be clear.
        If LifeStageCalculator.PillarStems(2, 1) = "枭" And Not FourPillarsChart.SpareFlag16 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支偏印为忌时，易晚婚，且婚后夫妻纠纷多。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent. Each alternative pairs a nonzero TwelveStageCounts index with a
        ' required PillarNames(6) value: 1 with 午, 12 with 巳, 9 with 寅, 10 with 卯.
        If FourPillarsChart.TwelveStageCounts(1) <> 0 And BaziChart.PillarNames(6) = "午" Or FourPillarsChart.TwelveStageCounts(12) <> 0 And BaziChart.PillarNames(6) = "巳" Or FourPillarsChart.TwelveStageCounts(9) <> 0 And BaziChart.PillarNames(6) = "寅" Or FourPillarsChart.TwelveStageCounts(10) <> 0 And BaziChart.PillarNames(6) = "卯" Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支被冲破，易晚婚也适宜晚婚。" & Chr(13) & Chr(10)
        End If
        ' The PillarWeights checks that follow use fixed bounds. Here index 3 must exceed 34, so
        ' exactly 34 fails.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(3) > 34 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命官杀旺，欲望强，需求高。如果得不到丈夫满足，有可能向外发展。" & Chr(13) & Chr(10)
        End If
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(5) > 34 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命食伤旺，欲望强，需求高。如果得不到丈夫满足，有可能向外发展。" & Chr(13) & Chr(10)
        End If
        ' Whenever this passes, the previous check has passed too, since both need
        ' PillarWeights(5) above 34. Such a chart gets two consecutive notes.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(5) > 34 And BaZiPatternDeterminer.PillarWeights(3) < 15 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命食伤旺而官杀弱，容易晚婚，早婚不利。" & Chr(13) & Chr(10)
        End If
        ' Unlike the earlier male strength check, SlotFlags(2) also counts here. The tallies read
        ' are 48 and 45.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命身旺，柱中食伤旺，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Overlaps the rule two checks below. Example: PillarWeights(1) = 40 with (3) = 10 passes
        ' both, so two notes appear. With (1) = 32, only the later 30/15 rule passes.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(1) > 34 And BaZiPatternDeterminer.PillarWeights(3) < 15 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命比劫星旺而官杀弱，不利夫家，适宜晚婚。" & Chr(13) & Chr(10)
        End If
        ' Three bounds must all hold: weight 1 below 12, weight 2 below 15, weight 3 above 35. The
        ' male version below uses weight 4 in place of 3.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(1) < 12 And BaZiPatternDeterminer.PillarWeights(2) < 15 And BaZiPatternDeterminer.PillarWeights(3) > 35 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命身弱官杀强，适宜晚婚。" & Chr(13) & Chr(10)
        End If
        ' Fires for PillarWeights(1) from 31 upward with PillarWeights(3) below 15; the 31–34
        ' range reaches only this note.
        If BaziChart.Gender2 = "女" And BaZiPatternDeterminer.PillarWeights(1) > 30 And BaZiPatternDeterminer.PillarWeights(3) < 15 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命身旺官杀弱，适宜晚婚。" & Chr(13) & Chr(10)
        End If
        If BaziChart.Gender2 = "男" And BaZiPatternDeterminer.PillarWeights(1) < 12 And BaZiPatternDeterminer.PillarWeights(2) < 15 And BaZiPatternDeterminer.PillarWeights(4) > 35 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命财旺身弱，适宜晚婚。" & Chr(13) & Chr(10)
        End If
        ' Male form of the 30/15 rule, with weight 4 in place of weight 3.
        If BaziChart.Gender2 = "男" And BaZiPatternDeterminer.PillarWeights(1) > 30 And BaZiPatternDeterminer.PillarWeights(4) < 15 Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命身旺财弱，适宜晚婚。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent; either Harmed relation next to branch 6 passes.
        If PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日支和临支相合，最好不要早婚，否则将来必有波折。" & Chr(13) & Chr(10)
        End If
        ' Gender-independent and set entirely by a StarRules flag.
        If StarRules.RedLuanFlag Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、红鸾入命，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Pairs IsRedLuan on index 2 and branch 4 with Branch4And6Harmed, and on branch 8 with
        ' Branch6And8Harmed. The next check repeats this shape using IsHeavenlyJoy.
        If (StarRules.IsRedLuan(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) And PillarRelations.Branch4And6Harmed Or StarRules.IsRedLuan(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And PillarRelations.Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、红鸾合入配偶宫，易早婚。" & Chr(13) & Chr(10)
        End If
        If (StarRules.IsHeavenlyJoy(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) And PillarRelations.Branch4And6Harmed Or StarRules.IsHeavenlyJoy(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And PillarRelations.Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、天喜合入配偶宫，易早婚。" & Chr(13) & Chr(10)
        End If
        ' Three alternatives, one for each Harmed relation touching branch 6. For pairs 4–6 and
        ' 6–8, a peach blossom test from either index 2 or index 6 is enough.
        If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And6Harmed Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And PillarRelations.Branch4And6Harmed Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Harmed) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、桃花合入配偶宫，易早婚。" & Chr(13) & Chr(10)
        End If
        ' IsOvercomingPair takes PillarNames(5) and three branch indices. The three calls cover
        ' the triples (2, 4, 6), (2, 6, 8) and (4, 6, 8), and any one passing is enough.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命日支合财局，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Female version over the same three branch triples, calling IsWeakeningPair in place of
        ' IsOvercomingPair.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女命日支合官局，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Same branch condition as the earlier male check that also needs TenGodInStems(5). A
        ' chart that produced that note always produces this one as well.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、男命日支坐财，易早婚或适婚。" & Chr(13) & Chr(10)
        End If
        ' Needs TenGodStrengthFlags entries (1, 0) and (4, 0) set while TenGodInStems(3) and (8)
        ' are both clear.
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodStrengthFlags(1, 0) And FourPillarsChart.TenGodStrengthFlags(4, 0) And Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(8) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、女旺食官，子秀夫荣。" & Chr(13) & Chr(10)
        End If
        ' Both StarRules tests read PillarNames(6). The void test is taken against
        ' PillarGanZhi(1), the widow test against PillarNames(2).
        If BaziChart.Gender2 = "男" And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) And StarRules.IsWidowStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日逢空寡，妻多生离。" & Chr(13) & Chr(10)
        End If
        ' PillarGanZhi(3) must equal one of eight literal two-character strings exactly, so any
        ' other value, including extra characters, fails.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.PillarGanZhi(3) = "壬子" Or FourPillarsChart.PillarGanZhi(3) = "癸亥" Or FourPillarsChart.PillarGanZhi(3) = "庚申" Or FourPillarsChart.PillarGanZhi(3) = "辛酉" Or FourPillarsChart.PillarGanZhi(3) = "丙午" Or FourPillarsChart.PillarGanZhi(3) = "丁巳" Or FourPillarsChart.PillarGanZhi(3) = "甲寅" Or FourPillarsChart.PillarGanZhi(3) = "乙卯") Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日干支同，损财害妻。" & Chr(13) & Chr(10)
        End If
        ' Two void tests that must both hold: PillarNames(6) against PillarGanZhi(1), and
        ' PillarNames(2) against PillarGanZhi(3).
        If BaziChart.Gender2 = "男" And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、时日空亡，难为妻子。" & Chr(13) & Chr(10)
        End If
        ' Needs Branch6And8Combined and a row 2 stem flag in column 2 or 6.
        If BaziChart.Gender2 = "男" And PillarRelations.Branch6And8Combined And (FourPillarsChart.StemTenGodFlags(2, 2) Or FourPillarsChart.StemTenGodFlags(2, 6)) Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、时日对冲，伤妻害子。" & Chr(13) & Chr(10)
        End If
        ' Final check, gender-independent and resting on one relation flag. On return, NoteCount
        ' equals its entry value plus the number of notes appended.
        If PillarRelations.Branch4And6Combined Then
            NoteCount += 1
            SectionFour = SectionFour & ChrW(12288) & ChrW(12288) & NoteCount & "、日破冲提，弦断再续 。" & Chr(13) & Chr(10)
        End If
    End Sub

End Module
