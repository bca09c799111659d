Partial Module BaZiPatternDeterminer
    ''' <summary>
    ''' Maps the pair PillarNames(5), PillarNames(4) to one pattern name. PillarNames(5) is tested
    ''' against the ten stems 甲 to 癸 and PillarNames(4) against the twelve branches, so every one of
    ''' the 120 pairs has its own block. Below, "count N" means FourPillarsChart.TenGodCounts(N);
    ''' only indexes 1 to 10 are ever read. Every returned name ends with the full-width stop "。",
    ''' so a caller comparing the text must include it.
    ''' </summary>
    Public Function DetermineStructure() As String
        ' Stays empty when either value is outside those characters, for example on an unfilled
        ' chart, so callers should treat "" as no pattern found.
        DetermineStructure = ""
        ' These are separate If statements, not ElseIf, but each tests a distinct stem and branch
        ' pair, so at most one outer block runs. Inside a block a later assignment overwrites an
        ' earlier one, so inner order only matters where two tests could both hold. Blocks with a
        ' single assignment, like this one, ignore the counts entirely.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "寅" Then
            ' 甲寅 gives 建禄格 without reading any count. 建禄格 comes from ten pairs, one per stem: 甲寅,
            ' 乙卯, 丙巳, 丁午, 戊巳, 己午, 庚申, 辛酉, 壬亥 and 癸子. Each of those blocks assigns it
            ' unconditionally, so no count can change it or clear it.
            DetermineStructure = "建禄格。"
        End If
        ' 月刃格 is assigned in only three blocks, 甲卯, 庚酉 and 壬子, and always unconditionally. No
        ' count-dependent branch anywhere produces 建禄格 or 月刃格. For every stem, the 卯, 酉 and 子
        ' blocks are single assignments like this one.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "月刃格。"
        End If
        ' Across all ten stems, a 辰 block reads only counts 2, 5 and 10, each block using some
        ' subset of them. Each other branch likewise draws its counts from a fixed set of its own:
        ' 寅 uses 1, 3 and 5; 巳 uses 3, 5 and 7; 午 uses 4 and 6; 未 uses 2, 4 and 6; 申 uses 5, 7 and
        ' 9; 戌 uses 4, 5 and 8; 亥 uses 1 and 9; 丑 uses 6, 8 and 10.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "辰" Then
            ' The Or clause makes this test the exact complement of the next one. It fires unless
            ' count 5 is zero and count 10 is at least 1. Example with counts 5 and 10: (0,0)
            ' gives 偏财格, (0,2) gives 正印格, (1,2) gives 偏财格. Counts are assumed to be zero or more;
            ' a negative count 5 fails both tests and leaves the result empty.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
                (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                ' Count 5 alone decides once it is at least 1, so (3,7) in counts 5 and 10 still
                ' gives 偏财格. Count 10 is read but has no effect in that case.
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' When this test holds, the previous one is false, so this assignment never
                ' overwrites a name set just above. Count 10 matters only while count 5 is zero.
                DetermineStructure = "正印格。"
            End If
        End If
        ' Every 巳 block reads only counts 3, 5 and 7, and the 丙巳 and 戊巳 blocks read none. VB's And
        ' and Or do not short-circuit, so every operand is evaluated and all three indexes are
        ' read even when count 3 alone decides.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "巳" Then
            ' Three-way choice: count 3 outranks count 5, which outranks count 7, and all three
            ' zero falls back to 食神格. Example with counts 3, 5 and 7: (0,0,2) gives 七杀格, (0,1,2)
            ' gives 偏财格, (1,1,2) gives 食神格, (0,0,0) gives 食神格. The three tests exclude each other,
            ' so reordering them changes nothing, but editing one condition without the others can
            ' open a gap or an overlap.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) = 0) Then
                ' A count 3 of 1 or more wins whatever counts 5 and 7 hold: (2,4,4) in counts 3, 5
                ' and 7 gives 食神格.
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) >= 1 Then
                ' Both count 3 and count 5 must be zero here. A single count 5 of 1 moves the
                ' result to the 偏财格 test below.
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' Count 7 is not read by this test, so (0,1,9) in counts 3, 5 and 7 gives 偏财格
                ' however large count 7 is.
                DetermineStructure = "偏财格。"
            End If
        End If
        ' Every 午 block reads only counts 4 and 6, and the 丙午, 丁午, 戊午 and 己午 blocks read neither.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 伤官格. Example: counts 4 and 6 of (0,3) give
            ' 正财格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                ' With (2,5) in counts 4 and 6, count 4 decides and the result is 伤官格. Count 6 is
                ' read but ignored.
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                ' This test is the exact complement of the one above, so for non-negative counts
                ' exactly one of the two assignments runs.
                DetermineStructure = "正财格。"
            End If
        End If
        ' Here the two counts of the 甲午 block take the reverse precedence, and the two names trade
        ' places. With counts 6 and 4, (0,1) gives 伤官格 and (1,1) gives 正财格.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6 outranks count 4; both zero gives 正财格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                ' This branch also covers both counts being zero, so an all-zero count array gives
                ' 正财格 for 甲未.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                ' This is the only way out of 正财格 here: count 6 is zero and count 4 is at least 1.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 申 blocks read only counts 5, 7 and 9. Of the ten stems, only 庚申 reads none of them.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7 outranks count 9, which outranks count 5; all zero gives 七杀格. Example with
            ' counts 7, 9 and 5: (0,1,1) gives 偏印格, because the 偏财格 test needs count 9 to be zero.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(9) = 0) Then
                ' A count 7 of 1 or more decides alone: (1,1,1) in counts 7, 9 and 5 gives 七杀格.
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' The extra count 9 = 0 term keeps this test apart from the 偏印格 test below, so
                ' swapping the last two tests would not change the result.
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                ' Count 5 is not read here, so (0,2,0) in counts 7, 9 and 5 gives 偏印格.
                DetermineStructure = "偏印格。"
            End If
        End If
        ' 甲酉 gives 正官格 without reading any count. All ten 酉 blocks assign a fixed name.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "正官格。"
        End If
        ' 戌 blocks draw only on counts 4, 5 and 8. The two-count 戌 blocks use counts 5 and 8,
        ' counts 5 and 4, or counts 4 and 8.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5 outranks count 4, which outranks count 8; all zero gives 偏财格. Example with
            ' counts 5, 4 and 8: (0,1,1) gives 伤官格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                ' With (1,0,3) in counts 5, 4 and 8, count 5 decides and gives 偏财格 even though
                ' count 8 is nonzero.
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                ' This test needs count 5 and count 4 both zero, so it can never hold at the same
                ' time as the 伤官格 test below.
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                ' Count 8 is not read by this test, so (0,2,5) in counts 5, 4 and 8 gives 伤官格.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 亥 blocks read only counts 1 and 9. 甲亥, 乙亥, 壬亥 and 癸亥 read neither and return a fixed
        ' name.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "亥" Then
            DetermineStructure = "偏印格。"
        End If
        ' 甲子 gives 正印格 without reading any count. Every 子 block is unconditional.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "正印格。"
        End If
        ' 丑 blocks read only counts 6, 8 and 10, and none of the ten 丑 blocks is unconditional, so
        ' a 丑 result always depends on the counts.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6 outranks count 8, which outranks count 10; all zero gives 正财格. Example with
            ' counts 6, 8 and 10: (0,1,1) gives 正官格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
               (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                ' Counts that are all zero give 正财格, and so does a count 6 of 1 or more, whatever
                ' counts 8 and 10 hold.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' Count 8 must be zero here. So (0,1,1) in counts 6, 8 and 10 skips this test and
                ' reaches the 正官格 assignment below.
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                ' Count 10 is not read by this test, so any count 8 of 1 or more with count 6 zero
                ' gives 正官格.
                DetermineStructure = "正官格。"
            End If
        End If
        ' The two tests exclude each other through count 5, but when count 5 and count 3 are both
        ' at least 1, neither runs and the result stays "". With counts 5 and 3: (0,4) gives 伤官格,
        ' (2,0) gives 正财格, and (2,1) gives the empty string.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "寅" Then
            If FourPillarsChart.TenGodCounts(5) >= 1 And FourPillarsChart.TenGodCounts(3) = 0 Then
                ' Count 3 is consulted only here. When count 5 is zero, the next test decides on
                ' its own.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 Then
                ' Once count 5 is zero, count 3 has no effect: (0,9) in counts 5 and 3 still gives
                ' 伤官格.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 乙卯 gives 建禄格 unconditionally, one of the ten 建禄格 pairs.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "建禄格。"
        End If
        ' This block has the same two-count shape as the 甲辰 block but uses the names 正财格 and 偏印格.
        ' Count 2 is not read.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5 outranks count 10; both zero gives 正财格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                ' Count 5 of at least 1 or both counts zero lands here: with counts 5 and 10,
                ' (0,0) and (2,3) both give 正财格.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' Only count 5 zero with count 10 at least 1 reaches this branch: (0,3) gives 偏印格.
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 3, 5 and 7: (0,0,1) gives 正官格, (0,2,1) gives 正财格, and (1,0,0) gives 伤官格.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "巳" Then
            ' Same shape as the 甲巳 block: count 3, then 5, then 7; all zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) >= 1 Then
                ' Count 5 must be zero here. Otherwise the 正财格 test below takes over, whatever
                ' count 7 holds.
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' Count 7 is not read by this test.
                DetermineStructure = "正财格。"
            End If
        End If
        ' Same shape as the 甲午 block with different names. With counts 4 and 6, (0,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 食神格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                ' Reached only when count 4 is zero and count 6 is at least 1.
                DetermineStructure = "偏财格。"
            End If
        End If
        ' Counts 6 and 4 in the reverse order of the 乙午 block. With counts 6 and 4, (0,1) gives
        ' 食神格 and (1,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6 outranks count 4; both zero gives 偏财格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "食神格。"
            End If
        End If
        ' With counts 7, 9 and 5: (0,0,1) gives 正财格, (0,1,1) gives 正印格, and (0,0,0) gives 正官格.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7, then 9, then 5; all zero gives 正官格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(9) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' Count 9 must also be zero, so a nonzero count 9 sends the result to 正印格 below.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' 乙酉 gives 七杀格 unconditionally.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "七杀格。"
        End If
        ' With counts 5, 4 and 8: (0,0,1) gives 七杀格 and (0,1,1) gives 食神格, because the 七杀格 test
        ' needs count 4 to be zero.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5, then 4, then 8; all zero gives 正财格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                ' Count 8 is not read by this test.
                DetermineStructure = "食神格。"
            End If
        End If
        ' 乙亥 gives 正印格 unconditionally, and 乙子 just below gives 偏印格.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "亥" Then
            DetermineStructure = "正印格。"
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "偏印格。"
        End If
        ' With counts 6, 8 and 10: (0,0,1) gives 偏印格 and (0,1,1) gives 七杀格, since count 8 outranks
        ' count 10 here just as in the 甲丑 block.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6, then 8, then 10; all zero gives 偏财格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
               (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' Count 8 must be zero, so a single count 8 of 1 moves the result to 七杀格.
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' With counts 1 and 5, (0,2) gives 食神格 and (1,2) gives 偏印格. Count 3 is not read, though
        ' several other 寅 blocks read it.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1 outranks count 5; both zero gives 偏印格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
               (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' Count 1 must be zero for this test to hold, so it never overwrites 偏印格 from the
                ' test above.
                DetermineStructure = "食神格。"
            End If
        End If
        ' 丙卯 gives 正印格 unconditionally.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "正印格。"
        End If
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5 outranks count 10, which outranks count 2; all zero gives 食神格. Example with
            ' counts 5, 10 and 2: (0,1,1) gives 正官格, because the 正印格 test needs count 10 to be
            ' zero.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                ' With (1,0,4) in counts 5, 10 and 2, count 5 decides and gives 食神格.
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                ' With counts 5, 10 and 2, (0,0,1) reaches this branch and gives 正印格.
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' Count 2 is not read by this test. Any count 10 of 1 or more with count 5 zero
                ' gives 正官格.
                DetermineStructure = "正官格。"
            End If
        End If
        ' 丙巳 gives 建禄格 without reading counts. It and 戊巳 are the only 巳 blocks that read none.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "巳" Then
            DetermineStructure = "建禄格。"
        End If
        ' 丙午 gives 伤官格 unconditionally, although the 甲午 and 乙午 blocks depend on counts 4 and 6.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "午" Then
            DetermineStructure = "伤官格。"
        End If
        ' Count 4 is not read here, though the 甲未 and 乙未 blocks use it. With counts 6 and 2, (0,1)
        ' gives 正印格.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6 outranks count 2; both zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
               (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' With counts 7, 9 and 5: (0,0,1) gives 食神格 and (0,1,1) gives 七杀格.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7, then 9, then 5; all zero gives 偏财格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(9) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' 丙酉 gives 正财格 unconditionally.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "正财格。"
        End If
        ' Count 4 is not read here. With counts 5 and 8, (0,2) gives 正财格.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5 outranks count 8; both zero gives 食神格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 偏印格, while (1,1) gives 七杀格 because count 9 decides.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' 丙子 gives 正官格 unconditionally.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "正官格。"
        End If
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "丑" Then
            ' Unlike the 甲丑 and 乙丑 blocks, count 10 outranks count 8 here: the order is count 6,
            ' then 10, then 8, and all zero gives 伤官格. Example with counts 6, 10 and 8: (0,1,1)
            ' gives 正官格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                ' Counts that are all zero give 伤官格 here, as does any count 6 of 1 or more.
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                ' With counts 6, 10 and 8, (0,0,2) passes this test and gives 正财格. A nonzero count
                ' 10 would fail it.
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' With counts 1 and 5, (0,1) gives 伤官格. Count 3 is not read.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1 outranks count 5; both zero gives 正印格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 丁卯 gives 偏印格 unconditionally.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "偏印格。"
        End If
        ' Same tests as the 丙辰 block with different names. With counts 5, 10 and 2, (0,0,1) gives
        ' 偏印格 and (0,1,1) gives 七杀格.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5, then 10, then 2; all zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
                (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' Count 7 separates the two tests, so they never both hold. When counts 7 and 5 are both
        ' at least 1, neither runs and the result stays "". With counts 7 and 5: (0,3) gives 伤官格,
        ' (1,0) gives 正财格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "巳" Then
            If FourPillarsChart.TenGodCounts(7) >= 1 And FourPillarsChart.TenGodCounts(5) = 0 Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 Then
                ' Whenever count 7 is zero, count 5 has no effect here.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 丁午 gives 建禄格 unconditionally.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "午" Then
            DetermineStructure = "建禄格。"
        End If
        ' With counts 6 and 2, (0,1) gives 偏印格 and (1,1) gives 食神格.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6 outranks count 2; both zero gives 食神格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
               (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 7, 9 and 5: (0,0,1) gives 伤官格 and (0,1,0) gives 正官格.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7, then 9, then 5; all zero gives 正财格. Here the zero clause lists count 9
            ' before count 5, which does not change its meaning.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' 丁酉 gives 偏财格 unconditionally.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "偏财格。"
        End If
        ' With counts 5 and 8, (0,1) gives 偏财格. Count 4 is not read.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5 outranks count 8; both zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 正印格 and (0,0) gives 正官格.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' 丁子 gives 七杀格 unconditionally.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "七杀格。"
        End If
        ' With counts 6, 10 and 8: (0,1,1) gives 七杀格 and (0,0,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6, then 10, then 8, the same order as the 丙丑 block; all zero gives 食神格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' With counts 1 and 3, (0,1) gives 偏印格 and (0,0) gives 七杀格. Count 5 is not read.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1 outranks count 3; both zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' 戊卯 gives 正官格 unconditionally.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "正官格。"
        End If
        ' Count 10 separates the two tests, so they never both hold, but when count 10 is zero and
        ' count 2 is at least 1, neither runs and the result stays "". Count 5 is not read here,
        ' unlike most 辰 blocks. With counts 2 and 10: (0,0) gives 正官格, (5,1) gives 正财格, and (1,0)
        ' gives the empty string.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "辰" Then
            If FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0 Then
                DetermineStructure = "正官格。"
            End If
            ' Count 2 is not read here, so any count 10 of 1 or more gives 正财格.
            If FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 戊巳 gives 建禄格 unconditionally.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "巳" Then
            DetermineStructure = "建禄格。"
        End If
        ' 戊午 gives 正印格 unconditionally.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "午" Then
            DetermineStructure = "正印格。"
        End If
        ' Count 4 separates the two tests. When counts 2 and 4 are both at least 1, neither runs
        ' and the result stays "". Count 6 is not read. With counts 2 and 4: (0,1) gives 正印格,
        ' (3,0) gives 正官格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "未" Then
            If FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 Then
                ' Whenever count 4 is zero, count 2 has no effect.
                DetermineStructure = "正官格。"
            End If
        End If
        ' With counts 7 and 9, (0,1) gives 偏财格. Count 5 is not read.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7 outranks count 9; both zero gives 食神格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' 戊酉 gives 伤官格 unconditionally.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "伤官格。"
        End If
        ' Count 8 separates the two tests. When counts 4 and 8 are both at least 1, neither runs
        ' and the result stays "". Count 5 is not read. With counts 4 and 8: (0,2) gives 伤官格,
        ' (2,0) gives 正印格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "戌" Then
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(8) = 0 Then
                ' Whenever count 8 is zero, count 4 has no effect.
                DetermineStructure = "正印格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 七杀格 and (0,0) gives 偏财格.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 偏财格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' 戊子 gives 正财格 unconditionally.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "正财格。"
        End If
        ' Count 10 separates the two tests. When counts 8 and 10 are both at least 1, neither runs
        ' and the result stays "". Count 6 is not read, though every other 丑 block reads it. With
        ' counts 8 and 10: (0,1) gives 正财格, (1,0) and (0,0) give 伤官格, and (1,1) gives the empty
        ' string.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "丑" Then
            If FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(10) = 0 Then
                ' Whenever count 10 is zero, count 8 has no effect.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' With counts 1 and 3, (0,1) gives 正印格 and (0,0) gives 正官格.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1 outranks count 3; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
               (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' 己卯 gives 七杀格 unconditionally.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "七杀格。"
        End If
        ' Count 2 separates the two tests. When counts 2 and 10 are both at least 1, neither runs
        ' and the result stays "". Count 5 is not read. With counts 2 and 10: (1,0) gives 七杀格,
        ' (0,4) gives 偏财格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "辰" Then
            If FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(2) = 0 Then
                ' Whenever count 2 is zero, count 10 has no effect.
                DetermineStructure = "偏财格。"
            End If
        End If
        ' With counts 3 and 7, (0,1) gives 伤官格 and (0,0) gives 正印格.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "巳" Then
            ' Count 3 outranks count 7; both zero gives 正印格. Count 5 is not consulted here, unlike
            ' the 甲巳 and 乙巳 blocks.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 己午 gives 建禄格 unconditionally.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "午" Then
            DetermineStructure = "建禄格。"
        End If
        ' Count 2 separates the two tests. When counts 2 and 4 are both at least 1, neither runs
        ' and the result stays "". Count 6 is not read. With counts 2 and 4: (1,0) gives 七杀格,
        ' (0,1) gives 偏印格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "未" Then
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(2) = 0 Then
                ' Whenever count 2 is zero, count 4 has no effect.
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 7 and 9, (0,1) gives 正财格 and (0,0) gives 伤官格.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7 outranks count 9; both zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(9) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 己酉 gives 食神格 unconditionally.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "食神格。"
        End If
        ' These are the same tests as the 戊戌 block with different names. When counts 4 and 8 are
        ' both at least 1, neither runs and the result stays "". With counts 4 and 8: (0,1) gives
        ' 食神格, (3,0) gives 偏印格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "戌" Then
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(8) = 0 Then
                ' Whenever count 8 is zero, count 4 has no effect.
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 正官格 and (0,0) gives 正财格.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 正财格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' 己子 gives 偏财格 unconditionally.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "偏财格。"
        End If
        ' The first test matches the one in the 戊丑 block, but the second test here is its exact
        ' complement, so for non-negative counts one of them always runs. With counts 8 and 10:
        ' (0,1) gives 食神格, (0,0) gives 偏财格, and (2,1) gives 偏财格, where the 戊丑 block would leave it
        ' empty.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "丑" Then
            If FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(8) >= 1 Or _
                (FourPillarsChart.TenGodCounts(8) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                ' The complement test comes second here instead of first. Because the two tests
                ' exclude each other, the order of these assignments does not change the result.
                DetermineStructure = "偏财格。"
            End If
        End If
        ' With counts 1, 3 and 5, (0,0,1) gives 偏印格 and (0,0,0) gives 偏财格.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1 outranks count 3, which outranks count 5; all zero gives 偏财格. Example with
            ' counts 1, 3 and 5: (0,1,1) gives 七杀格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' 庚卯 gives 正财格 unconditionally.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "正财格。"
        End If
        ' With counts 5, 10 and 2: (0,0,1) gives 正财格 and (0,1,1) gives 伤官格.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5, then 10, then 2; all zero gives 偏印格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                ' Count 2 is not read by this test.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' With counts 3 and 5, (0,1) gives 偏印格. Count 7 is not read.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "巳" Then
            ' Count 3 outranks count 5; both zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 4 and 6, (0,1) gives 正印格 and (1,1) gives 正官格.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6 outranks count 2, which outranks count 4; all zero gives 正印格. Example with
            ' counts 6, 2 and 4: (0,1,1) gives 正财格, because the 正官格 test needs count 2 to be zero.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                ' With counts 6, 2 and 4, (0,0,1) reaches this branch and gives 正官格.
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 庚申 gives 建禄格 and is the only 申 block that reads no count.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "申" Then
            DetermineStructure = "建禄格。"
        End If
        ' 庚酉 gives 月刃格, one of the three 月刃格 pairs.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "月刃格。"
        End If
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5 outranks count 4; both zero gives 偏印格. Count 8 is not consulted, unlike the
            ' 甲戌 and 乙戌 blocks.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                ' With counts 5 and 4, (0,1) gives 正官格.
                DetermineStructure = "正官格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 偏财格 and (0,0) gives 食神格.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 食神格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' 庚子 gives 伤官格 unconditionally.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "伤官格。"
        End If
        ' Count 8 is not read here. With counts 6 and 10, (0,1) gives 伤官格.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6 outranks count 10; both zero gives 正印格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
        End If
        ' With counts 1, 3 and 5: (0,0,1) gives 正印格 and (0,1,1) gives 正官格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1, then 3, then 5; all zero gives 正财格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' 辛卯 gives 偏财格 unconditionally.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "偏财格。"
        End If
        ' With counts 5, 10 and 2: (0,0,1) gives 偏财格 and (0,1,0) gives 食神格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5, then 10, then 2; all zero gives 正印格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "食神格。"
            End If
        End If
        ' With counts 3 and 5, (0,1) gives 正印格. Count 7 is not read.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "巳" Then
            ' Count 3 outranks count 5; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' With counts 4 and 6, (0,1) gives 偏印格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 6, 2 and 4: (0,0,1) gives 七杀格 and (0,1,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6, then 2, then 4; all zero gives 偏印格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' Count 5 separates the two tests. When counts 5 and 9 are both at least 1, neither runs
        ' and the result stays "". Count 7 is not read, though most 申 blocks use it. With counts 5
        ' and 9: (1,0) gives 偏印格, (0,3) gives 伤官格, and (1,1) gives the empty string.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "申" Then
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 Then
                ' Whenever count 5 is zero, count 9 has no effect.
                DetermineStructure = "伤官格。"
            End If
        End If
        ' 辛酉 gives 建禄格 unconditionally.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "建禄格。"
        End If
        ' With counts 5 and 4, (0,1) gives 七杀格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5 outranks count 4; both zero gives 正印格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' With counts 9 and 1, (0,1) gives 正财格.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "亥" Then
            ' Count 9 outranks count 1; both zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(9) >= 1 Or _
                (FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(1) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 辛子 gives 食神格 unconditionally.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "食神格。"
        End If
        ' With counts 6 and 10, (0,1) gives 食神格. Count 8 is not read.
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6 outranks count 10; both zero gives 偏印格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                    (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(10) >= 1 Then
                DetermineStructure = "食神格。"
            End If
        End If
        ' With counts 1, 3 and 5: (0,0,1) gives 七杀格 and (0,1,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1, then 3, then 5; all zero gives 食神格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "食神格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' 壬卯 gives 伤官格 unconditionally.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "伤官格。"
        End If
        ' With counts 5 and 2, (0,1) gives 伤官格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5 outranks count 2; both zero gives 七杀格. Count 10 is not consulted here.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
                (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
        End If
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "巳" Then
            ' Unlike the 甲巳 block, count 7 outranks count 5: the order is count 3, then 7, then 5,
            ' and all zero gives 偏财格. Example with counts 3, 7 and 5: (0,1,1) gives 偏印格.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                ' With counts 3, 7 and 5, (0,0,1) reaches this branch and gives 七杀格.
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
        End If
        ' With counts 4 and 6, (0,1) gives 正官格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 正财格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' With counts 6, 2 and 4: (0,0,1) gives 正财格 and (0,1,0) gives 伤官格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6, then 2, then 4; all zero gives 正官格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "伤官格。"
            End If
        End If
        ' Count 9 is not read here. With counts 7 and 5, (0,1) gives 七杀格 and (0,0) gives 偏印格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7 outranks count 5; both zero gives 偏印格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' 壬酉 gives 正印格 unconditionally.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "正印格。"
        End If
        ' With counts 5, 4 and 8: (0,0,1) gives 正印格 and (0,1,1) gives 正财格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5, then 4, then 8; all zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
                (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 壬亥 gives 建禄格, and 壬子 just below gives 月刃格. Both are unconditional.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "亥" Then
            DetermineStructure = "建禄格。"
        End If
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "月刃格。"
        End If
        ' Count 10 is not read here. With counts 6 and 8, (0,1) gives 正印格.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6 outranks count 8; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
               (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' With counts 1, 3 and 5: (0,0,1) gives 正官格 and (0,1,0) gives 正财格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "寅" Then
            ' Count 1, then 3, then 5; all zero gives 伤官格.
            If FourPillarsChart.TenGodCounts(1) >= 1 Or _
                (FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "伤官格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(1) = 0 And FourPillarsChart.TenGodCounts(3) >= 1 Then
                DetermineStructure = "正财格。"
            End If
        End If
        ' 癸卯 gives 食神格 unconditionally.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "卯" Then
            DetermineStructure = "食神格。"
        End If
        ' Count 10 is not read here. With counts 5 and 2, (0,1) gives 食神格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "辰" Then
            ' Count 5 outranks count 2; both zero gives 正官格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
               (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "食神格。"
            End If
        End If
        ' With counts 3, 7 and 5: (0,0,1) gives 正官格 and (0,1,1) gives 正印格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "巳" Then
            ' Count 3, then 7, then 5, the same order as the 壬巳 block; all zero gives 正财格.
            If FourPillarsChart.TenGodCounts(3) >= 1 Or _
               (FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(7) = 0) Then
                DetermineStructure = "正财格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(7) >= 1 Then
                DetermineStructure = "正印格。"
            End If
        End If
        ' With counts 4 and 6, (0,1) gives 七杀格 and (0,0) gives 偏财格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "午" Then
            ' Count 4 outranks count 6; both zero gives 偏财格.
            If FourPillarsChart.TenGodCounts(4) >= 1 Or _
                (FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) = 0) Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) >= 1 Then
                DetermineStructure = "七杀格。"
            End If
        End If
        ' With counts 6, 2 and 4: (0,0,1) gives 偏财格 and (0,1,0) gives 食神格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "未" Then
            ' Count 6, then 2, then 4; all zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(2) >= 1 Then
                DetermineStructure = "食神格。"
            End If
        End If
        ' Count 9 is not read here. With counts 7 and 5, (0,1) gives 正官格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "申" Then
            ' Count 7 outranks count 5; both zero gives 正印格.
            If FourPillarsChart.TenGodCounts(7) >= 1 Or _
                (FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) = 0) Then
                DetermineStructure = "正印格。"
            End If
            If FourPillarsChart.TenGodCounts(7) = 0 And FourPillarsChart.TenGodCounts(5) >= 1 Then
                DetermineStructure = "正官格。"
            End If
        End If
        ' 癸酉 gives 偏印格 unconditionally.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "酉" Then
            DetermineStructure = "偏印格。"
        End If
        ' With counts 5, 4 and 8: (0,0,1) gives 偏印格 and (0,1,1) gives 偏财格.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "戌" Then
            ' Count 5, then 4, then 8; all zero gives 正官格.
            If FourPillarsChart.TenGodCounts(5) >= 1 Or _
                (FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "正官格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                DetermineStructure = "偏印格。"
            End If
            If FourPillarsChart.TenGodCounts(5) = 0 And FourPillarsChart.TenGodCounts(4) >= 1 Then
                DetermineStructure = "偏财格。"
            End If
        End If
        ' 癸亥 gives 伤官格, and 癸子 just below gives 建禄格. Both are unconditional.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "亥" Then
            DetermineStructure = "伤官格。"
        End If
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "子" Then
            DetermineStructure = "建禄格。"
        End If
        ' This is the last of the 120 blocks. Every outer test above has been evaluated by now,
        ' and the function returns whatever name was assigned last, or "" if none was.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "丑" Then
            ' Count 6 outranks count 8; both zero gives 七杀格.
            If FourPillarsChart.TenGodCounts(6) >= 1 Or _
                 (FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) = 0) Then
                DetermineStructure = "七杀格。"
            End If
            If FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TenGodCounts(8) >= 1 Then
                ' With counts 6 and 8, (0,1) gives 偏印格 and (0,0) gives 七杀格.
                DetermineStructure = "偏印格。"
            End If
        End If
    End Function
End Module
