''' <summary>
''' Builds a Chinese-language reading for a chart whose day stem is 辛 and appends it to the shared
''' string BaZiPatternDeterminer.YearLabel. Apart from the two parameters, it reads only three
''' arrays on FourPillarsChart: TenGodInStems, TenGodInBranches and TwelveStageCounts. Something
''' else must fill those arrays before this runs. For whichever of the twelve month branches
''' matches, the text is built in three steps: an opening month sentence, one sentence for each ten
''' god exposed in the stems (picked by whether its branch-root count is zero), then sentences for
''' ten gods found only in the branches. Nothing here clears YearLabel, so a caller must reset it
''' between charts or the readings pile up.
''' </summary>
Module BaziTextGenerator
    ''' <summary>
    ''' Both arguments are only read, never assigned, so passing them ByRef has no effect on the
    ''' caller. If dayStem is not 辛 (including Nothing, which compares like an empty string), the
    ''' outer test fails and YearLabel is left unchanged. The twelve month tests are separate If
    ''' blocks, not ElseIf. One string can equal only one branch, so at most one block runs, and an
    ''' unlisted monthBranch runs none. The code reads TenGodInStems and TenGodInBranches up to
    ''' index 10 and TwelveStageCounts up to index 12, so those arrays must be at least that large.
    ''' </summary>
    Public Sub DescribeXinDayMaster(ByRef dayStem As String, ByRef monthBranch As String)
        ' Every sentence is appended in the order its If appears. Moving blocks around changes the
        ' order of sentences in the final text but not which ones are chosen. Each condition uses
        ' And, not AndAlso, so both sides are always evaluated. That means every array index named
        ' in a condition is read even when the stem flag is False.
        If dayStem = "辛" Then
            ' Index scheme used by every month block. TenGodInStems(n) and TenGodInBranches(n) run
            ' from 1 to 10 in the order 正官, 七杀, 伤官, 食神, 正财, 偏财, 正印, 偏印, 比肩, 劫财, as the text
            ' appended for each index shows. TwelveStageCounts is numbered by branch instead. The
            ' single-index >= 2 tests tie index 1 to 子, 3 to 寅, 4 to 卯, 6 to 巳, 7 to 午, 9 to 申, 10
            ' to 酉 and 12 to 亥. Indexes 2, 5, 8 and 11 are only ever used in sums.
            If monthBranch = "子" Then
                ' The 子 month's opening sentence is appended before any condition is tested. It
                ' therefore always starts this month's text, even for a chart with no exposed ten
                ' god and no matching branch flag.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生子月，处长生之地，得令但不得力，水冷金寒，食神临旺地。"
                ' Root test for 正官: the 巳 and 午 counts (indexes 6 and 7) are added. Example: one 午
                ' and no 巳 gives 0 + 1 = 1, which is not 0, so the wording with a strong branch
                ' root is chosen. A partner test further down uses = 0 for the same sum. Because
                ' both compare the same integer with 0, exactly one of the pair fires whenever
                ' TenGodInStems(1) is True.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，虽地支有强根也不旺。"
                End If
                ' 七杀 uses the same 巳 + 午 total as 正官. If both stems are exposed, each gets its own
                ' sentence, and both sentences take the same rooted or rootless branch, since the
                ' sum is identical.
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，虽地支有强根也不旺。"
                End If
                ' In the 子 month, 伤官 is tested with no root sum, and the rootless section later in
                ' this block has no index 3 or 4 entry. An exposed 伤官 therefore always gets this
                ' one sentence, whatever the 子 and 亥 counts are.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                ' 食神 gets the same unconditional treatment as 伤官 in this month. The water-branch
                ' counts at indexes 1 and 12 are not consulted for either of them.
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                ' Wealth root: the 寅 and 卯 counts (indexes 3 and 4) are added. Example: a chart
                ' with one 卯 and no 寅 gives 0 + 1 = 1, so this rooted sentence is appended and the
                ' = 0 test for 正财 further down is skipped. If both counts are 0, only that later
                ' rootless sentence appears.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，且地支有强根而旺。"
                End If
                ' 偏财 shares the 寅 + 卯 total with 正财, so when both stems are exposed their rooted
                ' or rootless wording always agrees.
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令但得生，地支有强根而旺。"
                End If
                ' Resource root: the four counts at indexes 2, 5, 8 and 11 are added. The later >=
                ' 2 tests pair these as 丑 with 未 and 辰 with 戌. Any one of them is enough to make
                ' the sum non-zero. Example: a single 辰 gives 0 + 1 + 0 + 0 = 1, which counts as
                ' rooted.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                ' 偏印 uses the same four-count resource total as 正印 just above, so the two always
                ' land on the same side of the rooted/rootless split.
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                ' Companion root: the 申 and 酉 counts (indexes 9 and 10) are added. 比肩 and 劫财 both
                ' choose their wording from this one total. Example: a chart with two 酉 and no 申
                ' gives 0 + 2 = 2, which is rooted. The size of the total makes no difference to
                ' the text, only whether it is zero.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在子月得令，虽地支有强根也不太旺。"
                End If
                ' Paired with the 比肩 test above. The only difference in the appended sentence is
                ' whether the month counts as in season for 劫财.
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在子月不得令，虽地支有强根也不太旺。"
                End If
                ' Start of the rootless half of the stem pass. These tests repeat the rooted ones
                ' above with = 0 in place of <> 0. If you change a root group (which counts are
                ' summed), change both halves together. Otherwise a chart could get two sentences
                ' for one exposed stem, or none.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，且地支无强根，正官无力。"
                End If
                ' Rootless 七杀, the partner of the 巳 + 午 rooted test earlier in the block. A chart
                ' with 七杀 exposed and neither 巳 nor 午 present ends up here.
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，且地支无强根，七杀无力。"
                End If
                ' This rootless list has no 伤官 or 食神 entry because their earlier tests had no root
                ' condition. Adding one here would give those stems a second sentence.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财不太旺。"
                End If
                ' Rootless 偏财. Example: 偏财 exposed, 寅 count 0 and 卯 count 0 gives a sum of 0, so
                ' this sentence is appended in place of the rooted one.
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令但得生，地支无强根，偏财无力。"
                End If
                ' Rootless 正印 needs all four earth counts to be zero. A single 丑, 辰, 未 or 戌
                ' anywhere moves the chart to the rooted wording instead.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                ' Rootless 比肩 and 劫财 close the 子-month stem pass. Across both halves, each of the
                ' ten stem indexes has exactly one sentence per chart when exposed.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在子月得令，但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在子月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only pass. A ten god is described from the branches only when neither
                ' member of its pair is exposed in the stems, so a stem sentence above and a
                ' branch sentence here never cover the same pair. Both members of a pair can still
                ' be appended. Example: 巳 and 午 both flagged, with no 正官 or 七杀 stem, gives two
                ' sentences here.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，子月无力。"
                End If
                ' Uses the same stem gate as the 正官 line above. Because of that gate, a 七杀 branch
                ' sentence is suppressed whenever either the 正官 stem or the 七杀 stem is exposed,
                ' not only 七杀.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，子月无力。"
                End If
                ' The gate here is stems 3 and 4. Those were appended unconditionally earlier in
                ' this month, so whenever either is exposed, both branch sentences for the pair
                ' are skipped.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，得令有力。"
                End If
                ' For the branch that matches the month itself, the test changes from
                ' TenGodInBranches(4) to TwelveStageCounts(1) >= 2, meaning at least two 子.
                ' Example: a count of 1 fails and nothing is appended for 子, while a count of 2
                ' passes. Every other month makes the same swap for its own branch, and the
                ' branches that are not the month keep using their flag.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，得令有力。"
                End If
                ' Wealth branch sentences rely only on TenGodInBranches(5) and (6). The wealth
                ' root counts used in the stem pass are not consulted here.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，得生而旺。"
                End If
                ' The 正印 and 偏印 branch sentences, unlike the others, name no branch. They depend
                ' on flags 7 and 8 alone, so any branch the flag-filling code marks as resource
                ' triggers the same wording.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，子月无力。"
                End If
                ' Metal companions in the 子 month: 酉 and 申 both use their flags here. Only the 申
                ' and 酉 months swap one of these for a count test.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，子月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，子月劫财无力。"
                End If
            End If

            ' 丑 month. The stem layout matches 子, but the unconditional pair is now 正印/偏印 (indexes
            ' 7 and 8). 伤官/食神 switch to the water root at indexes 1 and 12, with matching rootless
            ' entries later.
            If monthBranch = "丑" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生丑月，处养地，不得令，土冻金寒。"
                ' 正官 in the 丑 month keeps the same 巳 + 午 root test used in 子. Only the month name
                ' in the sentence changes.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，虽地支有强根也不旺。"
                End If
                ' Water root for 伤官/食神: the 子 and 亥 counts (indexes 1 and 12) are added. Example:
                ' one 亥 gives 0 + 1 = 1, so the rooted wording is used. With neither present the
                ' total is 0, and the = 0 test below appends the rootless wording instead.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，地支有强根，不得令但得力。"
                End If
                ' 食神 shares the 子 + 亥 total with 伤官, and its rootless partner follows later in
                ' this block.
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，地支有强根，得令而旺。"
                End If
                ' Wealth in the 丑 month still uses the 寅 + 卯 total. The only difference from 子 is
                ' the in-season wording for 偏财.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根而旺。"
                End If
                ' In the 丑 month, 正印 takes no root sum, so the earth total of indexes 2, 5, 8 and
                ' 11 is never consulted for it. The rootless section below skips indexes 7 and 8.
                ' This sentence is therefore all an exposed 正印 receives.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不太旺。"
                End If
                ' 偏印 matches 正印 here: it is appended unconditionally and has no rootless partner.
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不太旺。"
                End If

                ' Rooted 比肩 uses the 申 + 酉 total. Example: one 申 gives 1 + 0 = 1, so this sentence
                ' is appended and the rootless 比肩 line further down is skipped.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在丑月临库地，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在丑月临库地，地支有强根而旺。"
                End If
                ' Rootless half for the 丑 month. It covers indexes 1 to 6, 9 and 10, exactly the
                ' stems that had rooted tests above.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，且地支无强根，七杀无力。"
                End If
                ' The rootless 伤官 fires when both the 子 and 亥 counts are 0. Keep this = 0 test
                ' tied to the same two indexes as the rooted test above.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，但地支无强根而无力。"
                End If
                ' Rootless 正财 in the 丑 month. Its wording matches the 子 month's rootless 正财
                ' sentence.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If


                ' Rootless 比肩 and 劫财 close the 丑 stem pass. Together with the unconditional 7 and
                ' 8 above, every exposed stem index has exactly one sentence.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在丑月临库地，地支无强根，比肩力弱。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在丑月临库地，地支无强根，劫财力弱。"
                End If
                ' The 丑 branch-only pass uses the same gating as 子: a pair is described here only
                ' when neither of its stems is exposed.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，丑月无力。"
                End If
                ' In the 丑 month, 亥 is checked through its flag. Its wording differs from the 子
                ' month's sentence, which called it in season.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，丑月有力。"
                End If
                ' Here 子 is checked through TenGodInBranches(4) like any branch that is not the
                ' month. The count-based swap in this block applies to the resource pair instead.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，丑月有力。"
                End If
                ' 寅 is checked through its flag in the 丑 month. The appended wording describes it
                ' as strong despite the month.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，丑月有力。"
                End If
                ' 正印 keeps its flag-based test in the 丑 month. Only 偏印, on the next check, uses a
                ' count.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，丑月无力。"
                End If
                ' Month-branch test for 丑: the counts at indexes 2 and 8 are added and must reach
                ' 2. Example: 丑 month with a 未 elsewhere gives 1 + 1 = 2, so the 偏印 sentence is
                ' appended. A total of 1 appends nothing. The 未 month block later reuses this same
                ' sum.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，丑月无力。"
                End If
                ' The metal-companion branch flags are handled the same way in the 丑 month as in
                ' 子; only the month named in the sentence changes.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，丑月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，丑月劫财无力。"
                End If
            End If

            ' 寅 month. The unconditional stem pair is now 正财/偏财 (indexes 5 and 6). Every other
            ' exposed stem keeps its root test and has a rootless partner later in the block.
            If monthBranch = "寅" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生寅月，处胎地，不得令，正财临旺地。"
                ' In the 寅 month, 正官's rooted test still sums the 巳 and 午 counts. Only the
                ' sentence changes, now calling it in season.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令但得生，地支有强根而旺。"
                End If
                ' 伤官 in the 寅 month uses the 子 + 亥 water total. Example: one 子 gives 1, so this
                ' rooted sentence is appended.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' Wealth stems are not tested against the 寅 + 卯 root in this month, and the
                ' rootless section skips indexes 5 and 6. An exposed wealth stem gets this
                ' sentence and no other.
                If FourPillarsChart.TenGodInStems(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                ' 正印 goes back to the four-count earth total in the 寅 month. Example: counts of 丑
                ' = 1 and 戌 = 1 give 2, which is non-zero and so rooted.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不旺。"
                End If
                ' The companion root is again the 申 + 酉 total. 比肩 and 劫财 get matching wording in
                ' this month, apart from the stem name.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在寅月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在寅月不得令，虽地支有强根也不旺。"
                End If
                ' Rootless half for the 寅 month covers indexes 1 to 4 and 7 to 10. Wealth is left
                ' out because it was already appended unconditionally above.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，虽地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，且地支无强根，七杀有力。"
                End If
                ' The rootless 伤官 fires when the 子 and 亥 counts are both zero.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，但地支无强根，食神无力。"
                End If
                ' The rootless 正印 needs all four earth counts to be zero. Example: only a 未
                ' present gives 1, which keeps the chart on the rooted wording above.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在寅月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在寅月不得令，且地支无强根，劫财无力。"
                End If
                ' 寅 branch-only pass. The 巳 and 午 sentences are gated on neither 正官 nor 七杀 being
                ' exposed.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，寅月有力。"
                End If
                ' 午 is checked through its flag in the 寅 month. The appended wording here differs
                ' from the 巳 line just above.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，寅月合火有力。"
                End If
                ' The water branch sentences in the 寅 month are gated on stems 3 and 4 both being
                ' absent, and read flags 3 and 4.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神无力。"
                End If
                ' Month-branch swap for 寅: the 正财 sentence requires TwelveStageCounts(3) >= 2
                ' instead of TenGodInBranches(5). Example: two 寅 give 2 and pass, while one gives
                ' 1 and nothing is appended for 正财. The flag is not read in this month.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，得令而旺。"
                End If
                ' 卯 keeps its flag in the 寅 month. The 卯 month below swaps the roles of these two
                ' checks.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，得令而旺。"
                End If
                ' Resource and companion branch checks in the 寅 month are all flag-based, with the
                ' same gating as the earlier months.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，寅月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，寅月劫财无力。"
                End If
            End If
            ' 卯 month. The layout copies the 寅 block line for line, except for the opening
            ' sentence and the month-branch swap. Wealth stems are again unconditional, and the >=
            ' 2 count moves from index 3 to index 4.
            If monthBranch = "卯" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生卯月，处绝地，不得令，偏财临旺地。"
                ' 正官's rooted test in the 卯 month is the same 巳 + 午 sum, with the same wording as
                ' the 寅 block.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' 正财 is unconditional here, as in the 寅 month. There is no rootless 正财 entry
                ' below.
                If FourPillarsChart.TenGodInStems(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                ' 正印's rooted test uses the earth total. Its rootless partner comes later in the
                ' block with the same four indexes.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在卯月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在卯月不得令，虽地支有强根也不旺。"
                End If
                ' Rootless half for 卯. Indexes 5 and 6 are absent here too, so each exposed stem
                ' still gets one sentence.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，虽地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，且地支无强根，七杀有力。"
                End If
                ' The rootless 伤官 requires both water counts to be zero.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，但地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在卯月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在卯月不得令，且地支无强根，劫财无力。"
                End If
                ' 卯 branch-only pass. The gating and wording follow the 寅 month, apart from the
                ' month name.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，卯月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，卯月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神无力。"
                End If
                ' In the 卯 month, 寅 goes back to its TenGodInBranches(5) flag because 寅 is no
                ' longer the month branch.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，得令而旺。"
                End If
                ' Month-branch swap for 卯: at least two 卯 by count replace the 偏财 flag. Example:
                ' counts of 卯 = 2 pass, and a lone 卯 (count 1) appends nothing for 偏财.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，得令而旺。"
                End If
                ' Resource and companion branches in the 卯 month are flag-based, as in 寅.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，卯月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，卯月劫财无力。"
                End If
            End If

            ' 辰 month. 正印/偏印 are again the unconditional stem pair, as in 丑. The month-branch
            ' count test later uses the 辰 + 戌 pair (indexes 5 and 11).
            If monthBranch = "辰" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生辰月，处墓地，不得令，正印临旺地。"
                ' In the 辰 month, 正官 is still split by the 巳 + 午 root total.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在辰月不得令，虽地支有强根而旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total. Example: counts of 子 = 1 and 亥 = 0 give
                ' 1, so this sentence is appended.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在辰月临水库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在辰月临水库，地支有强根而旺。"
                End If
                ' The wealth root is still the 寅 + 卯 total, with different in-season wording for
                ' 正财 and 偏财 in this month.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支有强根而旺。"
                End If
                ' 正印 in the 辰 month has no root condition and no rootless entry below, so this is
                ' its only sentence.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，且地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根而旺。"
                End If
                ' 比肩's rooted test uses the 申 + 酉 total. Both 比肩 and 劫财 get 'not in season'
                ' wording in this month.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在辰月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在辰月不得令，地支有强根也不太旺。"
                End If
                ' Rootless half for 辰 covers indexes 1 to 6, 9 and 10, the complement of the
                ' unconditional pair.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月得令，但地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在辰月不得令，且地支无强根，七杀无力。"
                End If
                ' The rootless 伤官 and 食神 need both the 子 and 亥 counts to be zero.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在辰月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在辰月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财无力。"
                End If
                ' Rootless 比肩 and 劫财 end the 辰 stem pass. They need both the 申 and 酉 counts to be
                ' zero.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在辰月不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在辰月不得令，地支无强根，劫财无力。"
                End If
                ' 辰 branch-only pass. The fire and water branches use their flags, with wording
                ' that names the 辰 month.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，辰月有力。"
                End If
                ' 子 is checked through TenGodInBranches(4). Its appended wording differs from the
                ' 亥 sentence on the line above.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，辰月合水无力。"
                End If
                ' The wealth branch sentences in the 辰 month are flag-based. Both describe wealth
                ' as weak in this month.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，辰月无力。"
                End If
                ' Month-branch swap for 辰: the 辰 and 戌 counts (indexes 5 and 11) are added and
                ' must reach 2, replacing TenGodInBranches(7) for 正印. Example: a 辰 month with a 戌
                ' elsewhere gives 1 + 1 = 2 and appends. A total of 1 skips.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，辰月无力。"
                End If
                ' 偏印 keeps its flag in the 辰 month. Only 正印 uses the count-based test here.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，辰月无力。"
                End If
                ' The companion branch checks in the 辰 month are flag-based.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，辰月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，辰月劫财无力。"
                End If
            End If

            ' 巳 month. The 正官/七杀 stems are unconditional, so the 巳 + 午 root is never used for
            ' stems in this month. The rootless section starts at index 3.
            If monthBranch = "巳" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生巳月，处死地，正官临旺地。"
                ' 正官 in the 巳 month gets this sentence with no root condition and has no rootless
                ' partner below.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                ' 伤官's rooted test uses the water total of indexes 1 and 12.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                ' 正财's rooted test uses the 寅 + 卯 total.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令但泄气，虽地支有强根也不旺。"
                End If
                ' 正印's rooted test uses the earth total. Example: a single 丑 gives 1 + 0 + 0 + 0 =
                ' 1, which counts as rooted.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支有强根而旺。"
                End If
                ' The companion-root sentences use the 申 + 酉 total.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在巳月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令但受克，虽地支有强根也不旺。"
                End If
                ' Rootless section for 巳. It begins at 伤官 because indexes 1 and 2 had no root
                ' split above, which keeps each exposed stem to one sentence.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在巳月不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财无力。"
                End If
                ' The rootless 正印 needs all four earth counts at zero.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印有力。"
                End If
                ' Rootless 比肩 in the 巳 month. It fires when the 申 and 酉 counts are both zero.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在巳月不得令，且但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令，地支无强根，劫财无力。"
                End If
                ' Month-branch swap for 巳: at least two 巳 by count replace the 正官 flag. Example:
                ' TwelveStageCounts(6) = 2 appends the sentence, and 1 does not.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，得令而旺。"
                End If
                ' 午 is checked through its flag in the 巳 month. This sentence, like the 巳 one,
                ' carries no 'not exposed' clause, even though both are gated on the 正官 and 七杀
                ' stems being absent.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，得令而旺。"
                End If
                ' The water, wealth, resource and companion branch checks in the 巳 month are all
                ' flag-based, with the usual pairwise stem gate.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，巳月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，巳月劫财无力。"
                End If
            End If

            ' 午 month. The structure is the same as 巳: 正官/七杀 are unconditional and the rootless
            ' pass runs from 伤官 onward. The month-branch swap moves to 午, so 巳 goes back to its
            ' flag.
            If monthBranch = "午" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生午月，处病地，七杀临旺地。"
                ' 正官 in the 午 month has no root condition, so only this sentence describes it when
                ' exposed.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total. Example: counts of 亥 = 1 give 1, so this
                ' sentence is appended.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令但泄气，虽地支有强根也不旺。"
                End If
                ' 正印's rooted test uses the earth total, with the same wording as the 巳 block.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在午月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令但受克，虽地支有强根也不旺。"
                End If
                ' Rootless section for 午. It leaves out indexes 1 and 2 because they were
                ' unconditional above.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财无力。"
                End If
                ' The rootless 正印 appends when the 丑, 辰, 未 and 戌 counts are all zero.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在午月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令，但地支无强根，劫财无力。"
                End If
                ' 巳 is checked through its flag in the 午 month, with the same wording the 巳 month
                ' used for its count-based 巳 sentence.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，得令而旺。"
                End If
                ' Month-branch swap for 午: TwelveStageCounts(7) must be at least 2. Example: two 午
                ' pass, and a single 午 appends nothing for 七杀.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，得令而旺。"
                End If
                ' The remaining 午-month branch checks are flag-based and gated by their stem
                ' pairs.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，午月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，午月劫财无力。"
                End If
            End If

            ' 未 month. It follows the 丑/辰 layout: 正印/偏印 are unconditional and the other eight
            ' stems are split by their root totals.
            If monthBranch = "未" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生未月，处衰地，不得令，偏印临旺地。"
                ' 正官's rooted test uses the 巳 + 午 total. The wording in this month says it is
                ' strong because of that root.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在未月不得令，但地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在未月得令，且地支有强根而旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                ' 正财's rooted test uses the 寅 + 卯 total. Example: one 寅 gives 1 + 0 = 1, which is
                ' rooted.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在未月临木库，地支有强根而旺。"
                End If
                ' 正印 in the 未 month is appended unconditionally and has no rootless counterpart
                ' below.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，但地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令而旺。"
                End If
                ' The rooted companion test uses 申 + 酉. The wording differs between 比肩 and 劫财
                ' here.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令，地支有强根而旺。"
                End If
                ' Rootless half for 未. It covers indexes 1 to 6, 9 and 10, matching the rooted
                ' tests above one for one.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，但地支无强根，七杀不太旺。"
                End If
                ' The rootless 伤官 and 食神 need both the 子 and 亥 counts at zero.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                ' Rootless 比肩 and 劫财 end the 未 stem pass.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，地支无强根，比肩力弱。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令，地支无强根，劫财力弱。"
                End If
                ' 未 branch-only pass. The fire branches use their flags, and the wording here says
                ' they have strength.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，未月无力。"
                End If
                ' 正印 keeps its flag in the 未 month. Only 偏印, on the next check, uses the count
                ' test.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，未月有力。"
                End If
                ' Month-branch swap for 未, using the same 丑 + 未 sum as in the 丑 month. Example: 未
                ' month with a 丑 elsewhere gives 1 + 1 = 2 and appends. A total of 1 skips.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，未月有力。"
                End If
                ' The companion branches in the 未 month are flag-based.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，未月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，未月劫财无力。"
                End If
            End If

            ' 申 month. The unconditional stem pair is 比肩/劫财 (indexes 9 and 10), so the 申 + 酉 root
            ' is never used for stems here. The rootless section covers indexes 1 to 8.
            If monthBranch = "申" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生申月，处帝旺之地，得令而旺。"
                ' 正官's rooted test uses the 巳 + 午 total.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得力，地支有强根也不太旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total. Example: counts of 子 = 1 and 亥 = 1 give
                ' 2, which is rooted.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                ' 正印's rooted test uses the earth total.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，虽地支有强根也不太旺。"
                End If
                ' 比肩 in the 申 month has no root condition and no rootless partner, so this
                ' sentence is its only description.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' Rootless half for 申, from 正官 through 偏印. There is no companion entry because 9
                ' and 10 were unconditional.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得力，地支无强根，七杀无力。"
                End If
                ' The rootless 伤官 fires when both water counts are zero.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，虽地支无强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令但得生，地支无强根，食神不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                ' Rootless 正印 and 偏印 end the 申 stem pass. They need all four earth counts at zero.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If

                ' 申 branch-only pass. The fire branches use their flags, with wording that calls
                ' them weak.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官有力。"
                End If
                ' 子 is checked through its flag in the 申 month. Its wording differs from the 亥
                ' sentence above.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神合水有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，偏财无力。"
                End If
                ' The resource branch checks in the 申 month are flag-based.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，申月无力。"
                End If
                ' 酉 goes through TenGodInBranches(9) in the 申 month. Only 申 uses a count here.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，得令而旺。"
                End If
                ' Month-branch swap for 申: TwelveStageCounts(9) >= 2. TenGodInBranches index 10
                ' and TwelveStageCounts index 9 both stand for 申, because the flags are numbered
                ' by ten god and the counts by branch. Keep the two schemes apart when editing.
                ' Example: two 申 pass, and one appends nothing.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，得令而旺。"
                End If
            End If

            ' 酉 month. It mirrors the 申 block. At the end, the count test moves to index 10 (酉)
            ' and 申 goes back to its flag.
            If monthBranch = "酉" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生酉月，处临官之地，得令而旺。"
                ' 正官's rooted test uses the 巳 + 午 total, with the same wording as the 申 block.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得力，地支有强根也不太旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                ' 正印's rooted test uses the earth total.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，虽地支有强根也不太旺旺。"
                End If
                ' 比肩 is unconditional in the 酉 month, as in 申. There is no rootless 比肩 below.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' Rootless half for 酉 covers indexes 1 to 8, the complement of the unconditional
                ' companion pair.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令但不得力，地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，虽地支无强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令但得生，地支无强根，食神不太旺。"
                End If
                ' The rootless 正财 needs both the 寅 and 卯 counts at zero.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                ' 酉 branch-only pass. The fire, water, wealth and resource branches use their
                ' flags.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，偏财无力。"
                End If
                ' The resource branch checks in the 酉 month are flag-based and name the 酉 month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，酉月无力。"
                End If
                ' Month-branch swap for 酉: TwelveStageCounts(10) must be at least 2, replacing the
                ' 比肩 flag. Example: two 酉 append the sentence, and one does not.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，得令而旺。"
                End If
                ' 申 goes back to TenGodInBranches(10) in the 酉 month, with the same wording as the
                ' 申 month's count-based sentence.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，得令而旺。"
                End If
            End If

            ' 戌 month. 正印/偏印 are unconditional, and the month-branch swap uses the 辰 + 戌 sum, as
            ' in the 辰 block.
            If monthBranch = "戌" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生戌月，处冠带之地，得令，正印临旺地。"
                ' 正官's rooted test uses the 巳 + 午 total.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月不得令，虽地支有强根也不旺。"
                End If
                ' 伤官's rooted test uses the 子 + 亥 total. Example: one 亥 gives 1, which is rooted.
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根也不旺。"
                End If
                ' 正印 is appended unconditionally in the 戌 month and has no rootless partner below.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根而旺。"
                End If
                ' The companion rooted tests use 申 + 酉. The wording differs between 比肩 and 劫财 in
                ' this month.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在戌月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在戌月不得令，地支有强根而旺。"
                End If
                ' Rootless half for 戌 covers indexes 1 to 6, 9 and 10.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在戌月得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在戌月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                ' Rootless 比肩 and 劫财 end the 戌 stem pass.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在戌月得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在戌月不得令，地支无强根，劫财无力。"
                End If
                ' 戌 branch-only pass. The non-earth branches use their flags, and the wording
                ' calls them weak in this month.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，戌月无力。"
                End If
                ' Month-branch swap for 戌: the 辰 + 戌 counts must reach 2, replacing the 正印 flag,
                ' as in the 辰 month. Example: 戌 month with a 辰 elsewhere gives 2 and appends. A
                ' total of 1 skips.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，戌月有力。"
                End If
                ' 偏印 keeps its flag in the 戌 month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，戌月有力。"
                End If
                ' The companion branch checks in the 戌 month are flag-based.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，戌月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，戌月劫财无力。"
                End If
            End If

            ' 亥 month. The layout matches 子, with 伤官/食神 unconditional. The count test moves to
            ' index 12 (亥), and 子 goes back to its flag.
            If monthBranch = "亥" Then
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "辛日干生亥月，处沐浴之地，得令，伤官临旺地。"
                ' 正官's rooted test uses the 巳 + 午 total.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，虽地支有强根也不旺。"
                End If
                ' 伤官 in the 亥 month is appended with no root condition and has no rootless entry
                ' below.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                ' 正财's rooted test uses the 寅 + 卯 total. Example: one 卯 gives 1, which is rooted.
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令但得生，地支有强根而旺。"
                End If
                ' 正印's rooted test uses the earth total, with the same wording as the 子 month.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                ' 比肩's rooted test uses the 申 + 酉 total.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在亥月得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) <> 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在亥月不得令，虽地支有强根也不太旺。"
                End If
                ' Rootless half for 亥. It leaves out indexes 3 and 4 because they were
                ' unconditional above.
                If FourPillarsChart.TenGodInStems(1) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令但得生，地支无强根，偏财不太旺。"
                End If
                ' The rootless 正印 needs all four earth counts at zero.
                If FourPillarsChart.TenGodInStems(7) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                ' Rootless 比肩 and 劫财 end the 亥 stem pass.
                If FourPillarsChart.TenGodInStems(9) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在亥月得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在亥月不得令，但地支无强根，劫财无力。"
                End If
                ' 亥 branch-only pass. The fire branches use their flags.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火正官，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火七杀，天干不透，亥月无力。"
                End If
                ' Month-branch swap for 亥: TwelveStageCounts(12) >= 2 replaces the 伤官 flag.
                ' Example: two 亥 give 2 and append, while a single 亥 gives 1 and appends nothing
                ' for 伤官.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水伤官，天干不透，得令有力。"
                End If
                ' 子 goes back to TenGodInBranches(4) in the 亥 month, with the same wording as the
                ' 子 month's count-based 子 sentence.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水食神，天干不透，得令有力。"
                End If
                ' The wealth branch sentences in the 亥 month are flag-based.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木正财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木偏财，天干不透，得生而旺。"
                End If
                ' The resource branch checks in the 亥 month are flag-based.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金比肩，天干不透，亥月比肩无力。"
                End If
                ' Last check in the routine. After the 亥 block, nothing else changes YearLabel, so
                ' the caller gets the opening sentence plus whatever the stem and branch passes
                ' added above.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金劫财，天干不透，亥月劫财无力。"
                End If
            End If
        End If
    End Sub
End Module
