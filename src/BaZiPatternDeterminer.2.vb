Partial Module BaZiPatternDeterminer
    ''' <summary>
    ''' Adds weighted element scores to BranchTally(1) through BranchTally(5) and never touches
    ''' index 0. In these comments "stage n" means TwelveStageCounts(n) and "ten-god n" means
    ''' TenGodCounts(n). Ten-god pairs feed tallies as follows: 7+8 to 1, 1+2 to 2, 9+10 to 3, 3+4
    ''' to 4, and 5+6 to 5. Each block scores each pair with a weight picked from the stage counts,
    ''' then adds a fixed weighted sum of stage counts, then adds relation bonuses. Every step uses
    ''' +=, so the caller must clear BranchTally first. A second call for the same chart adds every
    ''' weight again.
    ''' </summary>
    Public Sub ApplyBranchStats()
        ' Each month block is a separate If rather than ElseIf. All of them compare PillarNames(4)
        ' with different branches, so at most one runs. The eight blocks together cover all twelve
        ' branches, and any other value adds nothing.
        If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
            ' An Integer condition is True whenever it is not zero, so this reads "stage 9 or
            ' stage 10 is present". This test and the Integer-And-Boolean tests below depend on
            ' implicit conversions and do not compile under Option Strict On.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                ' Every tier multiplies its weight by the ten-god 7+8 sum, so a tier that fires on
                ' a chart with neither ten-god 7 nor 8 still adds 0. The stage counts only choose
                ' the weight here. Their own contribution comes from the fixed line further down.
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' The = binds tighter than And, so this reads (stage 2 + stage 11) And ((stage 9 +
            ' stage 10) = 0). True converts to -1, which has all bits set, so the bitwise And
            ' returns the sum unchanged. False converts to 0. The test is therefore true only when
            ' stage 2 or 11 is present and stages 9 and 10 are both absent. Every "sum And (sum) =
            ' 0" test below works the same way.
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                ' Example: stage 11 once, stages 9 and 10 absent and ten-god 7+8 = 3 make the test
                ' value 1 And -1 = 1, so this adds 6 * 3 = 18. If stage 9 were also present, the
                ' comparison would give False, the And would give 0, and only the weight-8 tier
                ' would apply.
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' Third tier: it fires only when both higher groups are empty. With counts that are
            ' not negative, the 8, 6, 4 and 3 tiers are mutually exclusive, and exactly one of
            ' them adds to BranchTally(1).
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                ' Example: stage 8 once with stages 9, 10, 2 and 11 all absent gives 1 And -1 And
                ' -1 = 1, so ten-god 7+8 = 1 adds 4. The And operations group left to right
                ' starting from the sum, so both comparisons must be True for the sum to survive.
                BranchTally(1) += 4 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' Fallback tier: the sum is 0 only when all six counts are 0. Example: ten-god 7+8 = 2
            ' with none of those stages present adds 3 * 2 = 6.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) = 0 Then
                ' This fallback sums the same six stages that the three tests above read, which
                ' keeps the four tiers exhaustive. A stage added to any tier test must also be
                ' added here, or a chart could receive two weights or none.
                BranchTally(1) += 3 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' Fixed part, added whichever tier fired. Example: stage 9 once, stage 11 once and
            ' stage 6 twice give 8 + 4 + 6 = 18. With ten-god 7+8 = 2, the tier above added 16, so
            ' BranchTally(1) grows by 34.
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' For 寅 and 卯 the ten-god 1+2 pair has a flat weight of 14 with no tiers. Stages 3 and
            ' 4 carry the same weight of 14.
            BranchTally(2) += 14 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2)) + 14 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            ' Weights are 11, 8, 6 and 3, chosen by stages 1+12, then 9+10, then 5+2, then none of
            ' them. Only the first group present decides the weight.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' Example: stage 12 once and ten-god 9+10 = 2 add 11 * 2 = 22 here. The fixed line
                ' below then adds 8 more for stage 12, so BranchTally(3) grows by 30 before
                ' relation bonuses.
                BranchTally(3) += 11 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Stage 9 or 10 picks weight 8 only while stages 1 and 12 are both absent. A chart
            ' holding both stage 1 and stage 9 gets 11 from the test above and nothing from this
            ' one.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The left operand is stages 5 and 2 summed, the same pair that the fallback below
            ' checks. Example: stage 2 twice with stages 1, 12, 9 and 10 absent gives 2 And -1 And
            ' -1 = 2, which is not zero, so ten-god 9+10 = 1 adds 6.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BranchTally(3) += 6 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The fallback reads stages 9, 10, 1, 12, 5 and 2, so stages 3, 4, 6, 7, 8 and 11 have
            ' no say in the ten-god 9+10 weight for these months. A chart holding only stage 8
            ' therefore lands here with weight 3.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then
                BranchTally(3) += 3 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Stage 9 shows up here with weight 4 as well as in BranchTally(1) with weight 8, so
            ' one stage count can raise more than one element.
            BranchTally(3) += 8 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' Stages 6+7 present give weight 11. When they are absent the month decides: 寅 keeps
            ' 11 and 卯 drops to 8. For 寅 the weight is therefore always 11.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                ' Example: a 卯 chart with stage 7 once and ten-god 3+4 = 1 adds 11 here and 11
                ' more from the fixed line below, 22 in all.
                BranchTally(4) += 11 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Both operands are Booleans, so this And is logical. The enclosing block admits only
            ' 寅 and 卯, so exactly one of this test and the next fires when stages 6 and 7 are
            ' absent, and neither fires when they are present.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And BaziChart.PillarNames(4) = "寅" Then
                BranchTally(4) += 11 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And BaziChart.PillarNames(4) = "卯" Then
                ' Example: a 卯 chart with no stage 6 or 7 and ten-god 3+4 = 2 adds 16, where the
                ' same chart as 寅 would add 22.
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Example: stage 6 once and stage 8 once give 11 + 4 = 15.
            BranchTally(4) += 11 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' The top tier is triggered by any of stages 6, 7, 8 or 11. Stages 5 or 2 give 6,
            ' stage 3 alone gives 4, and 3 applies when none of those seven stages is present.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) Then
                ' The first operand is the sum of stages 6, 7, 8 and 11, so any one of them
                ' selects weight 8. Example: stage 11 once and ten-god 5+6 = 2 add 16.
                BranchTally(5) += 8 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The And keeps the stage 5 + stage 2 sum only when the four top-tier stages are all
            ' absent. Example: stage 5 once and ten-god 5+6 = 1 add 6, and the fixed line below
            ' adds another 6 for stage 5.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) And ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(5) += 6 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Stage 3 is a single count rather than a pair, but it is used the same way: any
            ' non-zero value survives the two And operations only when both comparisons are True.
            ' Stage 9 never selects a tier here, even though the fixed line gives it a weight.
            If FourPillarsChart.TwelveStageCounts(3) And ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 And (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then
                BranchTally(5) += 4 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The seven stages summed here are exactly the ones the three tests above read. For
            ' counts that are not negative, this keeps the four tiers mutually exclusive and
            ' exhaustive.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) = 0 Then
                BranchTally(5) += 3 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Stages 3 and 9 each add 3 to BranchTally(5) on top of their weights in other
            ' tallies.
            BranchTally(5) += 8 * (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + 6 * ((FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' Relation bonuses. The flag index does not follow tally order: index 0 goes to tally
            ' 1, index 1 to tally 3, index 2 to tally 2 and index 3 to tally 4. SecondElementFlags
            ' and ThirdElementFlags use the same map. A set flag adds 10, 11 or 5 in the smaller
            ' set, or 15, 16 or 7 in the larger set. Each month block chooses which indexes get
            ' the larger set; for 寅 and 卯 those are indexes 2 and 3.
            If PillarRelations.FirstElementFlags(0) Then
                ' Relation flags are read directly as conditions and do not depend on any count. A
                ' set flag therefore adds its fixed amount even to a tally whose ten-god and stage
                ' counts are all 0. Example: all three flag arrays set at index 0 give tally 1 10
                ' + 11 + 5 = 26.
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 10
            End If
            If PillarRelations.FirstElementFlags(2) Then
                ' Index 2 is one of the two larger-set indexes for these months. With all three
                ' arrays set at index 2, tally 2 gains 15 + 16 + 7 = 38, against 26 for a
                ' smaller-set index.
                BranchTally(2) += 15
            End If
            If PillarRelations.FirstElementFlags(3) Then
                ' Example: FirstElementFlags(3) and ThirdElementFlags(3) set with
                ' SecondElementFlags(3) clear give tally 4 15 + 7 = 22.
                BranchTally(4) += 15
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 11
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 16
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 16
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 5
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 7
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 7
            End If
            ' BranchResultFlags has five entries, mapped 0 to tally 5, 1 to tally 1, 2 to tally 3,
            ' 3 to tally 2 and 4 to tally 4. Each adds 2 or 4 depending on the month. For 寅 and 卯
            ' only indexes 3 and 4 add 4.
            If PillarRelations.BranchResultFlags(0) Then
                ' BranchResultFlags(0) is the only relation input that reaches BranchTally(5) in
                ' any month block. The three element flag arrays are read only at indexes 0 to 3,
                ' and none of those maps to tally 5.
                BranchTally(5) += 2
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 2
            End If
            If PillarRelations.BranchResultFlags(3) Then
                ' For 寅 and 卯, a chart with every BranchResultFlags entry set gains 2 + 2 + 2 + 4
                ' + 4 = 14 across the five tallies.
                BranchTally(2) += 4
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 4
            End If
        End If
        ' For 辰, ten-god 7+8 has only three weights (8, 6 and 4), and stages 5+8 play no part in
        ' choosing them.
        If BaziChart.PillarNames(4) = "辰" Then
            ' Example: stage 10 once and ten-god 7+8 = 1 add 8 here, and the fixed line below adds
            ' 8 for stage 10, 16 in all.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' The fallback needs only stages 9, 10, 2 and 11 to be absent. Example: a chart with
            ' no stages at all and ten-god 7+8 = 1 adds 4 here, where the 寅 and 卯 block would add
            ' 3. A chart with only stage 5 gets 4 in both blocks.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(1) += 4 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' The tally 1 fixed part is the same in every month block except 申 and 酉. Those two
            ' fold stages 9+10 into the ten-god factor at weight 14.
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' The two If blocks here are complementary, and each repeats the 4 * (stages 5, 8, 12)
            ' term, so that term is added exactly once either way. Example: ten-god 1+2 = 2,
            ' stages 3+4 = 1 and stages 5+8+12 = 1 give 22 + 11 + 4 = 37. With stages 3+4 = 0 the
            ' same chart gives 16 + 4 = 20.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                ' Here weight 11 covers ten-god 1+2 and stages 3+4 alike. The 4 * (stages 5, 8,
                ' 12) term is carried inside each branch rather than on its own line.
                BranchTally(2) += 11 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2)) + 11 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                ' Example: ten-god 1+2 = 1, stages 3 and 4 absent and stage 12 once give 8 + 4 =
                ' 12. Stage 12 also counts toward BranchTally(3) through the stages 1+12 terms
                ' below, so one count feeds two tallies.
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            End If
            ' Weights are 11, 8 and 4, chosen by stages 1+12, then 9+10, then neither.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' Example: stage 1 once and ten-god 9+10 = 1 add 11 here, and the fixed line adds
                ' 8, 19 in all.
                BranchTally(3) += 11 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The sum of stages 9, 10, 1 and 12 is formed before the comparison, so stages 2 and 5
            ' never choose the weight for 辰. A chart with only stage 2 gets weight 4, and the
            ' fixed line adds 4 more for the stage itself.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                BranchTally(3) += 4 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The tally 3 fixed part matches the one used for 寅 and 卯.
            BranchTally(3) += 8 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                ' Example: stage 7 once and ten-god 3+4 = 1 add 11 here, then the fixed line adds
                ' another 11, 22 in all.
                BranchTally(4) += 11 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Weight 8 applies when stages 3 or 4 appear without stages 6 or 7. Weight 6 applies
            ' when only stages 8 or 11 appear, and 4 when none of the six appear.
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                ' Example: stage 4 once with stages 6 and 7 absent and ten-god 3+4 = 2 add 16.
                ' Stage 4 adds nothing to the fixed line below, because only stage 3 of that pair
                ' appears there.
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                ' Two Boolean comparisons follow the stage 8 + stage 11 sum, so the sum survives
                ' only when stages 6, 7, 3 and 4 are all absent. Example: stage 8 once with
                ' ten-god 3+4 = 1 adds 6, and the fixed line adds 4 for stage 8.
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                ' The fallback sums all six stages that the tiers above read, so exactly one of
                ' the four weights applies for counts that are not negative.
                BranchTally(4) += 4 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' The tally 4 fixed part matches the one used for 寅 and 卯.
            BranchTally(4) += 11 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' For 辰, ten-god 5+6 has a flat weight of 11, and stages 8, 11, 5 and 2 share that
            ' weight.
            BranchTally(5) += 11 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6)) + 11 * (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' The element flag amounts for 辰 match those for 寅 and 卯, with indexes 2 and 3 taking
            ' the larger set. Among the relation bonuses, only BranchResultFlags(0) differs.
            If PillarRelations.FirstElementFlags(0) Then
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 10
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 15
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 15
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 11
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 16
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 16
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 5
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 7
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 7
            End If
            ' For 辰, BranchResultFlags(0) adds 4, where 寅 and 卯 add 2.
            If PillarRelations.BranchResultFlags(0) Then
                BranchTally(5) += 4
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 2
            End If
            If PillarRelations.BranchResultFlags(3) Then
                ' For 辰, every BranchResultFlags entry set gives 4 + 2 + 2 + 4 + 4 = 16 in total.
                BranchTally(2) += 4
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 4
            End If
        End If
        ' 巳 and 午 share one block, and nothing inside it tests which of the two is present.
        If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
            ' The tally 1 tiers and fixed part in this block repeat the 寅 and 卯 ones test for test
            ' and weight for weight.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(1) += 4 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) = 0 Then
                BranchTally(1) += 3 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' Weights are 11, 8, 4 and 3, chosen by stages 3+4, then 1+12, then any of stages 5, 8
            ' or 2, then none.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                ' Example: stage 3 once and ten-god 1+2 = 2 add 22 here, and the fixed line below
                ' adds 8 for stage 3, 30 in all.
                BranchTally(2) += 11 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                ' Stage 1 or 12 picks weight 8 only when stages 3 and 4 are both absent. Stage 12
                ' also appears in the fixed line at weight 4, so stage 12 once with ten-god 1+2 =
                ' 1 gives 8 + 4 = 12.
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' The additions are done before And is applied, so the first operand is stages 5, 8
            ' and 2 summed together.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                ' Example: stage 2 once, stages 3, 4, 1 and 12 absent, and ten-god 1+2 = 1 give 1
                ' And -1 And -1 = 1, so this adds 4. Stage 2 adds nothing to the fixed line below.
                BranchTally(2) += 4 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(2) = 0 Then
                ' The fallback reads stages 3, 4, 1, 12, 5, 8 and 2, the same seven that the tests
                ' above use, so exactly one of the four weights applies.
                BranchTally(2) += 3 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Example: stage 4 once and stage 5 once give 8 + 4 = 12.
            BranchTally(2) += 8 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' The ten-god 9+10 tiers use the same stage tests as 寅 and 卯 but lower weights: 8,
                ' 6, 4 and 3 instead of 11, 8, 6 and 3.
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 6 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                ' Example: stage 2 once, stages 1, 12, 9 and 10 absent, and ten-god 9+10 = 1 add
                ' 4. Stage 2 also adds 4 through the fixed line.
                BranchTally(3) += 4 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then
                BranchTally(3) += 3 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Stages 1+12 weigh 6 here, against 8 in the 寅 and 卯 block.
            BranchTally(3) += 6 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' A flat weight of 14 covers ten-god 3+4 and stages 6+7 in one factor. Example:
            ' ten-god 3+4 = 1, stages 6+7 = 1 and stages 3+8+11 = 2 give 28 + 8 = 36.
            BranchTally(4) += 14 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' Weight 14 applies with stages 8 or 11 present, and 11 otherwise. The two tests are
            ' complementary.
            If FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) Then
                ' Example: stage 11 once and ten-god 5+6 = 2 add 28 here, and the fixed line adds
                ' 14 for stage 11, 42 in all.
                BranchTally(5) += 14 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            If ((FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0) Then
                ' The parentheses wrap the whole comparison, so this is a plain Boolean test and
                ' the exact complement of the one above.
                BranchTally(5) += 11 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Example: stage 8 once, stage 2 once and stage 3 once give 14 + 11 + 3 = 28.
            BranchTally(5) += 14 * (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + 11 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' For 巳 and 午 only index 3 (tally 4) gets the larger bonus set. Index 2 (tally 2) gets
            ' the smaller set, unlike in the 寅 and 卯 block.
            If PillarRelations.FirstElementFlags(0) Then
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 10
            End If
            If PillarRelations.FirstElementFlags(2) Then
                ' Index 2 takes the smaller set for these months, so all three flag arrays set at
                ' index 2 give tally 2 only 10 + 11 + 5 = 26.
                BranchTally(2) += 10
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 15
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 11
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 11
            End If
            If PillarRelations.SecondElementFlags(3) Then
                ' Index 3 keeps the larger set: all three arrays set at index 3 give tally 4 15 +
                ' 16 + 7 = 38.
                BranchTally(4) += 16
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 5
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 5
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 7
            End If
            ' For 巳 and 午, BranchResultFlags entries 0 and 4 add 4, and entries 1, 2 and 3 add 2.
            If PillarRelations.BranchResultFlags(0) Then
                BranchTally(5) += 4
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 2
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 2
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 4
            End If
        End If
        ' For 未 the top weight for ten-god 7+8 is 11, while most months use 8. The tiers are 11, 6
        ' and 4.
        If BaziChart.PillarNames(4) = "未" Then
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                ' Example: stage 9 once and ten-god 7+8 = 1 add 11 here, and the fixed line adds 8
                ' for stage 9, 19 in all. The same chart in 寅 gets 16.
                BranchTally(1) += 11 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' As in the 辰 block, the fallback reads only stages 9, 10, 2 and 11, so stages 5 and 8
            ' do not select a weight for 未.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                BranchTally(1) += 4 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' As in the 辰 block, both complementary If blocks carry the 4 * stage term, so it is
            ' added once either way. Example: ten-god 1+2 = 1, stages 3+4 = 2 and stages 5+8+12 =
            ' 0 give 8 + 16 = 24. With stages 3+4 = 0 the same chart gives 4.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                ' Compared with 辰, both weights in this branch drop from 11 to 8, and the
                ' complementary branch below uses 4 in place of 8.
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2)) + 8 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                BranchTally(2) += 4 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            End If
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' The ten-god 9+10 tiers here are 8, 6, 4 and 3, with the same stage tests as 巳
                ' and 午.
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Stages 10 and 9 are written in the opposite order, which does not change the sum.
            If (FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(9)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 6 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Example: stage 5 once, stages 9, 10, 1 and 12 absent, and ten-god 9+10 = 2 add 8
            ' here, plus 4 for stage 5 in the fixed line.
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) And (FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(9)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 4 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The fallback reads stages 9, 10, 1, 12, 2 and 5, matching the three tests above.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) = 0 Then
                BranchTally(3) += 3 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            BranchTally(3) += 8 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                ' Example: stage 6 once and ten-god 3+4 = 1 add 11 here, then 11 more from the
                ' fixed line.
                BranchTally(4) += 11 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' The sum is formed before And, so this means "stage 3 or 4 present and stages 6 and 7
            ' both absent".
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Stages 8 and 11 play no part in choosing the tally 4 weight for 未. A chart with only
            ' stage 8 falls through to weight 6, though the fixed line still adds 4 for it.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            BranchTally(4) += 11 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' Ten-god 5+6 has a flat weight of 14 with no tiers.
            BranchTally(5) += 14 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6)) + 11 * (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + 8 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' The element flag and BranchResultFlags amounts for 未 are the same as for 巳 and 午.
            ' Only index 3 takes the larger set, and BranchResultFlags entries 0 and 4 add 4.
            If PillarRelations.FirstElementFlags(0) Then
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 10
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 10
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 15
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 11
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 11
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 16
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 5
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 5
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 7
            End If
            If PillarRelations.BranchResultFlags(0) Then
                BranchTally(5) += 4
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 2
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 2
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 4
            End If
        End If
        ' 申 and 酉 share every weight in this block except the ten-god 9+10 fallback, which
        ' compares PillarNames(4) again to tell them apart.
        If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
            ' For 申 and 酉 a flat weight of 14 covers ten-god 7+8 and stages 9+10 in one factor.
            ' Example: ten-god 7+8 = 1, stage 9 once and stage 6 once give 28 + 3 = 31.
            BranchTally(1) += 14 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) + FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' Weights 8, 6, 4 and 3 are chosen by stages 3+4, then 1+12, then 5+8, then none. Each
            ' later test repeats the earlier groups as = 0 comparisons so that the tiers stay
            ' exclusive.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                ' Example: stage 1 once with stages 3 and 4 absent and ten-god 1+2 = 2 add 12.
                BranchTally(2) += 6 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                ' Example: stage 8 once with stages 3, 4, 1 and 12 absent and ten-god 1+2 = 1 add
                ' 4, and the fixed line adds 4 for stage 8.
                BranchTally(2) += 4 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Each "= 0" here is already a Boolean, so this And is purely logical. For counts that
            ' are not negative it means the same as a single sum equal to 0.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(2) += 3 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Stages 3+4 weigh only 6 in the tally 2 fixed part for these months. Example: stage 3
            ' once and stage 12 once give 6 + 4 = 10.
            BranchTally(2) += 6 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            ' Weight 14 applies with stages 1 or 12 present. Otherwise 申 gets 11 and 酉 gets 8.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' Example: stage 12 once, no other stages and ten-god 9+10 = 1 give 14 here and 14
                ' from the fixed line, 28 in all.
                BranchTally(3) += 14 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Both operands are Boolean, so this And is logical. A 申 chart with stages 1 and 12
            ' absent and ten-god 9+10 = 2 adds 22, and the next test then fails because the month
            ' is not 酉.
            If ((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0) And BaziChart.PillarNames(4) = "申" Then
                BranchTally(3) += 11 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If ((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0) And BaziChart.PillarNames(4) = "酉" Then
                ' The same chart as 酉 adds 8 * 2 = 16.
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            BranchTally(3) += 14 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' Tally 4 weights for these months are 8, 6, 4 and 3, chosen by stages 6+7, then 3+4,
            ' then 8+11, then none.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Example: stage 11 once with stages 6, 7, 3 and 4 absent and ten-god 3+4 = 1 add 4,
            ' and the fixed line adds 4 for stage 11.
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 4 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' The fallback is written as three Boolean comparisons joined by logical And. It
            ' covers the same six stages as the tests above.
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 3 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Stages 6+7 weigh 8 here, below the 11 used by 寅, 卯, 辰, 未 and 戌.
            BranchTally(4) += 8 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' Only three weights apply here: 8, 6 and 3. Stage 3 does not select a tier, unlike
            ' the 寅 and 卯 block.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) Then
                BranchTally(5) += 8 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) And ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(5) += 6 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The fallback sums stages 6, 7, 2, 11, 5 and 8 but not stage 3. A chart whose only
            ' stage is 3 therefore gets weight 3 here, where the 寅 and 卯 block would give 4.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) = 0 Then
                BranchTally(5) += 3 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Stages 8, 11, 5 and 2 share weight 8 in this fixed part. Example: stage 2 once and
            ' stage 9 once give 8 + 3 = 11.
            BranchTally(5) += 8 * ((FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' For 申 and 酉, indexes 0 and 1 (tallies 1 and 3) get the larger bonus set and indexes
            ' 2 and 3 the smaller. BranchResultFlags indexes 1 and 2 add 4.
            If PillarRelations.FirstElementFlags(0) Then
                ' Example: all three flag arrays set at index 0 give tally 1 15 + 16 + 7 = 38. At
                ' index 2 they give tally 2 only 10 + 11 + 5 = 26.
                BranchTally(1) += 15
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 15
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 10
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 10
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 16
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 16
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 11
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 11
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 7
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 7
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 5
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 5
            End If
            If PillarRelations.BranchResultFlags(0) Then
                ' Entry 0 adds 2 here, as it does for 寅, 卯, 亥 and 子.
                BranchTally(5) += 2
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 4
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 4
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 2
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 2
            End If
        End If
        ' For 戌, ten-god 7+8 has only two weights: 8 with stages 9 or 10, and 6 otherwise.
        If BaziChart.PillarNames(4) = "戌" Then
            ' Example: stage 10 once and ten-god 7+8 = 2 add 16 here, and the fixed line adds 8.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' This parses as (stage 9 + stage 10) = 0 because + binds tighter than =. It is the
            ' exact complement of the test above, so one of the two weights always applies.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' The tally 2 tiers for 戌 use the same tests and weights (8, 6, 4 and 3) as 申 and 酉.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(2) += 6 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(2) += 4 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Three Boolean comparisons are joined by logical And, so the test is true only when
            ' stages 5, 8, 3, 4, 1 and 12 are all absent.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(2) += 3 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Stages 3+4 weigh 8 here, against 6 for 申 and 酉. Example: stage 4 once and stage 5
            ' once give 8 + 4 = 12.
            BranchTally(2) += 8 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            ' The tally 3 weights for 戌 are 8, 6, 4 and 3, with the same stage tests as 未.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(9)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 6 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) And (FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(9)) = 0 And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 4 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The six stages are summed inside one pair of parentheses before the comparison, and
            ' they match the groups tested above.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) = 0 Then
                BranchTally(3) += 3 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            BranchTally(3) += 8 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' The tally 4 tiers for 戌 match those for 未: 11, 8 and 6, with stages 8 and 11 taking
            ' no part in the choice.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                BranchTally(4) += 11 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            BranchTally(4) += 11 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' Ten-god 5+6 has a flat weight of 14. Stages 8, 11, 5 and 2 all weigh 11.
            BranchTally(5) += 14 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6)) + 11 * (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + 11 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' For 戌 only index 0 (tally 1) gets the larger bonus set. BranchResultFlags indexes 0
            ' and 1 add 4.
            If PillarRelations.FirstElementFlags(0) Then
                ' Example: FirstElementFlags(0) and BranchResultFlags(1) both set give tally 1 15
                ' + 4 = 19.
                BranchTally(1) += 15
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 10
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 10
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 10
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 16
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 11
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 11
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 11
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 7
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 5
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 5
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 5
            End If
            If PillarRelations.BranchResultFlags(0) Then
                ' For 戌, all five BranchResultFlags set give 4 + 4 + 2 + 2 + 2 = 14.
                BranchTally(5) += 4
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 4
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 2
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 2
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 2
            End If
        End If
        ' 亥 and 子 share every weight in this block except the ten-god 1+2 fallback, which compares
        ' PillarNames(4) again to tell them apart.
        If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
            ' The tally 1 weights and tests match those for 寅 and 卯. Only the fallback is written
            ' as three Boolean comparisons instead of one sum.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(1) += 4 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' This is a logical And of three comparisons, true only when stages 5, 8, 9, 10, 2 and
            ' 11 are all absent.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8)) = 0 And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(1) += 3 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' Weight 14 applies with stages 3 or 4 present. Otherwise 亥 gets 11 and 子 gets 8.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                ' Example: stage 3 once and ten-god 1+2 = 1 add 14 here and 11 from the fixed
                ' line, 25 in all.
                BranchTally(2) += 14 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' A 亥 chart with stages 3 and 4 absent and ten-god 1+2 = 2 adds 22. A 子 chart with the
            ' same counts adds 16 through the next test.
            If ((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0) And BaziChart.PillarNames(4) = "亥" Then
                BranchTally(2) += 11 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If ((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0) And BaziChart.PillarNames(4) = "子" Then
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Stages 3+4 weigh 11 in this fixed part. Example: stage 4 once and stage 8 once give
            ' 11 + 4 = 15.
            BranchTally(2) += 11 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            ' Stages 1+12 and ten-god 9+10 share a flat weight of 14 in one factor, with no tiers.
            BranchTally(3) += 14 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' The tally 4 tiers and fixed part for 亥 and 子 repeat the 申 and 酉 ones: 8, 6, 4 and 3,
            ' with the same tests.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 4 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 3 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            BranchTally(4) += 8 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' These tiers are not ordered by size. Stages 6 or 7 give weight 6 and take precedence
            ' over stages 8 or 11. Stages 8 or 11 give the larger weight 8 only when stages 6 and
            ' 7 are both absent.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                ' Example: stage 6 once and stage 8 once with ten-god 5+6 = 1 pick weight 6 here,
                ' even though stage 8 alone would pick 8.
                BranchTally(5) += 6 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The Boolean on the left becomes -1 or 0, so the bitwise And keeps the stage 8 + 11
            ' sum only when stages 6 and 7 are both absent.
            If ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0) And (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) Then
                BranchTally(5) += 8 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Example: stage 5 once, stages 6, 7, 8 and 11 absent, and ten-god 5+6 = 2 add 8, and
            ' the fixed line adds 8 for stage 5.
            If (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) And ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(5) += 4 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The fallback sums the same six stages that the three tests above read, so exactly
            ' one of the four weights applies.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) = 0 Then
                BranchTally(5) += 3 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Stages 8, 11, 5 and 2 share weight 8 here, while stages 6 and 7 weigh only 4 in this
            ' fixed part even though they top the tier order above.
            BranchTally(5) += 8 * ((FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' For 亥 and 子, indexes 1 and 2 (tallies 3 and 2) get the larger bonus set.
            ' BranchResultFlags indexes 2 and 3 add 4.
            If PillarRelations.FirstElementFlags(0) Then
                ' Example: all three flag arrays set at index 1 give tally 3 15 + 16 + 7 = 38,
                ' while index 0 gives tally 1 only 10 + 11 + 5 = 26.
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 15
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 15
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 10
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 16
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 16
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 11
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 7
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 7
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 5
            End If
            If PillarRelations.BranchResultFlags(0) Then
                BranchTally(5) += 2
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                ' For 亥 and 子, all five BranchResultFlags set give 2 + 2 + 4 + 4 + 2 = 14.
                BranchTally(3) += 4
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 4
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 2
            End If
        End If
        ' The ten-god 7+8 weight for 丑 is 8 or 6, chosen by the same two complementary tests as
        ' for 戌.
        If BaziChart.PillarNames(4) = "丑" Then
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) Then
                BranchTally(1) += 8 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            ' As in the 戌 block, + binds before =, so this is the exact complement of the test
            ' above.
            If FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                BranchTally(1) += 6 * (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8))
            End If
            BranchTally(1) += 8 * (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11)) + 3 * FourPillarsChart.TwelveStageCounts(6)
            ' Weights are 8, 6 and 4, chosen by stages 3+4, then 1+12, then neither.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) Then
                ' Example: stage 3 once and ten-god 1+2 = 1 add 8 here and 8 from the fixed line
                ' below, 16 in all.
                BranchTally(2) += 8 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(2) += 6 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Two Boolean comparisons are joined by logical And, so the test is true only when
            ' stages 1, 12, 3 and 4 are all absent. Stages 5 and 8 never select a weight for 丑.
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(2) += 4 * (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2))
            End If
            ' Stage 12 feeds this line at weight 4 and the tally 3 fixed line at weight 11.
            BranchTally(2) += 8 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) + 4 * (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12))
            ' For 丑 the ten-god 9+10 weights are 14, 8 and 6, chosen by stages 1+12, then 9+10,
            ' then neither.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) Then
                ' Example: stage 1 once and ten-god 9+10 = 1 give 14 here and 11 from the fixed
                ' line below, 25 in all.
                BranchTally(3) += 14 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                BranchTally(3) += 8 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' The sum of stages 9, 10, 1 and 12 is formed before the comparison, so stages 2 and 5
            ' do not choose the tally 3 weight for 丑.
            If (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                BranchTally(3) += 6 * (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10))
            End If
            ' Stages 1+12 weigh 11 in this fixed part, against 8 for 寅, 卯, 辰, 未 and 戌.
            BranchTally(3) += 11 * (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) + 4 * (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(9))
            ' Stages 6+7 and stages 3+4 both give weight 8, so which of them is present makes no
            ' difference. Stages 8 or 11 alone give 6, and 3 applies when none of the six stages
            ' is present.
            If FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                BranchTally(4) += 8 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Example: stage 8 once with stages 6, 7, 3 and 4 absent and ten-god 3+4 = 2 add 12,
            ' and the fixed line adds 4 for stage 8.
            If (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 6 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                BranchTally(4) += 3 * (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4))
            End If
            ' Stages 6+7 weigh 8 in this fixed part, as they do for 申, 酉, 亥 and 子.
            BranchTally(4) += 8 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 4 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11))
            ' Weight 11 applies with stages 8 or 11 present. Otherwise the weight is 8, whether or
            ' not stages 6 or 7 are present, because the two lower tests are complementary and
            ' both add 8.
            If FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) Then
                ' Example: stage 8 once and ten-god 5+6 = 1 add 11 here and 11 from the fixed line
                ' below.
                BranchTally(5) += 11 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' The = binds tighter than And, so this is (stage 6 + stage 7) And ((stage 8 + stage
            ' 11) = 0).
            If ((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) And (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(5) += 8 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Both operands are Boolean, so this And is logical. Together with the test above, it
            ' covers every chart without stages 8 and 11.
            If (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 And (FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BranchTally(5) += 8 * (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6))
            End If
            ' Stages 8, 11, 5 and 2 all weigh 11 here. Example: stage 2 once and stage 7 once give
            ' 11 + 4 = 15.
            BranchTally(5) += 11 * ((FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) + 4 * (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) + 3 * (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9))
            ' For 丑 only index 1 (tally 3) gets the larger bonus set. BranchResultFlags indexes 0
            ' and 2 add 4.
            If PillarRelations.FirstElementFlags(0) Then
                ' Example: all three flag arrays set at index 1 give tally 3 15 + 16 + 7 = 38. The
                ' other indexes give 26 each.
                BranchTally(1) += 10
            End If
            If PillarRelations.FirstElementFlags(1) Then
                BranchTally(3) += 15
            End If
            If PillarRelations.FirstElementFlags(2) Then
                BranchTally(2) += 10
            End If
            If PillarRelations.FirstElementFlags(3) Then
                BranchTally(4) += 10
            End If
            If PillarRelations.SecondElementFlags(0) Then
                BranchTally(1) += 11
            End If
            If PillarRelations.SecondElementFlags(1) Then
                BranchTally(3) += 16
            End If
            If PillarRelations.SecondElementFlags(2) Then
                BranchTally(2) += 11
            End If
            If PillarRelations.SecondElementFlags(3) Then
                BranchTally(4) += 11
            End If
            If PillarRelations.ThirdElementFlags(0) Then
                BranchTally(1) += 5
            End If
            If PillarRelations.ThirdElementFlags(1) Then
                BranchTally(3) += 7
            End If
            If PillarRelations.ThirdElementFlags(2) Then
                BranchTally(2) += 5
            End If
            If PillarRelations.ThirdElementFlags(3) Then
                BranchTally(4) += 5
            End If
            If PillarRelations.BranchResultFlags(0) Then
                ' For 丑, all five BranchResultFlags set give 4 + 2 + 4 + 2 + 2 = 14.
                BranchTally(5) += 4
            End If
            If PillarRelations.BranchResultFlags(1) Then
                BranchTally(1) += 2
            End If
            If PillarRelations.BranchResultFlags(2) Then
                BranchTally(3) += 4
            End If
            If PillarRelations.BranchResultFlags(3) Then
                BranchTally(2) += 2
            End If
            If PillarRelations.BranchResultFlags(4) Then
                BranchTally(4) += 2
            End If
        End If
    End Sub

End Module
