''' <summary>
''' Builds a prose reading of a chart's month strength and appends it, sentence by sentence, to the
''' shared string BaZiPatternDeterminer.YearLabel. AppendMonthReading reads three arrays on
''' FourPillarsChart. TenGodInStems holds flags for ten-god indices 1 to 10 that are exposed in the
''' stems. TenGodInBranches holds flags for the same indices present in the branches.
''' TwelveStageCounts holds counts indexed 1 to 12 in branch order from 子 to 亥. Only the 甲 day stem
''' is handled, and the month branch picks one of twelve rule blocks. The arrays must be filled for
''' the chart before the call, and the label is only appended to, never cleared.
''' </summary>
Module BaziMonthAnalyzer

    ''' <summary>
    ''' Takes the day stem and the month branch as single-character strings. Both are ByRef but are
    ''' only read, so the caller's variables come back unchanged. The result is not a return value
    ''' but text concatenated onto BaZiPatternDeterminer.YearLabel, so calling twice for the same
    ''' chart appends the whole reading twice; a caller wanting a fresh label must reset it first.
    ''' The tests read the two flag arrays at indices 1 to 10 and the counts at 1 to 12, so those
    ''' arrays must be at least that long.
    ''' </summary>
    Public Sub AppendMonthReading(ByRef 日干 As String, ByRef 月支 As String)

        ' Only the day stem 甲 has rules; for any other stem, an empty string included, nothing is
        ' appended. Inside, the twelve month tests are separate If statements rather than ElseIf,
        ' so all twelve comparisons run. Only one can match because no block assigns 月支. Adding
        ' code to a block that changed 月支 would let a later block fire too. A month branch that is
        ' not exactly one of the twelve characters, for example one with a trailing space, matches
        ' no block and leaves the label untouched.
        If 日干 = "甲" Then

            ' Every month block has the same three passes. The first pass covers each ten-god
            ' exposed in the stems and picks a sentence by whether its element has a root in the
            ' branches. The second pass adds the rootless sentences for the same gods. The third
            ' pass covers gods present only in the branches. The appended text shows the indices:
            ' 1 正官, 2 七杀, 3 伤官, 4 食神, 5 正财, 6 偏财, 7 正印, 8 偏印, 9 比肩, 10 劫财. Because the passes run
            ' in order, all rooted sentences come before all rootless ones rather than being
            ' grouped by god.
            If 月支 = "子" Then
                ' The header is appended before any test, so a 子 month always yields at least this
                ' sentence, even when every flag is False and every count is zero. Each appended
                ' string carries its own closing full stop, so no separator is inserted between
                ' sentences, here or anywhere below.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生子月，处沐浴之地，得令而旺，水冷木寒。"
                ' Operator precedence makes this TenGodInStems(9) And ((count 3 + count 4) <> 0),
                ' because + binds before <>, which binds before And. The counts are in branch
                ' order, so 3 and 4 are 寅 and 卯, which matches the >= 2 tests in the 寅 and 卯
                ' blocks. Example: a single 卯 in the hour branch gives 0 + 1 = 1, so with 比肩
                ' exposed this sentence is added and its rootless twin in the second pass is not.
                ' And does not short-circuit, so both operands are read even when the flag is
                ' False.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，且地支有强根，水木两旺。"
                End If
                ' 劫财 uses the same 寅 and 卯 root sum as 比肩. When both stems are exposed and rooted,
                ' two nearly identical sentences are appended one after the other, because nothing
                ' merges or removes duplicates.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，且地支有强根，水木两旺。"
                End If
                ' The officer pair takes its root from counts 9 and 10, the 申 and 酉 entries. The
                ' stem flag and the sum are independent. A chart with 申 in the branches but no
                ' exposed 正官 or 七杀 skips this line and instead reaches the branch-only pass, where
                ' flag 2 decides the 申 sentence.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽得令但不得力，但地支有强根，不过寒金之力终归有限。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在子月不得力，但地支有强根，不过寒金之力终归有限。"
                End If
                ' The output pair, 3 and 4, takes its root from counts 6 and 7, the 巳 and 午
                ' entries. Any nonzero sum counts the same, so one fire branch gives the same
                ' sentence as three. With both 巳 and 午 present the sum is 2, and the result is
                ' unchanged.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在子月不得令，但地支有强根，不过冬火无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽在子月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                End If
                ' The wealth root adds four counters, 2, 5, 8 and 11, which are the 丑, 辰, 未 and 戌
                ' entries. Example: a single 戌 in the year branch makes the sum 0 + 0 + 0 + 1 = 1,
                ' so an exposed 正财 gets this rooted sentence. With none of the four branches the
                ' sum is 0, and the rootless 正财 sentence in the second pass is used instead.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在子月不得令，但地支有强根，己土可制水培木。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在子月不得令，但地支有强根，戊土可制水培木。"
                End If
                ' In the 子 month the 印 lines test only the stem flag, with no root sum, and the
                ' second pass has no 印 lines. An exposed 正印 therefore yields exactly this one
                ' sentence whatever the branches hold. Other blocks drop the root test for other
                ' gods: 财 in 丑, 辰, 未 and 戌; 比劫 in 寅 and 卯; 食伤 in 巳 and 午; 官杀 in 申 and 酉; and 印
                ' again in 亥.
                If FourPillarsChart.TenGodInStems(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在子月得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在子月得令有力。"
                End If

                ' Second pass. Each test here is the exact complement of its first-pass twin: = 0
                ' against <> 0 on the same sum. So for an exposed god exactly one of the two
                ' sentences appears. Example: 比肩 exposed with counts 3 and 4 both 0 skips the
                ' rooted twin and fires here. Changing a root sum in one pass without the other
                ' would give a chart both sentences or neither.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽得令但不得力，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得力，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在子月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在子月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在子月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在子月不得令，且地支无强根，偏财无力。"
                End If
                ' Third pass. Each branch sentence needs both stems of its pair unexposed. If 正官
                ' or 七杀 is in the stems, neither the 酉 nor the 申 sentence is added. So a pair gets
                ' stem sentences or branch sentences, never both. The pairs are 1 and 2, 3 and 4,
                ' 5 and 6, 7 and 8, and 9 and 10. Inside a pair, both branch lines can fire
                ' together when both flags are set.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，子月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，子月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，子月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，子月食神无力。"
                End If
                ' The wealth branch sentences name no branch. Flags 5 and 6 are the only inputs
                ' besides the stem gate, so both sentences are added when both flags are set, one
                ' after the other.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，但天干不透，子月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，但天干不透，子月偏财无力。"
                End If
                ' For the month's own branch, the 子 line uses count 1 with >= 2 in place of flag
                ' 7. The month pillar itself adds one to this count, so the test needs a second 子
                ' elsewhere in the chart. Example: month 子 plus day 子 gives 2, and the sentence
                ' fires; month 子 alone gives 1, and it does not. The 亥 line below keeps its plain
                ' flag because 亥 is not the month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，得令而旺。"
                End If
                ' Trace: 子 month, 比肩 exposed, 寅 in the day branch, 午 in the hour. The label
                ' receives the header, then the rooted 比肩 sentence (counts 3 + 4 = 1). The third
                ' pass adds the 午 伤官 line, since stems 3 and 4 are unexposed. This 寅 line is
                ' skipped because stem 9 is exposed.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，日主得强根，禄旺帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，日主得强根，羊刃旺而帮身有力。"
                End If
            End If

            ' The 丑 block follows the 子 layout with three changes. 印 now needs a root in counts 1
            ' and 12, the 子 and 亥 entries. 财 in the stems skips the root test. The branch-only 正财
            ' line counts 丑 and 未 together, because the month itself is one of them.
            If 月支 = "丑" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生丑月，处冠带之地，虽得令，但财临旺地，土冻木寒。"
                ' The 比劫 root still counts only 寅 and 卯. The 丑 month adds to count 2, which is not
                ' in this sum, so an exposed 比肩 with no 寅 or 卯 elsewhere takes the rootless
                ' sentence in the second pass.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，且地支有强根，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，且地支有强根，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在丑月不得令，但地支有强根，不过寒金之力终归有限。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在丑月不得令，但地支有强根，不过寒金之力终归有限。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在丑月不得令，但地支有强根，不过冬火无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽在丑月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                End If
                ' Both wealth stem lines fire on the flag alone, and this block's second pass has
                ' no wealth lines. So an exposed 正财 or 偏财 gets exactly its one sentence here,
                ' whatever counts 2, 5, 8 and 11 hold.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在丑月不得令，但地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在丑月不得令，但地支有强根，冬土喜火。"
                End If
                ' The 印 root is counts 1 and 12. Example: a 亥 in the year branch gives 0 + 1 = 1,
                ' so an exposed 正印 gets this sentence and skips the rootless one later. With
                ' neither 子 nor 亥 the sum is 0, and only the second-pass sentence appears.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，且地支有强根，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，且地支有强根，得令有力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在丑月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在丑月不得令，且地支无强根，食神无力。"
                End If
                ' These are the rootless 印 sentences for 丑. They pair with the first-pass 印 tests
                ' on the same counts 1 and 12, so an exposed 印 stem gets exactly one sentence from
                ' each pair.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，冬水有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，冬水有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，丑月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，丑月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，丑月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，丑月食神无力。"
                End If
                ' 正财 in the branches is judged from counts 2 and 8, the 丑 and 未 entries, instead
                ' of flag 5. The month 丑 already adds one, so >= 2 needs another 丑 or a 未
                ' elsewhere. Example: month 丑 plus a year 未 gives 1 + 1 = 2, and the sentence
                ' fires. Month 丑 alone gives 1, and it does not. The 偏财 line below still tests
                ' flag 6, so any single branch that sets that flag is enough there.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，虽天干不透，丑月正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，虽天干不透，丑月偏财有力。"
                End If
                ' Here the month is 丑, so the 子 印 line uses plain flag 7, and one 子 anywhere fires
                ' it. Only the month's own branch gets a count test.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，日主得强根，禄旺帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，日主得强根，羊刃旺而帮身有力。"
                End If
            End If

            ' 寅 block. The 比劫 stems fire on the flag alone, so they open the first pass with no
            ' root test, and the second pass starts with the officers. Every other god keeps both
            ' a rooted and a rootless line on the same sum. In the branch pass, 寅 needs count 3 >=
            ' 2, and 卯 keeps flag 10.
            If 月支 = "寅" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生寅月，处临官禄地，得令而旺。"
                ' Nothing but flag 9 is read here. 比肩 exposed with no 寅 or 卯 beyond the month
                ' still gets this sentence, and no rootless 比肩 sentence exists later in the block.
                If FourPillarsChart.TenGodInStems(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在寅月不得令，但地支有强根，春金削嫩木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在寅月不得令，但地支有强根，春金削嫩木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在寅月不得令，丁火在寅月有气。"
                End If
                ' For 食神, counts 6 and 7 (巳 and 午) only choose which of two sentences is appended.
                ' The rooted one here and the rootless one in the second pass both describe the
                ' stem as strong in a 寅 month.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，丙火长生在寅月，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在寅月不得令，但地支有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在寅月得令，地支又有强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，且地支有强根，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，地支有强根，虽不得令还算有力。"
                End If

                ' The second pass for 寅 covers indices 1 to 8; 9 and 10 were fully handled above.
                ' Example: 正官 exposed with counts 9 and 10 both zero skips the first-pass officer
                ' line and lands here.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在寅月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在寅月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在寅月处死地，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽然地支无强根，但长生在寅月，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在寅月不得令，地支又无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽长生寅月，但不得力，地支又无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，虽得令但不旺，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，寅月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，寅月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，寅月伤官无力。"
                End If
                ' This line has the same gate as in other months: flag 4, with stems 3 and 4
                ' unexposed. Only the wording changes by month, so a change to this test should be
                ' matched in the other eleven blocks.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，寅月食神得长生。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，天干不透，寅月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，天干不透，寅月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，在寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，在寅月无力。"
                End If
                ' The 寅 line uses count 3 >= 2 rather than flag 9, since the month pillar adds one
                ' 寅 to the count. Example: month 寅 plus hour 寅 gives 2, and the sentence fires. If
                ' the month is the only 寅, the count is 1 and the line is skipped, and only the 卯
                ' line below can fire, through flag 10.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，得令而旺，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，得令而旺，帮身有力。"
                End If
            End If

            ' The 卯 block has the same shape as 寅. The 比劫 stems are unconditional and the rootless
            ' section covers 1 to 8. In the branch pass the month-own test moves to 卯 as count 4
            ' >= 2, and 寅 falls back to flag 9.
            If 月支 = "卯" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生卯月，处帝旺之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺，帮身有力。"
                End If
                ' The officer root again counts 9 and 10. Example: 酉 in the day branch gives 0 + 1
                ' = 1, so this rooted sentence is added. With no 申 or 酉 the sum is 0, and the
                ' second pass's 正官 line runs instead.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在卯月不得令，但地支有强根，制木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在卯月不得令，但地支有强根，制木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在卯月不得令，丁火在卯月有气。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，丙火得令有力。"
                End If
                ' The wealth root sums the four earth counters. The month 卯 adds only to count 4,
                ' so this sum needs 丑, 辰, 未 or 戌 in another pillar to be nonzero.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在卯月不得令，虽地支有强根，但木旺土虚。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令又有强根，但木旺土虚。"
                End If
                ' The 印 root counts 子 and 亥. An exposed 正印 and 偏印 with one 子 both get rooted
                ' sentences, appended in index order, 7 before 8.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在卯月得令，虽地支有强根，但仲春子旺母衰。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在卯月不得令，虽地支有强根，但子旺母衰。"
                End If

                ' The second pass for 卯 mirrors the first on the same sums. 比劫 stems have no
                ' rootless form, so 比肩 exposed with no 寅 or 卯 beyond the month still gets only its
                ' unconditional first-pass sentence.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在卯月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在卯月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在卯月处病地，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽然地支无强根，但沐浴在卯月，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在卯月不得令，地支又无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在卯月得令，但不得力，地支又无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，虽得令但不旺，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，卯月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，卯月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，卯月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，卯月食神得令。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，天干不透，卯月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，天干不透，卯月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，在卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，在卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，得令而旺，帮身有力。"
                End If
                ' The month-own test for 卯 is count 4 >= 2, so a second 卯 beyond the month is
                ' needed. Example: month 卯 plus year 卯 gives 2, and the sentence fires. Month 卯
                ' with an hour 寅 leaves count 4 at 1, so this line is skipped and the 寅 line above
                ' fires through flag 9.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，得令而旺，帮身有力。"
                End If
            End If

            ' 辰 block. The wealth stems are unconditional. 比劫 keep both rooted and rootless forms.
            ' The branch pass judges 偏财 by counts 5 and 11, the 辰 and 戌 entries, while 正财 keeps
            ' flag 5.
            If 月支 = "辰" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生辰月，处衰地，得木之余气，财临旺地。"
                ' The 比劫 root uses only counts 3 and 4. The 辰 month adds to count 5, so an exposed
                ' 比肩 in a chart with no 寅 or 卯 takes the second-pass sentence instead of this one.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，且地支有强根，春天木旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，且地支有强根，春天木旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在辰月不得令，但地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在辰月不得令，但地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在辰月不得令，但地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在辰月得令，地支又有强根，食神泄身有力。"
                End If
                ' The wealth stem lines fire on the flag alone and have no rootless form below. So
                ' this block's second pass lists 比劫, officers, output and 印, but not 财.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在辰月不得令，但地支有强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在辰月得令，偏财有力。"
                End If
                ' The 印 root counts 1 and 12 (子 and 亥). The month 辰 adds nothing to them, so an
                ' exposed 正印 with no 子 or 亥 goes to the second-pass sentence rather than this one.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，辰为水库，且地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，辰为水库，且地支有强根，偏印有力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，地支没有强根，得辰月余气还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，地支没有强根，得辰月余气还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在辰月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在辰月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽在辰月得令，但地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在辰月库地还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在辰月库地还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，辰月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，辰月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，辰月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，辰月食神无力。"
                End If
                ' Here 正财 in the branches uses plain flag 5. In this month the count test is
                ' applied to 偏财 on the next line, not here.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，虽天干不透，辰月正财有力。"
                End If
                ' 偏财 in the branches is judged from counts 5 and 11, the 辰 and 戌 entries, because
                ' the month 辰 contributes one. Example: month 辰 plus day 戌 gives 1 + 1 = 2, and
                ' the sentence fires. Month 辰 alone gives 1, and it is skipped.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，虽天干不透，辰月偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，在辰月库地还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，在辰月库地还有一点力。"
                End If
                ' The 比劫 branch lines use flags 9 and 10 directly. Both sentences are added when
                ' both flags are set, as long as neither 比劫 stem is exposed.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，得辰月余气而有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，得辰月余气而有力。"
                End If
            End If

            ' 巳 block. The 食伤 stems fire unconditionally. The second pass covers officers, 比劫,
            ' wealth and 印, in that order, with no output lines. In the branch pass the month-own
            ' test is count 6 >= 2 for 巳, and 午 keeps flag 3.
            If 月支 = "巳" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生巳月，处病地，不得令，食神临旺地。"
                ' The 比劫 root stays counts 3 and 4. The month 巳 adds only to count 6, so 比肩 with
                ' no 寅 or 卯 in the chart falls to the rootless sentence in the second pass.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，虽不得令，但地支有强根帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，乙在巳月处沐浴之地，地支又有强根帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在巳月不得令，但地支有强根，制木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得势，不过地支有强根，制木还算有力。"
                End If
                ' In a 巳 month, output stems need only their flag. With 伤官 and 食神 both exposed,
                ' both sentences are appended, identical apart from the god's name.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                ' The wealth root uses the four earth counters. Example: 未 in the hour branch
                ' makes count 8 = 1 and the sum 1, so an exposed 正财 gets this sentence and its = 0
                ' twin in the second pass is skipped.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺，地支又有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺，地支又有强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在巳月不得令，虽地支有强根，难得言旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在巳月不得令，虽地支有强根，难得言旺。"
                End If
                ' The second pass here opens with officers and then 比劫, before wealth and 印. The
                ' sentences join the label in that order, unlike the 子 block, where 比劫 come first.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，失令而衰，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽得令但不旺，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在巳月处病地，且地支无强根，比肩帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令但不得力，地支又无强根，劫财帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在巳月得令而旺，但地支没有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在巳月得令而旺，但地支没有强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，失令地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，失令地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，巳月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，巳月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，得令而旺。"
                End If
                ' Count 6 >= 2 is the test for the month's own 巳: the month gives one, and one
                ' more is needed. Example: month 巳 and year 巳 give 2, and the sentence fires. With
                ' only the month 巳 this 食神 sentence is not added, though the 午 line above can
                ' still fire on flag 3.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，在巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，在巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，虽是天干之禄，但巳月火旺木衰。"
                End If
                ' 卯 is not the month branch here, so the 卯 line tests TenGodInBranches(10),
                ' and a single 卯 is enough. The 寅 line above it fires on TenGodInBranches(9)
                ' alone. Both lines use their plain flags.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，虽是天干之刃，但巳月火旺木衰。"
                End If
            End If

            ' The 午 block repeats the 巳 layout with 午 as the month. Output stems are
            ' unconditional, and the second pass again opens with officers. The month-own test
            ' becomes count 7 >= 2, and 巳 falls back to flag 4.
            If 月支 = "午" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生午月，处死地，不得令，伤官临旺地。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，虽不得令，但地支有强根帮身有力。"
                End If
                ' 劫财 shares the 寅 and 卯 sum with 比肩. Both stems exposed with a single 寅 yields two
                ' rooted sentences in a row.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，乙在午月处长生之地，地支又有强根帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在午月不得令，但地支有强根，制木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得势，不过地支有强根，制木还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺，地支又有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺，地支又有强根。"
                End If
                ' The 印 root counts 1 and 12, and the month 午 is count 7, so the month never
                ' contributes. Example: 子 in the day branch gives 1 and the rooted sentence;
                ' without 子 or 亥, the second-pass sentence is used.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在午月不得令，虽地支有强根，但夏天火旺水衰。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在午月不得令，虽地支有强根，但夏天火旺水衰。"
                End If
                ' The second pass for 午 covers officer, 比劫, wealth and 印 lines. Each is the = 0
                ' complement of a first-pass line on the same sum.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，失令而衰，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽得令但不旺，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在午月处死地，且地支无强根，比肩帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令但不得力，地支又无强根，劫财帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在午月得令而旺，但地支没有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在午月得令而旺，但地支没有强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，失令地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，失令地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，午月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，午月七杀无力。"
                End If
                ' The month-own 午 test is count 7 >= 2. Example: month 午 plus hour 午 gives 2, and
                ' the sentence is added. Month 午 alone gives 1, and it is skipped. The 巳 line
                ' below keeps flag 4.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，在午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，在午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，虽是天干之禄，但与午化火泄身。"
                End If
                ' As in the 巳 block, one 卯 is enough because the month is 午, just as
                ' one 寅 on the line above is enough.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，虽是天干之刃，但午月木处死地。"
                End If
            End If

            ' 未 block. The wealth stems are unconditional again. The second pass covers 比劫,
            ' officers, output and 印. The branch pass judges 正财 by counts 8 and 2, the 未 and 丑
            ' entries, since the month is 未.
            If 月支 = "未" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生未月，处墓地，不得令，财临旺地。"
                ' The rooted 比劫 test counts only 寅 and 卯; the 未 month adds to count 8, which is
                ' outside this sum.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，临月令库地，且地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，临月令库地，且地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽在未月不得令，但地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺，且地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在未月得火之余气，且地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在未月得火之余气，且地支有强根，食神有力。"
                End If
                ' The wealth stem lines here need only the flag and have no rootless counterparts,
                ' so flag 5 alone always produces this sentence in a 未 month.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在未月不得令，但地支有强根，偏财旺而有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在未月不得令，虽地支有强根，正印不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在未月不得令，虽地支有强根，偏印不旺。"
                End If

                ' The second pass mirrors the first for 9, 10, 1, 2, 3, 4, 7 and 8. There are no
                ' lines for 5 or 6, because their first-pass lines carry no root test.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在未月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在未月得令，但地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在未月得令，但地支无强根，伤官不算太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽在未月临火之余气，但地支无强根，食神不算太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在未月不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在未月不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，未月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，未月七杀进气，还有一点力量。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，虽天干不透，夏末火有余气。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，虽天干不透，夏末火有余气。"
                End If
                ' The 正财 branch test adds counts 8 and 2 (未 and 丑). Example: month 未 plus year 丑
                ' gives 1 + 1 = 2, and the sentence fires. Month 未 with no other 丑 or 未 gives 1,
                ' and it is skipped. 偏财 on the next test keeps flag 6.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(2) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，虽天干不透，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，虽天干不透，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，失令而衰。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，失令而衰。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，日主得强根，禄旺帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，日主得强根，羊刃旺而帮身有力。"
                End If
            End If

            ' 申 block. The officer stems fire on the flag alone and have no rootless lines, so the
            ' second pass begins with output. In the branch pass 申 itself needs count 9 >= 2, and
            ' 酉 is tested by flag 1.
            If 月支 = "申" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生申月，处绝地，不得令，七杀临旺地，旺金乘权，木气衰弱。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根，帮身力量有限。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根，帮身力量有限。"
                End If
                ' Officer stems need only their flag in a 申 month. When both are exposed, both
                ' sentences are appended back to back.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但不得力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，因地支有强根而旺。"
                End If
                ' The wealth root test uses all four earth counters. The month 申 is count 9 and
                ' contributes nothing to this sum.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，不过地支有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，因地支有强根而旺。"
                End If
                ' 印 roots are 子 and 亥, counts 1 and 12. One of either gives a nonzero sum and this
                ' rooted sentence; otherwise the matching second-pass line fires.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在申月不得令但得势，且地支有强根，化杀生身有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令而旺，且地支有强根，化杀生身有力。"
                End If

                ' The second pass for 申 covers output, 比劫, wealth and 印, in that order. Each line
                ' is the = 0 twin of a first-pass line.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但不得力，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在申月处绝地，且地支无强根，比肩帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，且地支无强根，劫财帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，且地支没有强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支没有强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在申月不得令但得势，正印不弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在申月得长生，偏印有力。"
                End If
                ' 酉 is not the month here, so flag 1 alone gates the 正官 branch sentence. The 申
                ' line after it uses a count instead.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，得令而旺。"
                End If
                ' The month-own 申 test is count 9 >= 2. Example: month 申 plus day 申 gives 2, and
                ' the sentence fires. Month 申 alone gives 1, and it is skipped, while a 酉
                ' elsewhere can still fire the line above.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，在初秋无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，在初秋无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支正财，失令而弱。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支偏财，失令而弱。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，申月得生。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，虽是天干之禄，但受月令冲克而无力。"
                End If
                ' This is the same rule as in the 巳 and 午 blocks: in the 申 month a lone 卯 produces
                ' the sentence through flag 10. The 寅 line above uses the plain flag too.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，虽是天干之刃，但申月木处绝地。"
                End If
            End If

            ' The 酉 block mirrors 申, with 申 and 酉 swapping roles in the branch pass: 酉 needs count
            ' 10 >= 2, and 申 is tested by flag 2. Officer stems are again unconditional, with no
            ' rootless forms.
            If 月支 = "酉" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生酉月，处胎地，不得令，正官临旺地，旺金乘权，木气衰弱。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根，帮身力量有限。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根，帮身力量有限。"
                End If
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但不得力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，因地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，不过地支有强根。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，因地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在酉月不得令但得势，且地支有强根。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令而旺，且地支有强根，生身有力。"
                End If

                ' As in 申, the second pass for 酉 opens with output. An exposed 伤官 with counts 6
                ' and 7 both zero lands here rather than in the rooted line.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但不得力，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在酉月处胎地，且地支无强根，比肩帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在酉月处绝地，且地支无强根，劫财帮身无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，且地支没有强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支没有强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在酉月不得令但得势，正印不弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在酉月处沐浴之地，偏印有力。"
                End If
                ' The month-own 酉 test is count 10 >= 2. Example: month 酉 plus year 酉 gives 2, and
                ' the sentence is added. Month 酉 alone gives 1, and it is skipped.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，在仲秋无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，在仲秋无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支正财，失令而弱。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支偏财，失令而弱。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，酉月得生。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，虽是天干之禄，但酉月木处绝地。"
                End If
                ' In the 酉 month, too, the 卯 line uses TenGodInBranches(10). The 寅 line above fires on
                ' TenGodInBranches(9) alone.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，虽是天干之刃，但受月令冲克而无力。"
                End If
            End If

            ' 戌 block. The wealth stems are unconditional. The branch pass judges 偏财 by counts 11
            ' and 5 (戌 and 辰) since the month is 戌, while 正财 keeps flag 5.
            If 月支 = "戌" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生戌月，处养地，不得令，财临旺地。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，失令但地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，失令但地支有强根，帮身有力。"
                End If
                ' The officer root counts 9 and 10. The 戌 month adds only to count 11, so an
                ' exposed 正官 needs 申 or 酉 elsewhere for this sentence.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月得金之余气，且地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月得金之余气，且地支有强根，制木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在戌月临火库，且地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在戌月临火库，且地支有强根，食神有力。"
                End If
                ' The wealth stems fire on the flag alone, and the second pass below has no wealth
                ' lines.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在戌月不得令，但地支有强根，正财旺而有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在戌月不得令，但地支有强根，偏财旺而有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在戌月不得令，但地支有强根，正印不弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在戌月得令，且地支有强根，偏印不弱。"
                End If

                ' The second pass covers 比劫, officers, output and 印. Each is the = 0 complement of
                ' its rooted twin above.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，但地支没有强根，比肩较弱。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，但地支没有强根，劫财较弱。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月得令，但地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月得金之余气，但地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在戌月临火库，但地支无强根，伤官不算太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在戌月临火库，但地支无强根，食神不算太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在戌月不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在戌月得令，但地支无强根，偏印无力。"
                End If
                ' The officer branch lines use flags 1 and 2 directly. Both sentences are added
                ' when both flags are set, as long as neither officer stem is exposed.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，戌月官星有气。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，戌月七杀有气。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，虽天干不透，午戌合火有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，虽天干不透，正财有力。"
                End If
                ' The 偏财 branch test adds counts 11 and 5 (戌 and 辰). Example: month 戌 plus day 辰
                ' gives 1 + 1 = 2, and the sentence fires. Month 戌 alone gives 1, and it is
                ' skipped.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，虽天干不透，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，天干不透，戌土止水。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，天干不透，戌土止水。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，日主得强根，禄旺帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，日主得强根，羊刃旺而帮身有力。"
                End If
            End If

            ' The 亥 block follows the 子 block almost line for line. 印 stems are unconditional with
            ' no rootless form, and all other gods appear in both passes. In the branch pass the
            ' month-own test moves to 亥 as count 12 >= 2, and 子 falls back to flag 7.
            If 月支 = "亥" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "甲日干生亥月，处长生之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，且地支有强根，水木两旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，且地支有强根，水木两旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，虽得令但不得力，地支有强根，不过寒金之力终归有限。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，虽在亥月不得力，但地支有强根，不过寒金之力终归有限。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，虽在亥月不得令，但地支有强根，不过冬火无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，虽在亥月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                End If
                ' The wealth root sums the four earth counters; 亥 is count 12 and does not enter.
                ' Example: 丑 in the year branch gives 1 and this sentence. No earth branch gives 0
                ' and the rootless 正财 line below.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，虽在亥月不得令，但地支有强根，己土可制水培木。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，虽在亥月不得令，但地支有强根，戊土可制水培木。"
                End If
                ' 印 stems need only the flag in a 亥 month, and there is no = 0 counterpart further
                ' down.
                If FourPillarsChart.TenGodInStems(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，在亥月得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，在亥月得令有力。"
                End If

                ' The second pass for 亥 covers 9, 10 and 1 to 6. Indices 7 and 8 are absent
                ' because their first-pass lines are unconditional.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，但地支没有强根，木不算旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令但不得力，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在亥月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在亥月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在亥月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在亥月不得令，且地支无强根，偏财无力。"
                End If
                ' The third pass for 亥 starts here. Only the 亥 line uses a count. Every other
                ' branch sentence rests on its flag plus both stems of its pair being unexposed.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正官，天干不透，亥月官星无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金七杀，天干不透，亥月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火伤官，天干不透，亥月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火食神，天干不透，亥月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正财，但天干不透，亥月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏财，但天干不透，亥月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水正印，得令而旺。"
                End If
                ' The month-own 亥 test is count 12 >= 2. Example: month 亥 plus hour 亥 gives 2, and
                ' the sentence is added. Month 亥 alone gives 1, and it is skipped, while a 子
                ' anywhere still fires the line above through flag 7.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木比肩，日主得强根，禄旺帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木劫财，日主得强根，羊刃旺而帮身有力。"
                End If
            End If

        End If

    End Sub

End Module
