' Appends numbered marriage notes to the shared Report string by running a fixed sequence of
' independent If rules against chart data held in BaziChart, FourPillarsChart, StemBranchRules,
' PillarRelations and BaZiPatternDeterminer, using predicates from StarRules and
' LifeStageCalculator. Each rule that matches adds one to the shared NoteCount and appends one
' line made of two full-width spaces, the new count, 、 and the note text. The method does not
' reset NoteCount or clear Report, so numbering carries on from whatever came before and follows
' the order of the blocks. The chart tables are read as they stand at call time, so they need to
' describe the current chart before the call.
Partial Module MarriageFortune

    Public Sub AppendMarriageNotes()
        ' The inner parentheses matter because And binds tighter than Or. Without them, A And B
        ' And C Or D would be read as (A And B And C) Or D, so the last void test alone would add
        ' the note on any chart, female ones included.
        If BaziChart.Gender2 = "男" And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、年月柱皆空亡，易离妻子。" & vbCrLf
        End If

        ' This rule has no Gender2 test, so it applies to every chart.
        If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、日柱落空亡，配偶或本人有一位比较痴情，但是，中途缘份薄弱，再婚几率大。易晚婚也适宜晚婚。" & vbCrLf
        End If

        ' Inside the outer parentheses the three And pairs are joined by Or. Stems 1, 3, 5 and 7
        ' are split into two combining pairs in one of three ways: (1,3)+(5,7), (1,5)+(3,7) or
        ' (1,7)+(3,5). One complete split is needed. For example, if 1 combines with 3 but 5 does
        ' not combine with 7, and neither other split holds, no note is added. The outer
        ' parentheses keep the 男 test applied to all three splits.
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、四干之合多，人缘关系好，妻缘易变。" & vbCrLf
        End If

        ' All four tests must hold. For example, ElementTally24 = 2 and ElementTally21 = 1 give a
        ' sum of 3, which passes. Both ElementTally46 and ElementTally50 must be below 8, so a
        ' value of 8 in either one fails.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、日干得令，印多财弱，婆媳不和。" & vbCrLf
        End If

        ' PillarIndex has to be strictly below -10: -11 passes and -10 fails. The tally sum needs
        ' at least 3, and at least one of ElementTally46 and ElementTally50 must be above 8.
        If BaziChart.Gender2 = "男" And BaZiPatternDeterminer.PillarIndex < -10 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、财星重，日干弱，暗示妻不得力；恐怕会有因财惹祸，遭遇嫉妒之事情发生。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TenGodInStems(9) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、比劫合正财，谈朋友时必有竞争者，婚后防妻子在外遇麻烦。" & vbCrLf
        End If

        ' Each of the three stem rows of StemTenGodFlags has to carry flag 9 or flag 10. A single
        ' row with neither blocks the note.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And (FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、天干皆比劫，在性格和言语上对妻子不相让的时候多，要避免别人说你带有大男子倾向。" & vbCrLf
        End If


        If BaziChart.Gender2 = "男" And FourPillarsChart.AllYang And StemBranchRules.ElementTally21 >= 3 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、四柱纯阳偏印重，心性过于刚强，不能妥协，不利妻子。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And FourPillarsChart.BranchTenGodFlags(2, 2) And (PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、日支坐七杀遭冲，主妻多病，不利妻子。" & vbCrLf
        End If

        ' There are three alternatives joined by Or, one per stem row. Row 0 is checked with
        ' PillarNames(1) and (2), row 1 with (3) and (4), and row 2 with (7) and (8). Each
        ' alternative repeats the tally tests and accepts a life stage of 死 or 绝. Because Or does
        ' not short-circuit, all six GetLifeStage2 calls run on every chart.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "绝") Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "绝") Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "绝")) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、财星透干太弱，且自坐死绝，不利妻子。" & vbCrLf
        End If

        ' The day stem PillarNames(5) picks one TwelveStageCounts slot: 丙/丁 use 2, 戊/己 use 5, 庚/辛
        ' use 8 and 壬/癸 use 11. Any non-zero count there adds the note. Not X = 0 parses as Not (X
        ' = 0) because the comparison binds tighter than Not. 甲 and 乙 have no slot here, so those
        ' stems never match.
        If BaziChart.Gender2 = "男" And ((BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And Not FourPillarsChart.TwelveStageCounts(2) = 0 Or (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And Not FourPillarsChart.TwelveStageCounts(5) = 0 Or (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") And Not FourPillarsChart.TwelveStageCounts(8) = 0 Or (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") And Not FourPillarsChart.TwelveStageCounts(11) = 0) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、妻星入墓，妻健康不佳。" & vbCrLf
        End If

        ' BranchTenGodFlags row k goes with branch 2k + 2, and each alternative needs all three
        ' Combined flags involving that branch to be False. For example, row 1 with flag 5 fires
        ' only when Branch2And4Combined, Branch4And6Combined and Branch4And8Combined are all
        ' False. A Branch2And6 combination does not affect that alternative.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch2And8Combined Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch4And8Combined Or (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch4And6Combined And Not PillarRelations.Branch6And8Combined Or (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And Not PillarRelations.Branch2And8Combined And Not PillarRelations.Branch4And8Combined And Not PillarRelations.Branch6And8Combined) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、财星不遭冲克，妻寿长，有的专家认为：财星不遭冲克，暗示财路长，漫悠悠。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And (PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And6Combined) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、月日支相刑或相冲，婚事不顺利或婚姻不顺，感情不和，易晚婚，早婚会不美满。" & vbCrLf
        End If


        ' The tally sum must be exactly 1, for example ElementTally26 = 1 and ElementTally30 = 0;
        ' a sum of 2 fails. ElementTally24 + ElementTally21 must be non-zero, the four-tally sum
        ' must be zero, and ElementTally43 or ElementTally42 must be above 8.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 1 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <> 0 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally39 + StemBranchRules.ElementTally37 = 0 And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、财星微，无食伤，官杀旺，有印绶，妻子体弱多病。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "病") Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、日支坐病地，妻子身体不好。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、财星过重，定主晚婚，一般在36岁后才能结婚。早婚者，则婚姻不美或不稳。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4 And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、食伤星过重，感情生活复杂，早恋早婚不美，晚婚晚育对于家庭和事业发展有利！" & vbCrLf
        End If

        ' For each stem row that carries flag 5, its stem (PillarNames 1, 3 or 7) must fail
        ' IsStemBranchPair against both branch 4 and branch 6. A pair with either branch rules
        ' that row out, but any other row can still match on its own.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 5) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(6))) Or (FourPillarsChart.StemTenGodFlags(1, 5) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(6))) Or (FourPillarsChart.StemTenGodFlags(2, 5) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(6)))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、正财失令于月支日支，定主晚婚，一般在30岁后才能结婚。" & vbCrLf
        End If

        ' There is no check on ElementTally46 or ElementTally50. The rule rests only on counts:
        ' ElementTally22 at least 3, a non-zero tally26/30 sum, a zero tally25/28 sum and a
        ' tally24/21 sum of at most 1.
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally22 >= 3 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、杀重日干弱，财星又助杀，妻克自己，或怕妻。" & vbCrLf
        End If

        ' Flags 5 and 6 must both be missing from the stems, while the four-tally sum is non-zero
        ' and ElementTally24 + ElementTally21 reaches at least 4.
        If BaziChart.Gender2 = "男" And Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40) <> 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、正偏印过多，财藏地支不透干，交往异性朋友较困难，要拉下脸皮，主动出击，否则误己。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、日支财星遭刑，会有退婚或第一次婚姻失败之事。" & vbCrLf
        End If


        ' All three stem rows must carry flag 7 or flag 8, and the four-tally sum must be exactly
        ' zero.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.StemTenGodFlags(0, 7) Or FourPillarsChart.StemTenGodFlags(0, 8)) And (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 8)) And (FourPillarsChart.StemTenGodFlags(2, 7) Or FourPillarsChart.StemTenGodFlags(2, 8)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally36 + StemBranchRules.ElementTally40 = 0 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、天干皆透印，命局无财，婚姻难得美满。不宜早婚，恐防事业因妻有碍。" & vbCrLf
        End If

        ' The trailing underscore continues the condition on the next line. The six And groups
        ' joined by Or each pair one BranchTenGodFlags row with a peach-blossom test and a Harmed
        ' relation. The outer parentheses keep the 男 test applied to every group.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(0, 2) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) And PillarRelations.Branch2And4Harmed Or FourPillarsChart.BranchTenGodFlags(1, 2) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And PillarRelations.Branch2And4Harmed _
                                Or FourPillarsChart.BranchTenGodFlags(1, 2) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And PillarRelations.Branch4And6Harmed Or FourPillarsChart.BranchTenGodFlags(2, 2) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And PillarRelations.Branch4And6Harmed Or FourPillarsChart.BranchTenGodFlags(2, 2) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And PillarRelations.Branch6And8Harmed Or FourPillarsChart.BranchTenGodFlags(3, 2) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And PillarRelations.Branch6And8Harmed) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、桃花与七杀相合，主晚婚。" & vbCrLf
        End If

        If FourPillarsChart.BranchTenGodFlags(0, 7) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or FourPillarsChart.BranchTenGodFlags(1, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or FourPillarsChart.BranchTenGodFlags(2, 7) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or FourPillarsChart.BranchTenGodFlags(3, 7) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、桃花与正印同柱，即花园有主护之，吉利之兆。" & vbCrLf
        End If

        If FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、丙子日辛卯时为滚浪桃花，防酒色之灾。" & vbCrLf
        End If

        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、甲子日庚午时为裸体桃花，防色情之灾。" & vbCrLf
        End If

        ' All four counts must be exactly 1. A count of 2 in any slot fails, even if the other
        ' three hold.
        If FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(7) = 1 And FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(10) = 1 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、子午卯酉全为遍野桃花，防色情之灾，婚姻难得稳定。" & vbCrLf
        End If

        ' For 女 charts, the travel-horse test and the peach-blossom test must land on the same
        ' target branch, checked from branches 6 and 2. A horse on branch 4 together with a
        ' blossom on branch 8 does not count.
        If BaziChart.Gender2 = "女" And ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、桃花与驿马同柱，多情多欲，身不安闲。" & vbCrLf
        End If

        If BaziChart.Gender2 = "女" And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(4))) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(6)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、驿马与贵人同柱，自身约束力差，其心不专。" & vbCrLf
        End If

        ' This rule has no gender test. The yang-blade test is always run from PillarNames(5) and
        ' paired with a peach blossom on the same target branch.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、桃花与羊刃同柱，大运流年遇之，注意不要因男女之事而惹麻烦，或遭遇破财之事。" & vbCrLf
        End If

        If LifeStageCalculator.IsBranchClash(BaziChart.LifePalacePillars(1), BaziChart.PillarNames(6)) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、命宫与日支相冲，婚姻易变，有离婚之兆。" & vbCrLf
        End If
        If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.LifePalacePillars(1)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.LifePalacePillars(1))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、命宫坐桃花，风流之人。" & vbCrLf
        End If
        If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (PillarRelations.Branch4And6Harmed Or PillarRelations.Branch2And4Harmed) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、月支桃花遇合，为人风流。" & vbCrLf
        End If

        ' ElementTally42 or ElementTally43 must be above 8, and SpareFlag13 or SpareFlag14 must be
        ' set. Which one of each pair is true does not matter.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally42 > 8 Or StemBranchRules.ElementTally43 > 8) And (FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀旺且为喜用，夫贵本身亦贵。" & vbCrLf
        End If


        ' PillarNames(4) must be 亥, 子 or 丑, ElementTotals(1) + ElementTotals(3) must be at most 2,
        ' and the day stem must be 庚. For example, totals of 1 and 1 pass, while 2 and 1 fail.
        If Not BaziChart.PillarNames(4) = "未" And Not BaziChart.PillarNames(4) = "戌" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3) <= 2) And BaziChart.Gender2 = "女" And BaziChart.PillarNames(5) = "庚" Then

            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、四柱火太弱，夫运差，婚姻总感觉不如意。婚后夫妻之间常有争吵。但丈夫对自己的责备甚至折磨有利于自身行运，拥有丈夫或男朋友对自己是好事情。" & vbCrLf
        End If

        ' Each day stem has its own pair of exact counts: one slot must equal 1 and another must
        ' equal 2. For 壬 and 癸 the code offers two separate (1, 2) slot pairs joined by Or. Any
        ' other value, such as 3, fails the exact test.
        If BaziChart.Gender2 = "女" And (BaziChart.PillarNames(5) = "甲" And FourPillarsChart.TwelveStageCounts(10) = 1 And (FourPillarsChart.TwelveStageCounts(5) = 2 Or FourPillarsChart.TwelveStageCounts(6) = 2) Or BaziChart.PillarNames(5) = "乙" And FourPillarsChart.TwelveStageCounts(9) = 1 And (FourPillarsChart.TwelveStageCounts(6) = 2 Or FourPillarsChart.TwelveStageCounts(1) = 2) Or BaziChart.PillarNames(5) = "丙" And FourPillarsChart.TwelveStageCounts(1) = 1 And (FourPillarsChart.TwelveStageCounts(2) = 2 Or FourPillarsChart.TwelveStageCounts(9) = 2) Or BaziChart.PillarNames(5) = "丁" And FourPillarsChart.TwelveStageCounts(12) = 1 And (FourPillarsChart.TwelveStageCounts(3) = 2 Or FourPillarsChart.TwelveStageCounts(4) = 2) Or BaziChart.PillarNames(5) = "戊" And FourPillarsChart.TwelveStageCounts(4) = 1 And (FourPillarsChart.TwelveStageCounts(11) = 2 Or FourPillarsChart.TwelveStageCounts(12) = 2) Or BaziChart.PillarNames(5) = "己" And FourPillarsChart.TwelveStageCounts(3) = 1 And (FourPillarsChart.TwelveStageCounts(12) = 2 Or FourPillarsChart.TwelveStageCounts(7) = 2) Or BaziChart.PillarNames(5) = "庚" And FourPillarsChart.TwelveStageCounts(7) = 1 And (FourPillarsChart.TwelveStageCounts(8) = 2 Or FourPillarsChart.TwelveStageCounts(3) = 2) Or BaziChart.PillarNames(5) = "辛" And FourPillarsChart.TwelveStageCounts(6) = 1 And (FourPillarsChart.TwelveStageCounts(9) = 2 Or FourPillarsChart.TwelveStageCounts(10) = 2) Or BaziChart.PillarNames(5) = "壬" And (FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(1) = 2 Or FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(7) = 2) Or BaziChart.PillarNames(5) = "癸" And (FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(10) = 2 Or FourPillarsChart.TwelveStageCounts(11) = 1 And FourPillarsChart.TwelveStageCounts(4) = 2)) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、地支官星媾合，丈夫风流。" & vbCrLf
        End If

        ' Only the yang stems 甲, 丙, 戊, 庚 and 壬 can match. Each needs both of its TenGodCounts
        ' slots to be exactly 1. For example, 甲 with TenGodCounts(2) = 2 and TenGodCounts(7) = 1
        ' fails.
        If BaziChart.Gender2 = "女" And (BaziChart.PillarNames(5) = "甲" And FourPillarsChart.TenGodCounts(2) = 1 And FourPillarsChart.TenGodCounts(7) = 1 Or BaziChart.PillarNames(5) = "丙" And FourPillarsChart.TenGodCounts(4) = 1 And FourPillarsChart.TenGodCounts(9) = 1 Or BaziChart.PillarNames(5) = "戊" And FourPillarsChart.TenGodCounts(1) = 1 And FourPillarsChart.TenGodCounts(6) = 1 Or BaziChart.PillarNames(5) = "庚" And FourPillarsChart.TenGodCounts(3) = 1 And FourPillarsChart.TenGodCounts(8) = 1 Or BaziChart.PillarNames(5) = "壬" And FourPillarsChart.TenGodCounts(10) = 1 And FourPillarsChart.TenGodCounts(5) = 1) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、夫星被劫财合去，男友或丈夫被争。" & vbCrLf
        End If

        ' For each of branches 2, 4, 6 and 8, a robbery-star hit on that branch must come with at
        ' least one of the three Harmed relations involving the same branch.
        If (BaziChart.Gender2 = "女") And (StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch2And6Harmed Or PillarRelations.Branch2And8Harmed) Or (StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (PillarRelations.Branch2And4Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch4And8Harmed) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (PillarRelations.Branch2And6Harmed Or PillarRelations.Branch4And6Harmed Or PillarRelations.Branch6And8Harmed) Or (StarRules.IsRobberyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsRobberyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (PillarRelations.Branch2And8Harmed Or PillarRelations.Branch4And8Harmed Or PillarRelations.Branch6And8Harmed)) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、劫煞遇合，意志不坚，难以把持自己。" & vbCrLf
        End If

        If BaziChart.Gender2 = "男" And (BaziChart.PillarNames(5) = "乙" And FourPillarsChart.TenGodCounts(1) = 1 And FourPillarsChart.TenGodCounts(6) = 1 Or BaziChart.PillarNames(5) = "丁" And FourPillarsChart.TenGodCounts(3) = 1 And FourPillarsChart.TenGodCounts(8) = 1 Or BaziChart.PillarNames(5) = "己" And FourPillarsChart.TenGodCounts(5) = 1 And FourPillarsChart.TenGodCounts(10) = 1 Or BaziChart.PillarNames(5) = "辛" And FourPillarsChart.TenGodCounts(2) = 1 And FourPillarsChart.TenGodCounts(7) = 1 Or BaziChart.PillarNames(5) = "癸" And FourPillarsChart.TenGodCounts(9) = 1 And FourPillarsChart.TenGodCounts(4) = 1) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、妻星被劫财合去，女友或妻子被争。" & vbCrLf
        End If

        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And BaziChart.Gender2 = "女" Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、女命财星多，大都爱慕虚荣，不能理智选择结婚对象。" & vbCrLf
        End If

        If (FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(3)) And BaziChart.Gender2 = "女" Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、七杀与伤官透出，要加强约束力，不然极易出轨。" & vbCrLf
        End If

        ' PillarWeights(5) must be strictly above 25 and PillarWeights(3) strictly below 15. For
        ' example, 26 and 14 pass, while 25 and 14 fail.
        If (FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(3)) And BaZiPatternDeterminer.PillarWeights(5) > 25 And BaZiPatternDeterminer.PillarWeights(3) < 15 And BaziChart.Gender2 = "女" Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、伤官见官，官星对自身的约束力受到克制，防止红杏出墙，婚姻难得美满。" & vbCrLf
        End If
        ' The travel horse is tested from branch 6 or branch 2 against LifePalacePillars(1), and
        ' the day stem's life stage on that same palace branch must be 冠.
        If (BaziChart.Gender2 = "女") And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.LifePalacePillars(1)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.LifePalacePillars(1))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.LifePalacePillars(1)) = "冠") Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、命宫坐驿马且为日主之冠带，婚姻难得美满。" & vbCrLf
        End If

        ' Here stem row 0 is checked on branch 2, row 1 on branch 4 and row 2 on branch 8, each
        ' with the day stem's life stage 沐.
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "沐" Or FourPillarsChart.StemTenGodFlags(1, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "沐" Or FourPillarsChart.StemTenGodFlags(2, 2) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "沐") Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、七杀坐日主之沐浴，丈夫有风流倾向。" & vbCrLf
        End If

        If BaziChart.Gender2 = "女" And FourPillarsChart.BranchTenGodFlags(1, 3) And Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、月支是伤官，天干无官杀，主晚婚。或丈夫大自己较大岁数。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And (FourPillarsChart.StemTenGodFlags(0, 1) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(1), BaziChart.PillarNames(6)) Or FourPillarsChart.StemTenGodFlags(1, 1) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(6)) Or FourPillarsChart.StemTenGodFlags(2, 1) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(4)) And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(7), BaziChart.PillarNames(6))) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、正官失令于月支日支，定主晚婚，一般在30岁后才能结婚。" & vbCrLf
        End If


        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally42 > 8 Or StemBranchRules.ElementTally43 > 8) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) <> 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <> 0 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀太旺，有比劫，食伤克官杀，"
            ' The > 8 test picks the positive tail when either tally is strong. The < 8 test below
            ' picks the negative tail only when both tallies are weak.
            If StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8 Then
                Report = Report & "食伤有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally48 < 8 And StemBranchRules.ElementTally45 < 8 Then
                Report = Report & "食伤无力，丈夫难得发达。" & vbCrLf
            End If
        End If

        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally42 > 8 Or StemBranchRules.ElementTally43 > 8) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <> 0 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀太旺，无比劫，以印星化官杀生扶日主，"
            If StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8 Then
                Report = Report & "印星有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 Then
                Report = Report & "印星无力，丈夫难得发达。" & vbCrLf
            End If
        End If

        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 2 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀太弱，有食伤，以财化食伤而生官杀，"
            If StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8 Then
                Report = Report & "财星有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
                Report = Report & "财星无力，丈夫难得发达。" & vbCrLf
            End If
        End If

        ' This is a single-line note. Every part of it is in the condition, including both
        ' ElementTally46 and ElementTally50 below 8, so it has no tail choice.
        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 2 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 2 And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀轻，印重，以财克印星生官杀为救，财星无力，印重官杀轻，弱杀难生旺印，暗示丈夫官场起伏，奔波大，前程阻碍多。" & vbCrLf
        End If

        If BaziChart.Gender2 = "女" And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 2 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 _
                                           And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、官杀轻，比劫重，以财克生官杀对抗比劫星，"
            If StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8 Then
                Report = Report & "财星有力，丈夫可以发达。" & vbCrLf
            End If
            If StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
                Report = Report & "财星无力，本人个性强，独断独行，做事不喜与丈夫商量，夫妻感情差，难得助夫。丈夫也不易发达。" & vbCrLf
            End If
        End If

        ' This rule has no gender test. The month-branch and day-stem combination must match one
        ' of two sets, BranchTally(1) and BranchTally(3) must both be above 22, and BranchTally(4)
        ' + BranchTally(5) must be below 17. For example, 23, 23 and 8 + 8 = 16 pass, while 9 + 8
        ' = 17 fails.
        If ((BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") Or (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸")) And BaZiPatternDeterminer.BranchTally(1) > 22 And BaZiPatternDeterminer.BranchTally(3) > 22 And (BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(5)) < 17 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、八字金水旺，为人聪明，头脑清楚，性需求旺。" & vbCrLf
        End If
        If ((BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") Or (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁")) And BaZiPatternDeterminer.BranchTally(4) > 22 And BaZiPatternDeterminer.BranchTally(5) > 22 And (BaZiPatternDeterminer.BranchTally(1) + BaZiPatternDeterminer.BranchTally(3)) < 17 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、八字火土旺，为人聪明，头脑清楚，性需求旺。" & vbCrLf
        End If
        ' This needs one of two branches together with one of two stems, plus three separate
        ' thresholds: BranchTally(3) above 34, BranchTally(2) below 15 and BranchTally(5) below
        ' 10.
        If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And BaZiPatternDeterminer.BranchTally(3) > 34 And BaZiPatternDeterminer.BranchTally(2) < 15 And BaZiPatternDeterminer.BranchTally(5) < 10 Then
            NoteCount = NoteCount + 1
            Report = Report & "　　" & NoteCount & "、八字水泛木浮，为人聪明，头脑清楚，性需求旺。" & vbCrLf
        End If

    End Sub

End Module
