''' <summary>
''' Builds a Chinese prose reading of how strong each ten-god category is for a chart whose day stem
''' is 癸. It does this by appending fixed sentences to the shared string
''' BaZiPatternDeterminer.YearLabel. The single method picks one of twelve blocks by the branch
''' passed in and appends that block's opening sentence. It then runs a flat list of independent If
''' tests against two flag arrays and one count array held on FourPillarsChart. Those arrays must
''' already be filled for the current chart before the call. Nothing here resets YearLabel, so the
''' caller decides when the text starts fresh.
''' </summary>
Module MonthStrengthReader
    ''' <summary>
    ''' Both arguments are only read and never assigned, so ByRef leaves the caller's variables as
    ''' they were. The only output is the text appended to YearLabel, so callers read that field
    ''' after the call. Because the method only appends, calling it twice for the same chart without
    ''' clearing YearLabel in between writes the whole reading twice. Any value of 日地支 that matches
    ''' none of the twelve single-character literals below appends nothing at all, not even an
    ''' opening sentence.
    ''' </summary>
    Public Sub AppendMonthReading(ByRef 日天干 As String, ByRef 日地支 As String)
        ' Every other statement is nested under this test, so any day stem other than "癸" makes
        ' the call a no-op. The twelve branch blocks that follow are separate If statements rather
        ' than an ElseIf chain. Because 日地支 can equal only one of the twelve literals, at most one
        ' block runs per call, and the order of the blocks has no effect on the result.
        If 日天干 = "癸" Then
            ' 子 block. Every block has the same shape: an opening sentence, then stem tests for
            ' ten flags, then branch-only tests. For most categories a stem flag appears twice,
            ' once with a "has root" test and once further down with a "no root" twin. Example:
            ' day stem "癸", branch "子", stem flags 1 and 9 set, counts 2, 5, 8 and 11 all zero.
            ' The text appended is the opening sentence, then the 比肩 stem sentence, then the
            ' rootless 正官 sentence. Every rooted test sits above every rootless one, so output
            ' follows source order, not category order.
            If 日地支 = "子" Then
                ' Appended as soon as the branch matches, so it always comes first in this call's
                ' output, before any category sentence. Each sentence in the method already ends
                ' with the full-width stop 。 and no separator is added between appends. The
                ' sentences therefore run together in YearLabel exactly as written in the
                ' literals.
                BaZiPatternDeterminer.YearLabel &= "癸日干生子月，处临官之地，得令而旺。"
                ' VB applies arithmetic first, then comparison, then Not, then And. This test
                ' therefore reads as TenGodInStems(1) is True and Not ((sum of counts 2, 5, 8, 11)
                ' = 0), which means the sum must be non-zero. Example: counts 0, 1, 0, 0 sum to 1,
                ' so the comparison is False and Not turns it True. This rooted sentence is then
                ' appended and its zero-sum twin further down is skipped. A count of 1 at any
                ' single index is enough.
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在子月不得令，冬土喜火。"
                End If
                ' The 七杀 test reuses exactly the same four-index sum as 正官. When stem flags 1 and
                ' 2 are both set and the sum is non-zero, both sentences are appended one after
                ' the other. Only the stem flag distinguishes the two categories; the root data
                ' they test is shared.
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在子月不得令，冬土喜火。"
                End If
                ' 伤官 (flag 3) and 食神 (flag 4) share the sum of counts 3 and 4. Any non-zero value,
                ' even a single 1, selects the rooted wording. When both counts are 0, the choice
                ' moves to the rootless sentences later in the block.
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，地支有强根而旺。"
                End If
                ' In this block the rooted 食神 wording differs from the rooted 伤官 wording only in
                ' saying the stem is not in season but supported (不得令但得生). The test is otherwise
                ' identical to the one above, so the two flags diverge only in text.
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但得生，地支有强根而旺。"
                End If
                ' 正财 and 偏财 test counts 6 and 7, while 正印 and 偏印 below test counts 9 and 10. Each
                ' category's stem sentence depends only on its own pair of counts, never on
                ' another category's. Raising a count for one category therefore cannot change any
                ' other category's stem sentence.
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                ' Same non-zero test shape as the groups above, now on counts 9 plus 10. Example:
                ' count 9 = 0 and count 10 = 1 give a sum of 1, so the rooted 正印 sentence is
                ' appended when flag 7 is set.
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' In the 子 block the 比肩 and 劫财 stem flags have no root test at all, and flags 9
                ' and 10 have no rootless twin here. A set flag always appends this one sentence.
                ' Which pair gets this unconditional treatment depends on the month: 比肩/劫财 in 子
                ' and 亥, 正官/七杀 in 丑 辰 未 戌, 伤官/食神 in 寅 卯, 正财/偏财 in 巳 午, 正印/偏印 in 申 酉.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令而旺。"
                End If
                ' Rootless twin of the first 正官 test. The operands are identical but Not is
                ' absent, so with flag 1 set it fires exactly when the rooted sentence did not.
                ' Example: counts 2, 5, 8 and 11 all 0 give a sum of 0, so this test is True and
                ' the 无力 wording is appended instead. If either twin is edited, the two conditions
                ' must stay complementary, or a chart could get both sentences or neither.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在子月不得令，正官无力。"
                End If
                ' Rootless 七杀 shares the 正官 sum. With flags 1 and 2 both set and a zero sum, both
                ' weak-verdict sentences are appended back to back.
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在子月不得令，七杀无力。"
                End If
                ' For 伤官 and 食神 in 子, the rootless sentences still call the category fairly strong
                ' (还算有力). Unlike the other categories, the no-root wording here is not a weakness
                ' verdict. The only difference from the rooted twin is the missing Not.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，虽地支无强根还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但得生，虽地支无强根还算有力。"
                End If
                ' 财 and 印 rootless twins follow, each the exact negation of its rooted partner on
                ' counts 6 plus 7 and 9 plus 10. Flags 9 and 10 have no twins in this block
                ' because their stem sentences above never look at a count.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令但泄气，且地支无强根，偏印无力。"
                End If
                ' The branch-only tests start here. Each one requires both stem flags of its
                ' category pair to be False. A branch 正官 sentence is therefore suppressed whenever
                ' either 正官 or 七杀 shows in the stems, since the stem sentences above already
                ' covered that category. The branch test uses TenGodInBranches, whose indices 1 to
                ' 10 pair with the same categories as TenGodInStems, judging by the sentence each
                ' index appends.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，子月无力。"
                End If
                ' Gated by the same two stem flags as the 正官 sentence above but reads branch flag
                ' 2. With neither stem flag set and both branch flags 1 and 2 set, both branch
                ' sentences appear.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，子月无力。"
                End If
                ' The branch 伤官 and 食神 sentences name specific branches, 寅 for flag 3 and 卯 for
                ' flag 4. The two flags are tested independently, so both sentences can be
                ' appended in one call when both are set.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，子月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，子月有力。"
                End If
                ' Both 财 branch sentences here give a weak verdict, whichever of flags 5 or 6 is
                ' set; the 偏财 text adds 受冲克. They are gated only by stem flags 5 and 6 being False
                ' and never look at a count.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财受冲克无力。"
                End If
                ' 印 branch sentences test flags 7 and 8 behind stem flags 7 and 8, and both report
                ' weakness in this month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，子月无力。"
                End If
                ' This 比肩 sentence tests TwelveStageCounts(1) >= 2 instead of the
                ' TenGodInBranches(9) check the other months use. Every month block has exactly
                ' one branch sentence that swaps its flag test for a count threshold of 2. That
                ' threshold always includes the month's own place in the order 子 丑 寅 卯 辰 巳 午 未 申 酉
                ' 戌 亥 (子 1, 寅 3, 亥 12). Example: count 1 = 1 fails, count 1 = 2 passes.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，得令而旺。"
                End If
                ' Unlike the 比肩 sentence above, 劫财 still uses the plain branch flag 10. Both
                ' sentences are gated on the same pair of stem flags, so when neither 比肩 nor 劫财 is
                ' in the stems, both can be appended.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，得令而旺。"
                End If
            End If
            ' 丑 block, reached only when 日地支 is "丑". Here 正官 and 七杀 become the unconditional stem
            ' pair. 比肩 and 劫财 gain a root test on counts 1 plus 12 and a rootless twin each. The
            ' rooted and rootless texts for 劫财 call the stem not in season, while those for 比肩
            ' call it in season.
            If 日地支 = "丑" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生丑月，处冠带之地，得令且得水之余气。"
                ' With no count in the test, each set flag 1 or 2 yields exactly one sentence
                ' here, and neither flag has a rootless twin later in this block.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在丑月不得令，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在丑月不得令，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但有气，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The rooted 印 wording in 丑 mentions the month's 金库. The test itself is the
                    ' same non-zero check on counts 9 plus 10 used in 子, so only the text differs
                    ' between the two months.
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，临月支金库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，临月支金库，地支有强根而旺。"
                End If
                ' The 比肩/劫财 root sum uses counts 1 and 12. Example: count 1 = 0 and count 12 = 2
                ' give 2, and Not (2 = 0) is True, so the rooted wording is used. With both counts
                ' at 0, the rootless twins at the end of the stem section fire instead.
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，地支有强根而旺。"
                End If
                ' The rootless half of the stem pairs in 丑 starts here and covers flags 3 to 10.
                ' Flags 1 and 2 have none, because they were handled unconditionally above.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令但得生，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但得生，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                ' Rootless 比肩 and 劫财 are new in this block compared with 子. Each fires only when
                ' counts 1 and 12 are both 0 and its own stem flag is set.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，地支无强根，劫财无力。"
                End If
                ' The 正官 branch sentence still uses TenGodInBranches(1), while the 七杀 sentence
                ' below uses a count threshold. The two branch sentences in this block are
                ' therefore decided by different data.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，丑月不太旺。"
                End If
                ' The sum of counts 2 and 8 must reach 2, and TenGodInBranches(2) is not read in
                ' this month. Example: counts 1 and 1 give 2, so the sentence is appended; counts
                ' 1 and 0 give 1, so it is not.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，丑月不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，丑月还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，丑月还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，丑月无力。"
                End If
                ' In 丑 the 比肩 branch sentence goes back to TenGodInBranches(9). The count-1
                ' threshold seen in 子 applies only in that month.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，丑月有力。"
                End If
            End If
            ' 寅 block. 伤官 and 食神 are the unconditional stem pair here, so flags 3 and 4 have
            ' neither a root test nor a rootless twin. Every other category keeps its rooted and
            ' rootless pair. The 正官/七杀 root sum is again counts 2, 5, 8 and 11.
            If 日地支 = "寅" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生寅月，处沐浴之地，得令但不得力，伤官临旺地。"
                ' Same four-index sum as in 子, but in 寅 the 正官 text says in season while the 七杀
                ' text says not in season. The two flags therefore produce different verdicts from
                ' the same root data.
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在寅月得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在寅月不得令，地支有强根也不太旺。"
                End If
                ' Unconditional: a set flag 3 appends this sentence whatever counts 3 and 4 hold,
                ' and the same goes for flag 4 just below.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                ' The rooted 比肩/劫财 test uses counts 1 plus 12, as in 丑. The text here says the
                ' stem helps but the reading is not very strong (不太旺).
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令但泄气，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless twins for 寅 start here and cover flags 1, 2 and 5 to 10. Flags 3
                ' and 4 are skipped because their sentences never depend on a root in this month.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在寅月得令，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在寅月不得令，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' The rootless 偏财 text in 寅 says 有力, while the rootless 正财 text just above
                    ' says 无力. A missing root therefore does not give the same verdict for flags 5
                    ' and 6.
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，得令但泄气，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only section for 寅. The 官杀 sentences use their flags, and both report
                ' weakness for this month.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，寅月无力。"
                End If
                ' A threshold replaces TenGodInBranches(3) in this month: count 3 must be 2 or
                ' more. Example: count 3 = 1 appends nothing, while count 3 = 2 appends the 寅木伤官
                ' sentence. The 卯 sentence below keeps its flag test.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，得令有力。"
                End If
                ' In 寅 both 财 branch sentences report strength, the reverse of 子. The verdict
                ' therefore depends on the month block, not on the flag alone.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，寅月化火有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，寅月无力。"
                End If
            End If
            ' The 卯 block mirrors 寅 test for test, including the unconditional 伤官/食神 stem pair.
            ' The differences are the sentence text and which branch sentence uses a count
            ' threshold: count 4 here instead of count 3.
            If 日地支 = "卯" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生卯月，处长生之地，得令但不得力，食神临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在卯月得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在卯月不得令，地支有强根也不旺。"
                End If
                ' As in 寅, set flags 3 and 4 always append, with no root test and no twin below.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令但泄气，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' Rootless twins again; as in 寅, there are none for flags 3 and 4.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在卯月得令，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在卯月不得令，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，得令但泄气，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，卯月无力。"
                End If
                ' The 寅 branch sentence uses its flag here because the count threshold has moved
                ' to the 卯 sentence below.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，得令有力。"
                End If
                ' Example: count 4 = 3 passes and count 4 = 1 does not. TenGodInBranches(4) is not
                ' read anywhere in this block.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，卯月无力。"
                End If
            End If
            ' 辰 block. 正官 and 七杀 are the unconditional stem pair again. The other four categories
            ' use rooted and rootless pairs with the usual sums: 3 plus 4, 6 plus 7, 9 plus 10,
            ' and 1 plus 12.
            If 日地支 = "辰" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生辰月，处养地，不得令，正官临旺地。"
                ' The text mentions a strong root (有强根), but no count is read for flag 1 or 2 in
                ' this block; the sentence is fixed.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令，虽地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，地支有强根也不太旺。"
                End If
                ' The rooted 比肩/劫财 wording in 辰 refers to the month's 水库. The test is still just a
                ' non-zero check on counts 1 and 12.
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，临月令水库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，临月令水库，地支有强根而旺。"
                End If
                ' Rootless twins begin here; none exist for flags 1 and 2 in this block.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                ' A count threshold on 5 plus 11 replaces TenGodInBranches(1) in this month.
                ' Example: count 5 = 1 and count 11 = 1 sum to 2, so the sentence is appended;
                ' count 5 = 1 alone is not enough. The 七杀 sentence below keeps its flag test.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，辰月有力。"
                End If
                ' 七杀 uses its branch flag in 辰. This is the reverse of 丑, where 七杀 used the count
                ' threshold and 正官 used the flag.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，辰月有力。"
                End If
                ' In 辰 both 财 branch sentences report weakness, while the 伤官/食神 ones above report
                ' strength.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，辰月无力。"
                End If
            End If
            ' 巳 block. 正财 and 偏财 are the unconditional stem pair. 正官 and 七杀 go back to the
            ' four-index root sum and regain rootless twins.
            If 日地支 = "巳" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生巳月，处胎地，不得令，正财临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在巳月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在巳月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但泄气，地支有强根而旺。"
                End If
                ' Flags 5 and 6 append their sentence on the flag alone, so there are no rootless
                ' twins for them below.
                If FourPillarsChart.TenGodInStems(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令而旺。"
                End If
                ' The rooted 正印 text in 巳 says in season but checked (得令但受克), while rooted 偏印 says
                ' not in season. Both use the same non-zero test on counts 9 plus 10.
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令但受克，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless twins in 巳 cover flags 1 to 4 and 7 to 10, skipping 5 and 6. The
                ' rootless 正官 and 七杀 texts call them not very strong rather than weak.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令，地支无强根，正官不太有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，地支无强根，七杀不太有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但泄气，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                ' The branch 官杀 sentences in 巳 report strength, the opposite of the 子 to 卯 blocks.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，巳月无力。"
                End If
                ' A threshold on count 6 replaces TenGodInBranches(5) for the 巳 sentence. Example:
                ' count 6 = 2 appends it, while count 6 = 1 does not. The 午 sentence below still
                ' uses flag 6.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，巳月无力。"
                End If
            End If
            ' The 午 block is built the same way as 巳. The threshold index moves from count 6 to
            ' count 7, and the month name in the text changes.
            If 日地支 = "午" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生午月，处绝地，不得令，偏财临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在午月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在午月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但泄气，地支有强根而旺。"
                End If
                ' Same unconditional 财 pair as in 巳, so flags 5 and 6 append here on the flag
                ' alone.
                If FourPillarsChart.TenGodInStems(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令但受克，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless twins mirror 巳 exactly, with no entries for flags 5 and 6.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令，地支无强根，正官不太有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，地支无强根，七杀不太有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但泄气，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，午月无力。"
                End If
                ' In 午 the 巳 sentence uses TenGodInBranches(5) but has the same text the 巳 block
                ' appends after its count threshold. Either path yields the same words.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，得令而旺。"
                End If
                ' Example: count 7 = 2 appends, while count 7 = 1 or 0 does not.
                ' TenGodInBranches(6) is not read in this block.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，午月无力。"
                End If
            End If
            ' 未 block. 正官 and 七杀 are unconditional. Their stem texts differ, 有力 for one and 得令而旺
            ' for the other, so the two flags are reported differently even though neither reads a
            ' count.
            If 日地支 = "未" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生未月，处墓地，不得令，正官临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令但有根，正官有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令而旺。"
                End If
                ' The rooted 伤官/食神 wording in 未 mentions the 木库. It still only requires counts 3
                ' plus 4 to be non-zero.
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' Rootless twins; none for flags 1 and 2, which were handled unconditionally
                ' above.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令，地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                ' The 正官 branch sentence uses its flag while 七杀 uses counts 2 plus 8, the same
                ' split as in 丑.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，得令而旺。"
                End If
                ' Example: counts 2 = 0 and 8 = 2 sum to 2, so the sentence is appended; counts 2
                ' = 1 and 8 = 0 sum to 1, so it is not.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，未月无力。"
                End If
                ' Only the 卯 sentence in 未 mentions 合木 and reports strength. The 寅 sentence above
                ' reports weakness, so flags 3 and 4 yield different verdicts in this month.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，未月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，未月无力。"
                End If
                ' In 未 the 比肩 and 劫财 branch sentences both report strength, using flags 9 and 10.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，未月有力。"
                End If
            End If
            ' 申 block. 正印 and 偏印 are the unconditional stem pair. Unlike most blocks, the opening
            ' sentence here does not say whether the stem is in season.
            If 日地支 = "申" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生申月，处死地，正印临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令但不得力，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但不得力，地支有强根也不太旺。"
                End If
                ' Flags 7 and 8 append on the flag alone, so there are no rootless twins for them
                ' below.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令，地支有强根而旺。"
                End If
                ' The rootless twins in 申 cover flags 1 to 6, 9 and 10.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但不得力，且地支无强根，偏财无力。"
                End If
                ' The rootless 比肩/劫财 wording in 申 still calls them 有力. A zero sum of counts 1 and
                ' 12 therefore does not produce a weakness verdict here.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，得令，虽地支无强根，劫财有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，申月无力。"
                End If
                ' A threshold on count 9 replaces TenGodInBranches(7). Example: count 9 = 2
                ' appends the sentence, count 9 = 1 does not. The 酉 sentence below keeps flag 8.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，申月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，申月有力。"
                End If
            End If
            ' The 酉 block repeats the 申 tests exactly. The threshold moves to count 10 and the
            ' month names in the text change.
            If 日地支 = "酉" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生酉月，处病地，偏印临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但不得力，地支有强根也不太旺。"
                End If
                ' Unconditional 印 pair, as in 申, so flags 7 and 8 have no rootless twins below.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但不得力，且地支无强根，偏财无力。"
                End If
                ' As in 申, rootless 比肩/劫财 still read as strong even when counts 1 and 12 are both
                ' 0.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，得令，虽地支无强根，劫财有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，酉月无力。"
                End If
                ' The threshold is on the 酉 sentence, so the 申 sentence here uses its flag. Its
                ' text says 得令而旺 without naming the month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，得令而旺。"
                End If
                ' Example: count 10 = 2 appends the sentence, count 10 = 1 does not.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，酉月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，酉月有力。"
                End If
            End If
            ' 戌 block. 正官 and 七杀 are unconditional, as in 辰 and 未. The rooted 财 wording mentions
            ' the month's 火库.
            If 日地支 = "戌" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生戌月，处衰地，不得令，正官临旺地。"
                ' No count is read for flags 1 or 2 in this block; the 有强根 text is fixed.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，在戌月临火库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在戌月临火库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And Not FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令但受克，地支有强根而旺。"
                End If
                ' Rootless twins; none for flags 1 and 2.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，不得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出，得令但受克，地支无强根，劫财无力。"
                End If
                ' Same threshold on counts 5 plus 11 as in 辰, replacing TenGodInBranches(1).
                ' Example: counts 0 and 2 sum to 2, so the sentence is appended.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财无力。"
                End If
                ' In 戌 the 印 branch sentences report strength, unlike in the 子 to 未 blocks.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，天干不透，戌月无力。"
                End If
            End If
            ' 亥 block. 比肩 and 劫财 are unconditional again, matching 子. Most sentences match the 子
            ' block with the month name changed.
            If 日地支 = "亥" Then
                BaZiPatternDeterminer.YearLabel &= "癸日干生亥月，处帝旺之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在亥月不得令，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And Not FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在亥月不得令，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And Not FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And Not FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And Not FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' Flags 9 and 10 append on the flag alone, so the rootless section below ends at
                ' flag 8.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正官透出，在亥月不得令，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在亥月不得令，七杀无力。"
                End If
                ' As in 子, the rootless 伤官/食神 sentences still read as fairly strong.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令，虽地支无强根还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令但得生，虽地支无强根还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，得令但泄气，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有正官，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支有七杀，天干不透，亥月无力。"
                End If
                ' In 亥 both the 寅 and 卯 branch sentences mention 合木 and report strength.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支寅木伤官，天干不透，亥月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支卯木食神，天干不透，亥月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支巳火正财，天干不透，正财受冲克无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支午火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支申金正印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支酉金偏印，天干不透，亥月无力。"
                End If
                ' The threshold is on the 亥 sentence, so the 子 比肩 sentence uses flag 9 here. This
                ' is the reverse of the 子 block.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel &= "地支子水比肩，得令而旺。"
                End If
                ' Example: count 12 = 2 appends the sentence, count 12 = 1 does not. This is the
                ' last test, so whatever has been appended by now is the method's whole
                ' contribution to YearLabel for this call.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    BaZiPatternDeterminer.YearLabel &= "地支亥水劫财，得令而旺。"
                End If
            End If
        End If
    End Sub
End Module
