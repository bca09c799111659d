''' <summary>
''' Produces Chinese commentary for a chart whose day stem is 丙 by appending sentences to the shared
''' string BaZiPatternDeterminer.YearLabel. AppendDayMasterAnalysis picks one of twelve blocks by
''' the month branch and appends that block's opening sentence. It then adds further sentences
''' chosen from three arrays on FourPillarsChart: the Boolean flags TenGodInStems and
''' TenGodInBranches, and the tallies in TwelveStageCounts. The module reads those arrays but writes
''' none of them, so they must be filled before the call. Text only accumulates here, because
''' YearLabel is never cleared, so the caller decides when it starts empty.
''' </summary>
Friend Module BaZiAnalyzer
    ''' <summary>
    ''' Appends to YearLabel and returns nothing. Both parameters are declared ByRef but are only
    ''' compared, never assigned, so the caller's variables come back unchanged. The result depends
    ''' on exact string equality: stem must equal 丙 and branch must equal one of the twelve month
    ''' characters tested below, with no padding or extra characters. Any other combination appends
    ''' no text at all. VB string comparison treats Nothing as an empty string, so a Nothing
    ''' argument simply matches no literal instead of throwing.
    ''' </summary>
    Public Sub AppendDayMasterAnalysis(ByRef stem As String, ByRef branch As String)
        ' Every rule in the method sits inside this test, so only the stem 丙 yields commentary.
        ' Inside it, the twelve month blocks are separate If statements rather than an ElseIf
        ' chain. Because branch can equal only one of the twelve distinct literals, at most one
        ' block runs per call, and the order of the blocks has no effect on the output.
        If stem = "丙" Then
            ' Each month block follows the same three-part layout. An unconditional opening
            ' sentence comes first. Next, for each stem flag that is True, one sentence is chosen
            ' by whether a related sum of TwelveStageCounts is nonzero. Last, for each pair whose
            ' two stem flags are both False, sentences are driven by TenGodInBranches flags or, in
            ' exactly one rule per block, by a count threshold. The appended order follows this
            ' layout, not the order of pillars in the chart.
            If branch = "子" Then
                ' The opening sentence is appended before any flag or count is read. So whenever
                ' stem and branch match, YearLabel gains at least this text, even if every flag is
                ' False. Everything else the block adds is concatenated directly after it, with no
                ' separator beyond the full-width stop that each literal already ends with.
                BaZiPatternDeterminer.YearLabel &= "丙日干生子月，处胎地，不得令，正官临旺地。"
                ' In the 子 block, the stem flags at indices 1 and 2, whose sentences name 正官 and
                ' 七杀, are tested without any root sum, so they add the same text whatever
                ' TwelveStageCounts holds. If both are True, both sentences are appended. VB's And
                ' does not short-circuit, so in the compound tests below the TwelveStageCounts
                ' terms are evaluated even when the flag is False. The arrays must therefore
                ' accept indices up to 12 for counts and 10 for flags, or the call fails with an
                ' index exception. Index 0 of each array is never read.
                If FourPillarsChart.TenGodInStems(1) = True Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(2) = True Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令而旺。"
                ' Operator precedence makes this read as (flag = True) And ((sum of four counts)
                ' <> 0): addition binds tighter than comparison, and comparison binds tighter than
                ' And. Indices 2, 5, 8 and 11 are always summed together for the 伤官 and 食神 rules.
                ' Worked example: counts of 0, 1, 0, 0 at those indices give a sum of 1. With flag
                ' 3 True, this "has a strong root" sentence is appended and its no-root
                ' counterpart in the next group is skipped.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在子月不得令，地支有强根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在子月不得令，地支有强根，冬土喜火。"
                ' The 正财 and 偏财 rules, flags 5 and 6, measure their root by TwelveStageCounts(9) +
                ' TwelveStageCounts(10) in every block where they are rooted. The two flags are
                ' tested independently, never as alternatives. If both are True and the sum is 2,
                ' both sentences are appended one after the other.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，虽长生在子月但不得力，不过地支有强根。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在子月不得令，虽地支有强根，寒金力弱。"
                ' The seal rules for flags 7 and 8 look only at indices 3 and 4. A True flag with
                ' a sum of zero falls through to its no-root sentence in the next group. So for
                ' each True flag, exactly one sentence of the rooted/no-root pair appears, and a
                ' False flag produces neither.
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，虽在子月处病地，但得月令之生，地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在子月得令有力，且地支有强根而旺。"
                ' The peer rules for flags 9 and 10 use indices 6 and 7. These close the first
                ' group, which holds only the "with root" outcomes. The "without root" outcomes
                ' are gathered in the next group, so the output lists all rooted sentences for
                ' this month before any rootless one, whichever ten-god they concern.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"

                ' This group repeats each rooted test on the identical sum, with = 0 in place of
                ' <> 0. The two conditions are exact complements: for a True flag, one and only
                ' one of the two sentences is appended. When editing, keep the index lists of both
                ' groups in step. A mismatch would let a True flag produce two sentences or none.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在子月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在子月不得令，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，虽长生在子月但不得力，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在子月不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在子月处病地，且地支无强根，正印无力。"
                ' In this month the no-root sentence for flag 8 carries no root clause, so the
                ' emitted wording alone does not show which of its two tests fired. The rooted
                ' version in the first group mentions the root explicitly.
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在子月得令有力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"

                ' The third group covers ten-gods that appear only among the branches. Each rule
                ' first requires both stem flags of its pair to be False, so a pair that already
                ' produced a stem sentence gets no branch sentence. This first rule is the block's
                ' single threshold test. It reads TwelveStageCounts(1) >= 2 in place of
                ' TenGodInBranches(1), which other blocks use for the same 正官 sentence. A tally of
                ' 1 adds nothing; a tally of 2 or more adds the sentence.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，得令而旺。"
                ' This rule reads the branch flag at index 2 directly. It and the threshold rule
                ' above are not exclusive, so with both stem flags False they can append two
                ' branch-only sentences for the same pair.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，虽天干不透，得令而旺。"
                ' Stem flags are paired the same way across the whole method: 1 with 2, 3 with 4,
                ' 5 with 6, 7 with 8, and 9 with 10. For example, TenGodInStems(4) True suppresses
                ' this rule as well as the next one, even though this rule tests the branch flag
                ' at index 3.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，子月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，子月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，子月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，子月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，得生而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，得令而旺，日主得长生。"
                ' With peer stem flags 9 and 10 both False, and branch flags 9 and 10 both True,
                ' the last two rules append two sentences. After this block, control passes
                ' through the remaining month tests, none of which can match the same branch.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，但在子月不旺。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，受月令冲克，羊刃帮身无力。"
            End If
            ' The 丑 block changes which stem flags skip the root test. Here flags 3 and 4 are
            ' unconditional, while flags 1 and 2 gain a root test on TwelveStageCounts(1) +
            ' TwelveStageCounts(12). The other pairs keep the sums used in the 子 block. The 未
            ' block repeats this block's conditions rule for rule, with different wording.
            If branch = "丑" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生丑月，处养地，不得令，伤官临旺地。"
                ' Worked example: flag 1 True, with count 0 at index 1 and 1 at index 12, gives a
                ' sum of 1, so this rooted sentence is appended. If both counts were 0, the
                ' no-root sentence for flag 1 further down would be used instead.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，地支有强根，冬令官旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，地支有强根，冬令杀旺。"
                ' Flags 3 and 4 are unconditional in this month, so the no-root group below has no
                ' entries for them. Giving either one a root test would require a matching
                ' complement, so that a True flag still yields exactly one sentence.
                If FourPillarsChart.TenGodInStems(3) = True Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在丑月不得令但有根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(4) = True Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，在丑月不得令但有根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在丑月临金库，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在丑月临金库，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，虽在丑月处衰地，但地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在丑月得令有力，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"
                ' Unlike in the 子 block, this no-root group opens with flags 1 and 2, the
                ' complements of the rooted tests at the top of the block. It jumps from flag 2 to
                ' flag 5 because flags 3 and 4 have no root condition here.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，在丑月得令有力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在丑月不得令，但冬令水有力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在丑月不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在丑月不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在丑月不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在丑月得令，但地支无强根，不算太旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"
                ' Here the 正官 branch rule reads the flag TenGodInBranches(1), whereas the 子 block
                ' produced that sentence from a count threshold. Which branch rule uses a
                ' threshold changes from month to month.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，虽天干不透，得令而旺。"
                ' This month's threshold rule sums two tallies, TwelveStageCounts(2) +
                ' TwelveStageCounts(8) >= 2, in place of the branch flag at index 3. Example:
                ' counts 1 and 1 reach 2 and append the sentence, but counts 1 and 0 do not. The
                ' next rule, for 食神, still reads its flag, so the two can fire together.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，丑月伤官不太旺。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，丑月食神不太旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，丑月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，丑月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，生身有力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，得令而旺，日主得长生。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，但在丑月不旺。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，在丑月不旺，羊刃帮身无力。"
            End If
            ' The 寅 block roots flags 1 to 6 and 9 to 10, and leaves flags 7 and 8 unconditional.
            ' Worked example: stem flag 7 True, all other stem flags False, branch flag 9 True,
            ' and every other branch flag False. The output is the opening sentence, the
            ' unconditional flag-7 sentence and the branch-only 比肩 sentence. The seal branch
            ' rules, including this block's threshold rule, are skipped because stem flag 7 is
            ' True.
            If branch = "寅" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生寅月，处长生之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而泄气，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在寅月不得令，虽地支有强根，木旺土虚。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但受克，虽地支有强根，木旺土虚。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根，春金力弱。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根，春金力弱。"
                ' Flags 7 and 8 have no root test in this month, so each appends the same sentence
                ' for any counts. The no-root group below therefore goes straight from flag 6 to
                ' flag 9.
                If FourPillarsChart.TenGodInStems(7) = True Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在寅月得令而旺。"
                If FourPillarsChart.TenGodInStems(8) = True Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在寅月得令而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令且地支有强根，帮身有力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，虽处死地但得生，且地支有强根，帮身有力。"

                ' These are the complements of the rooted tests at the top of the block, on the
                ' same sums: indices 1 and 12 for flags 1 and 2, indices 2, 5, 8 and 11 for flags
                ' 3 and 4, indices 9 and 10 for flags 5 and 6, and indices 6 and 7 for flags 9 and
                ' 10.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而泄气，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在寅月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但受克，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，在寅月得长生而旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，虽处死地但得生，不过地支无强根，帮身无力。"

                ' These are the branch-only rules for 寅. As in every block, each rule needs both
                ' stem flags of its pair to be False. The 正官 and 七杀 rules here append wording
                ' about limited strength, unlike the wording the 子 block uses for the same flags.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，春水泄气，力量有限。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，春水泄气，力量有限。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，寅月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，寅月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，寅月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，与月令相冲克，天干不透，寅月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，得令而旺。"
                ' The threshold rule of this block reads TwelveStageCounts(3) >= 2 in place of
                ' TenGodInBranches(8). It belongs to the seal pair, so it runs only when neither
                ' TenGodInStems(7) nor TenGodInStems(8) is True. With a tally of exactly 1 it adds
                ' nothing, whatever the branch flag at index 8 holds.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，得令而旺，日主得长生。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力。"
            End If
            ' The 卯 block uses exactly the stem and root conditions of the 寅 block, with different
            ' sentences. The only structural difference is its threshold rule, which reads
            ' TwelveStageCounts(4) in place of TenGodInBranches(7), where 寅 reads index 3 in place
            ' of flag 8. The two blocks are independent code, so a change to one block's
            ' conditions does not carry over to the other.
            If branch = "卯" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生卯月，处沐浴之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而泄气，虽地支有强根，子旺母衰。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，虽地支有强根，子旺母衰。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在卯月不得令，虽地支有强根，木旺土虚。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但受克，虽地支有强根，木旺土虚。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根，春金力弱。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，虽地支有强根，春金力弱。"
                ' As in 寅, flags 7 and 8 are unconditional here. A True flag 7 always adds exactly
                ' this sentence, and a True flag 8 always adds the next one.
                If FourPillarsChart.TenGodInStems(7) = True Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在卯月得令而旺。"
                If FourPillarsChart.TenGodInStems(8) = True Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在卯月得令而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令且地支有强根，帮身有力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，虽处病地但得生，且地支有强根，帮身有力。"

                ' These are the no-root complements for flags 1 to 6, 9 and 10, on the same sums
                ' as the rooted tests above. For a True flag, exactly one of each rooted/no-root
                ' pair is emitted.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而泄气，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在卯月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令但受克，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，在卯月得令而旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，虽处病地但得生，不过地支无强根，帮身无力。"

                ' Apart from the threshold rule, the branch-only rules of this block differ from
                ' those of 寅 only in wording. Whether each sentence appears depends on the same
                ' flags.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，春水泄气，力量有限。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，春水泄气，力量有限。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，卯月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，卯月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，与月令相冲克，天干不透，卯月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，卯月偏财无力。"
                ' This is the threshold rule for 卯: TwelveStageCounts(4) >= 2 replaces the branch
                ' flag at index 7. Example: a tally of 2, with both seal stem flags False, appends
                ' this sentence. If TenGodInBranches(8) is also True, the next rule adds a second
                ' seal sentence.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，得令而旺，日主得长生。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力。"
            End If
            ' The 辰 block roots flags 1, 2 and 5 to 10, and leaves flags 3 and 4 unconditional,
            ' the same split as 丑 and 未. The 戌 block repeats all of this block's conditions,
            ' including the threshold sum, with different wording.
            If branch = "辰" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生辰月，处冠带之地，得令而旺，且食神临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，在辰月临水库，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在辰月临水库，且地支有强根而旺。"
                ' Flags 3 and 4 skip the root sum here, so a True flag 4 contributes exactly one
                ' sentence regardless of any count. The no-root group below has no entries for
                ' these two flags.
                If FourPillarsChart.TenGodInStems(3) = True Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在辰月不得令但有根，伤官有力。"
                If FourPillarsChart.TenGodInStems(4) = True Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，在辰月得令又有根，食神有力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在辰月不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在辰月不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在辰月临木之余气，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在辰月临木之余气，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令，地支又有强根而旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，因地支有强根而旺。"

                ' These are the complements for flags 1 and 2 on the same sum of indices 1 and 12.
                ' With that sum at 0 these sentences still describe some remaining strength, so a
                ' zero sum does not always produce weak wording. Only the sum decides which of the
                ' pair is chosen.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，在辰月临水库还有一点力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在辰月临水库还有一点力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在辰月不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在辰月不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在辰月临木之余气还有一点力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在辰月临木之余气还有一点力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，虽得令，但地支无强根，比肩无力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，且地支无强根，劫财无力。"

                ' These are the branch-only rules for 辰. The 正官 rule keys on TenGodInBranches(1)
                ' and the 七杀 rule on TenGodInBranches(2), and both apply only when stem flags 1
                ' and 2 are False.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，子辰合水，正官有力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，临辰月水库，七杀有力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，辰月伤官有力。"
                ' This is the threshold rule for 辰: TwelveStageCounts(5) + TwelveStageCounts(11)
                ' >= 2 stands in for TenGodInBranches(4), while the 伤官 rule just above still reads
                ' its flag. Example: tallies of 2 and 0 pass, but tallies of 1 and 0 do not. The 戌
                ' block uses the same sum.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，辰月食神有力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，辰月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，辰月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，生身有力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，生身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，在辰月进气而旺。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，为日主之羊刃，在辰月进气而旺。"
            End If
            ' The 巳 block roots flags 1 to 8 and leaves flags 9 and 10 unconditional, a split it
            ' shares only with 午. Its no-root group therefore holds eight rules and none for the
            ' peer flags.
            If branch = "巳" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生巳月，处临官之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，虽地支有强根，夏天火旺水弱。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，虽地支有强根，夏天火旺水弱。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在巳月得令，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在巳月得令，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根，夏金受克而弱。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得长生但不得力，虽地支有强根，夏金受克而弱。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令但泄气，地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，得地支强根而旺。"
                ' Flags 9 and 10 skip the root test in this month. If both are True, their two
                ' sentences appear back to back, whatever the counts at indices 6 and 7.
                If FourPillarsChart.TenGodInStems(9) = True Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令而旺。"
                If FourPillarsChart.TenGodInStems(10) = True Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令而旺。"

                ' These are the complements for flags 1 to 8. Flags 3 and 4 use the four-index
                ' sum, so with that sum at 0 the shorter sentences here are chosen over the rooted
                ' ones above.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但受克，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出生身，得令但泄气，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出生身，不得令，且地支无强根，偏印无力。"

                ' These are the branch-only rules for 巳. Each one is gated by its pair's stem
                ' flags, so, for example, a True TenGodInStems(1) silences both the 正官 rule and
                ' the 七杀 rule.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，夏天水弱，正官无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，与月令冲克，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，虽天干不透，巳月伤官得生而旺。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，虽天干不透，巳月食神得生而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，巳月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，巳月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，夏天子旺母衰。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，夏天子旺母衰。"
                ' This is the threshold rule for 巳: TwelveStageCounts(6) >= 2 in place of
                ' TenGodInBranches(9). It belongs to the peer pair, so it is reached only when
                ' neither peer flag is True among the stems. A True stem flag 9 from the
                ' unconditional rule above suppresses it.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力。"
            End If
            ' The 午 block repeats the 巳 conditions rule for rule, with different wording, except
            ' for its threshold test. That test reads TwelveStageCounts(7) in place of
            ' TenGodInBranches(10), and the flag-9 rule here becomes an ordinary flag test.
            If branch = "午" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生午月，处帝旺之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，虽地支有强根，夏天火旺水弱。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，虽地支有强根，夏天火旺水弱。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在午月得令，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在午月得令，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，虽地支有强根，夏金受克而弱。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得长生但不得力，虽地支有强根，夏金受克而弱。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，得令但泄气，地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，不得令，得地支强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得令而旺。"
                If FourPillarsChart.TenGodInStems(10) = True Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令而旺。"

                ' These complements mirror the 巳 block exactly: flags 1 to 8, each on the same sum
                ' as its rooted test.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令但受克，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出生身，得令但泄气，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出生身，不得令，且地支无强根，偏印无力。"

                ' These are the branch-only rules for 午. Each one reads its TenGodInBranches flag,
                ' except the last rule of the block, which uses a tally.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，与月令冲克，正官无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，夏天水弱，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，虽天干不透，午月伤官得生而旺。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，虽天干不透，午月食神得生而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，午月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，午月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，夏天子旺母衰。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，夏天子旺母衰。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，帮身有力。"
                ' This is the threshold rule for 午: TwelveStageCounts(7) >= 2. Example: with stem
                ' flags 9 and 10 False, a tally of 3 appends this sentence, and a True
                ' TenGodInBranches(9) adds the 比肩 sentence just before it.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力。"
            End If
            ' The 未 block has the same conditions as 丑, rule for rule: flags 3 and 4
            ' unconditional, flags 1, 2 and 5 to 10 rooted on the usual sums, and a threshold rule
            ' that sums indices 2 and 8. Only the sentences differ.
            If branch = "未" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生未月，处衰地，得火之余气，伤官临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，虽地支有强根，官星也不旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令，虽地支有强根，七杀也不旺。"
                ' Flags 3 and 4 are unconditional here. If both are True, both sentences are
                ' appended, with no root test.
                If FourPillarsChart.TenGodInStems(3) = True Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(4) = True Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，在未月不得令但有强根而旺。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在未月不得令，但地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在未月得令，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在未月临木库之地，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在未月临木库之地，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得火之余气，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得火之余气，且地支有强根而旺。"

                ' These are the complements for flags 1, 2 and 5 to 10. The group skips flags 3
                ' and 4 because they have no rooted form in this month.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令也无根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，不得令也无根，七杀无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在未月不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在未月虽得令但无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在未月临木库之地，但地支无强根，正印力小。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在未月临木库之地，但地支无强根，不算力小。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，得火之余气，但地支无强根，帮身力小。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得火之余气，但地支无强根，帮身力小。"

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，未月不旺。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，未月不旺。"
                ' The threshold rule for 未 is the same sum used in 丑: TwelveStageCounts(2) +
                ' TwelveStageCounts(8) >= 2, in place of the 伤官 branch flag. A total of 1 adds
                ' nothing, while totals of 2 or more add the sentence.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，得令而旺。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，虽天干不透，食神得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，未月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，未月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，临未月库地，生身有力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，临未月库地，生身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，在未月旺相。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，是日主之羊刃，在未月旺相。"
            End If
            ' The 申 block roots flags 1 to 4 and 7 to 10, and leaves flags 5 and 6 unconditional,
            ' a split shared with 酉. Worked example: TenGodInStems(2) True, with
            ' TwelveStageCounts(1) + TwelveStageCounts(12) = 0, selects the no-root 七杀 sentence,
            ' whose wording still calls it strong. The choice depends only on the sum, not on the
            ' wording.
            If branch = "申" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生申月，处病地，不得令，财临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令但得生，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令且地支有强根，七杀旺相。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在申月得令但不得势，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在申月不得令，因地支有强根而旺。"
                ' Flags 5 and 6 are unconditional in this month. Their sentences do not depend on
                ' the counts at indices 9 and 10, and the no-root group has no entry for them.
                If FourPillarsChart.TenGodInStems(5) = True Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(6) = True Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在秋天处死地，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在秋天处死地，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令但不得势，虽地支有强根也不旺。"

                ' These are the complements for flags 1 to 4 and then 7 to 10, skipping flags 5
                ' and 6. For a True flag, exactly one of each rooted/no-root pair is emitted.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，长生于月令，虽地支无强根，七杀有力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令但不得势，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出生身，不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出生身，不得令，且地支无强根，偏印无力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，且地支无强根，比肩无力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出，得令但不得势，且地支无强根，劫财无力。"

                ' These are the branch-only rules for 申. They follow the usual pairing: both stem
                ' flags of a pair must be False before any branch sentence for that pair can
                ' appear.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，与月令合水，正官旺相。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，天干不透，得月令之生，七杀不弱。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，伤官力弱。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，食神力弱。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，得令而旺。"
                ' This is the threshold rule for 申: TwelveStageCounts(9) >= 2 in place of
                ' TenGodInBranches(6). The 正财 rule just above still reads its flag, so with both
                ' wealth stem flags False the two wealth sentences can appear together.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，在秋天无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，受月令冲克无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，在秋天无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力，在秋天无力。"
            End If
            ' The 酉 block repeats the 申 stem and root conditions rule for rule, with different
            ' wording. Its threshold rule reads TwelveStageCounts(10) in place of
            ' TenGodInBranches(5), whereas 申 reads index 9 in place of flag 6.
            If branch = "酉" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生酉月，处死地，不得令，财临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令但得生，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令且地支有强根，七杀旺相。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在酉月得令但不得势，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在酉月不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(5) = True Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(6) = True Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在秋天处死地，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在秋天处死地，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根也不旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，得令但不得势，虽地支有强根也不旺。"

                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令，虽地支无强根，七杀有力。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，得令但不得势，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，不得令，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出生身，不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出生身，不得令，且地支无强根，偏印无力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出，不得令，且地支无强根，比肩无力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出，得令但不得势，且地支无强根，劫财无力。"

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，得月令之生而旺。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，天干不透，得月令之生，七杀不弱。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，伤官力弱。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，食神力弱。"
                ' This is the threshold rule for 酉: TwelveStageCounts(10) >= 2 in place of the 正财
                ' branch flag. Example: a tally of 1 adds nothing, even when TenGodInBranches(6)
                ' is True and the next rule adds the 偏财 sentence.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，受月令冲克无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，在秋天无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，在秋天无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，羊刃帮身有力，在秋天无力。"
            End If
            ' The 戌 block has exactly the conditions of the 辰 block, including the threshold sum
            ' of indices 5 and 11, with different wording. Flags 3 and 4 are unconditional, and
            ' flags 1, 2 and 5 to 10 are rooted on the usual sums.
            If branch = "戌" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生戌月，处墓地，不得令，食神临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，在戌月不得令，但地支有强根而有力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在戌月得令，且地支有强根而有力。"
                If FourPillarsChart.TenGodInStems(3) = True Then BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在戌月不得令但有根，伤官有力。"
                If FourPillarsChart.TenGodInStems(4) = True Then BaZiPatternDeterminer.YearLabel &= "天干食神透出，在戌月得令又有根，食神有力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在戌月临金库之地，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在戌月临金库之地，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在戌月不得令，但地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在戌月不得令，但地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，在戌月临火库，地支又有强根而旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，在戌月临火库，因地支有强根而旺。"

                ' These are the complements for flags 1, 2 and 5 to 10, on the same sums as the
                ' rooted tests above.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，在戌月不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，在戌月得令，但地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在戌月不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在戌月不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在戌月不得令，且地支无强根，偏印无力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，且地支无强根，比肩无力。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，且地支无强根，劫财无力。"

                ' These are the branch-only rules for 戌. The 正官 and 七杀 rules read branch flags 1
                ' and 2 and need stem flags 1 and 2 to be False.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，受戌土克制，正官无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，受戌土克制，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，戌月伤官有力。"
                ' The threshold rule here is the same as in 辰: TwelveStageCounts(5) +
                ' TwelveStageCounts(11) >= 2, in place of the 食神 branch flag. Tallies of 1 and 1
                ' reach 2 and append the sentence.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，戌月食神有力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，在戌月临金库之地，正财不弱。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，在戌月临金库之地，偏财不弱。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，天干不透，戌月木处衰地，帮身无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，天干不透，戌月木处衰地，帮身无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，在戌月不旺。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，为日主之羊刃，在戌月不旺。"
            End If
            ' The 亥 block has the 子 layout: flags 1 and 2 unconditional, flags 3 to 10 rooted on
            ' the usual sums, and each rooted test followed by its complement. Its threshold rule
            ' reads TwelveStageCounts(12) for the 七杀 sentence, whereas 子 uses TwelveStageCounts(1)
            ' for 正官.
            If branch = "亥" Then
                BaZiPatternDeterminer.YearLabel &= "丙日干生亥月，处绝地，不得令，七杀临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True Then BaZiPatternDeterminer.YearLabel &= "天干正官透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(2) = True Then BaZiPatternDeterminer.YearLabel &= "天干七杀透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在亥月不得令，地支有强根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在亥月不得令，地支有强根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干正财透出，虽在亥月得令但不得力，不过地支有强根。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在亥月不得令，虽地支有强根，寒金力弱。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干正印透出，虽在亥月不得令，但得月令之生，地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在亥月得令有力，且地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"
                ' The no-root group follows the rooted group directly. It is the same complement
                ' set as in 子: flags 3 to 10, each on the sum its rooted test used.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干伤官透出，在亥月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干食神透出，在亥月不得令，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then _
                    BaZiPatternDeterminer.YearLabel &= "天干正财透出，虽在亥月得令但不得力，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏财透出，在亥月不得令，且地支无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干正印透出，在亥月不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干偏印透出，在亥月得令有力。"
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel &= "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then BaZiPatternDeterminer.YearLabel &= "地支子水正官，得令而旺。"
                ' This is the threshold rule for 亥: TwelveStageCounts(12) >= 2 in place of
                ' TenGodInBranches(2). The 正官 rule just above still reads its flag, so both
                ' sentences can be appended when stem flags 1 and 2 are False.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then BaZiPatternDeterminer.YearLabel &= "地支亥水七杀，虽天干不透，得令而旺。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then BaZiPatternDeterminer.YearLabel &= "地支有伤官，天干不透，亥月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then BaZiPatternDeterminer.YearLabel &= "地支有食神，天干不透，亥月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then BaZiPatternDeterminer.YearLabel &= "地支酉金正财，天干不透，亥月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then BaZiPatternDeterminer.YearLabel &= "地支申金偏财，天干不透，亥月偏财无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then BaZiPatternDeterminer.YearLabel &= "地支卯木正印，得生而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then BaZiPatternDeterminer.YearLabel &= "地支寅木偏印，得令而旺，日主得长生。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then BaZiPatternDeterminer.YearLabel &= "地支巳火比肩，为日主之禄，受月令冲克，在亥月不旺。"
                ' This is the last rule of the method. When it is done, YearLabel holds its
                ' earlier content followed by the opening sentence of this block and any sentences
                ' whose conditions held, in the block's rule order.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then BaZiPatternDeterminer.YearLabel &= "地支午火劫财，在亥月不旺，羊刃帮身无力。"

            End If
        End If
    End Sub
End Module
