''' <summary>
''' Appends Chinese notes on how strong each ten-god relation is to the shared string
''' BaZiPatternDeterminer.YearLabel, for a chart whose day stem is 丁, with the wording chosen by the
''' month branch. The single method reads three indexed tables on FourPillarsChart that must already
''' be filled. TenGodInStems and TenGodInBranches are indexed 1 to 10 in the order the text names
''' them: 正官, 七杀, 伤官, 食神, 正财, 偏财, 正印, 偏印, 比肩, 劫财. TwelveStageCounts is indexed 1 to 12. Nothing here
''' writes those tables or clears YearLabel; the method only adds text after whatever YearLabel
''' already holds.
''' </summary>
Friend Module FortuneNoteWriter

    ''' <summary>
    ''' Takes the day stem and the month branch as strings and returns nothing; its whole result is
    ''' text joined onto YearLabel. Both parameters are ByRef but are never assigned, so the
    ''' caller's variables come back unchanged. For a matching month it writes in three phases.
    ''' First comes a fixed opening sentence. Next comes one sentence for each ten god shown in the
    ''' stems: the rooted or fixed checks run first, then the rootless ones. Last come branch-only
    ''' sentences for any pair that is absent from the stems.
    ''' </summary>
    Public Sub AppendSeasonalNotes(ByRef 日干 As String, ByRef 月令 As String)

        ' Only 丁 is handled. Any other day stem leaves YearLabel exactly as it was, because every
        ' month block sits inside this test.
        If 日干 = "丁" Then

            ' Each month is its own If rather than an ElseIf, so all twelve tests are evaluated.
            ' Because 月令 is never changed inside the method, at most one of them can match, and a
            ' month branch outside these twelve appends nothing. Every block has the same shape:
            ' an opening sentence, then stem sentences whose wording depends on whether the
            ' matching root count is nonzero, then branch-only sentences.
            If 月令 = "子" Then
                ' The opening sentence is unconditional once the month matches. A 丁 chart with a
                ' recognised month therefore always gains at least this text, even when no ten god
                ' is flagged anywhere.
                BaZiPatternDeterminer.YearLabel += "丁日干生子月，处绝地，不得令，七杀临旺地。"
                ' In the 子 block, 正官 and 七杀 in the stems (indexes 1 and 2) each get one fixed
                ' sentence, with no root test and no rootless counterpart. Each one that shows
                ' therefore produces exactly one sentence. The same pair is the one whose branch
                ' check further down uses a count instead of a flag.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If

                ' Operator precedence makes this read as TenGodInStems(3) And ((sum of four
                ' counts) <> 0), because addition binds tighter than the comparison, which binds
                ' tighter than And. For example, counts of 0, 1, 0 and 0 at indexes 2, 5, 8 and 11
                ' sum to 1, so a shown 伤官 takes this rooted sentence. VB's And does not
                ' short-circuit, so all four counts are read even when the stem flag is false, and
                ' every index used must be in range whenever this block runs.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在子月不得令，地支有强根，冬土喜火。"
                End If

                ' 食神 shares the same four-count root test as 伤官. When both show in the stems and
                ' any of those counts is nonzero, both rooted sentences are appended one after the
                ' other.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在子月不得令，地支有强根，冬土喜火。"
                End If

                ' Wealth roots come from counts 9 and 10. With counts(9)=2 and counts(10)=0 the
                ' sum is 2 and this rooted wording is chosen; any value above zero gives the same
                ' text, so the size of the sum never changes the sentence.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在子月不得令，虽地支有强根，寒金力弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，虽长生在子月但不得力，不过地支有强根。"
                End If

                ' Resource roots use counts 3 and 4. Any nonzero sum selects this wording, for 正印
                ' here and for 偏印 in the next check alike.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在子月得令有力，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，虽在子月处病地，但得月令之生，地支有强根而旺。"
                End If

                ' Companion roots use counts 6 and 7. Only the sum matters, so a single count at
                ' either index is enough to move 比肩 and 劫财 from the rootless wording further down
                ' to this rooted wording.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                ' The rootless sentences start here. Each is the exact complement of a rooted
                ' check above for the same index, so a shown ten god gets one sentence, never both
                ' and never neither. Because all rooted checks run first, the output is grouped by
                ' rootedness rather than by ten god. With 伤官 rootless and 正印 rooted, the 正印
                ' sentence lands before the 伤官 one even though 伤官 has the lower index.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在子月不得令，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在子月不得令，且地支无强根，食神无力。"
                End If

                ' The wealth rootless test is the complement of the rooted one on counts 9 and 10.
                ' With both counts at 0, a shown 正财 ends up here instead of in the rooted group.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在子月不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，虽长生在子月但不得力，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在子月得令有力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在子月处病地，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                ' Branch-only sentences start here. Each is guarded by both members of its stem
                ' pair being absent, so a 正官 or 七杀 shown in the stems suppresses both water-pair
                ' branch sentences. The two branch sentences of one pair can still both be
                ' appended when neither stem shows.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，得令而旺。"
                End If

                ' Where other months read the branch flag for 七杀, the 子 block instead needs
                ' counts(1) to reach at least 2. Index 1 is 子's position in the 子-through-亥 order
                ' that each block's self-test follows, so a value of 1 skips the sentence and 2 or
                ' more appends it. Every month block has exactly one such count test, on a member
                ' of the pair whose stem sentences are unconditional.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，虽天干不透，得令而旺。"
                End If

                ' 伤官 and 食神 have separate branch flags (3 and 4) but share one guard, so either
                ' stem showing silences both branch sentences for the pair.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，子月伤官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，子月食神无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，子月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，子月偏财无力。"
                End If

                ' The resource branch sentences are tested independently on flags 7 and 8. A 正印 or
                ' 偏印 already reported from the stems blocks both of them.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，得令而旺，日主得长生。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，得生而旺。"
                End If

                ' The companion pair closes the block. With neither 比肩 nor 劫财 in the stems, flags
                ' 9 and 10 decide independently whether each sentence is added.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，受月令冲克，羊刃帮身无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，但在子月不旺。"
                End If

            End If

            ' The 丑 block follows the 子 shape with a different fixed pair: 伤官 and 食神 now take the
            ' unconditional stem sentences, while 正官 and 七杀 gain rooted and rootless variants. The
            ' self-test also changes, from a single count to a sum over indexes 2 and 8.
            If 月令 = "丑" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生丑月，处墓地，不得令，食神临旺地。"
                ' Officer roots are counts 1 and 12, the positions of 子 and 亥 in the 子-through-亥
                ' order. With counts(1)=0 and counts(12)=1 the sum is 1, so a shown 正官 gets this
                ' rooted sentence and its rootless variant below is skipped.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，地支有强根，冬令官旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，地支有强根，冬令杀旺。"
                End If

                ' There is no root test for 伤官 and 食神 in 丑, so there are no rootless sentences for
                ' them later in this block. Each one that shows yields exactly this one sentence.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在丑月不得令但有根，冬土喜火。"
                End If

                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在丑月不得令但有根，冬土喜火。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月临金库，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月临金库，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在丑月得令有力，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，虽在丑月处衰地，但地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                ' The rootless group here opens with 正官 and 七杀, the complements of the rooted
                ' checks on counts 1 and 12. It then skips straight from 七杀 to 正财, because the
                ' output pair has no rootless form in this month.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在丑月不得令，但冬令水有力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在丑月得令有力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在丑月得令，但地支无强根，不算太旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在丑月不得令，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                ' With the self-test moved to 食神, both water branch sentences here read the plain
                ' flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，虽天干不透，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，丑月伤官不太旺。"
                End If

                ' Instead of flag 4, 食神 in the branches needs counts(2)+counts(8) of at least 2;
                ' index 2 is 丑's position. A pair such as counts(2)=1 and counts(8)=1 reaches 2
                ' and appends the sentence, as does counts(2)=2 alone. counts(2)=1 with
                ' counts(8)=0 does not. 伤官 just above still reads its flag.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，丑月食神不太旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，丑月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，丑月偏财无力。"
                End If

                ' The resource and companion branch sentences in 丑 use the same flags and guards
                ' as in 子; only the wording differs by month.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，得令而旺，日主得长生。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，生身有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，在丑月不旺，羊刃帮身无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，但在丑月不旺。"
                End If

            End If

            ' In 寅 the unconditional stem pair is 正印 and 偏印, and the branch self-test is counts(3)
            ' for 正印. Example: stems showing 正印 and 比肩, with counts(6) and counts(7) both 0, give
            ' the opening sentence, then the 正印 sentence, then the rootless 比肩 sentence. The
            ' branch sentences for both of those pairs are then suppressed by the stem guards.
            If 月令 = "寅" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生寅月，处死地，印旺生身。"
                ' If counts(1)=0 and counts(12)=0, this is false for a shown 正官, which then gets
                ' the rootless officer sentence later in the 寅 block.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令但受克，虽地支有强根，木旺土虚。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，虽地支有强根，木旺土虚。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，不得令，虽地支有强根，春金力弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，虽地支有强根，春金力弱。"
                End If

                ' 正印 and 偏印 skip the root test in 寅, so neither has a rootless sentence further
                ' down.
                If FourPillarsChart.TenGodInStems(7) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在寅月得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在寅月得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，虽处死地但得生，且地支有强根，帮身有力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得令且地支有强根，帮身有力。"
                End If

                ' In the 寅 rootless group, the officer, output, wealth and companion indexes each
                ' get a complement. The resource indexes 7 and 8 are absent because their stem
                ' sentences were unconditional.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而泄气，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令但受克，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，且地支无强根，食神无力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，虽处死地但得生，不过地支无强根，帮身无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在寅月得长生而旺。"
                End If

                ' The 寅 branch phase begins with the water pair, read from flags 1 and 2 under the
                ' usual pair guard.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，春水泄气，力量有限。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，春水泄气，力量有限。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，寅月伤官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，寅月食神无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，与月令相冲克，天干不透，寅月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，寅月偏财无力。"
                End If

                ' 正印 in the branches needs counts(3) of at least 2 instead of flag 7; index 3 is
                ' 寅's position. counts(3)=1 skips the sentence, and 2 or more appends it. 偏印 just
                ' below still reads flag 8.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，得令而旺，日主得长生。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力。"
                End If

                ' This is the last check in 寅. When it and the rest are false, the block ends with
                ' only the opening sentence and any stem sentences added.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，帮身有力。"
                End If

            End If

            ' 卯 mirrors 寅, with the same unconditional pair 正印 and 偏印 and the same root sums. The
            ' self-test moves to counts(4), for 偏印.
            If 月令 = "卯" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生卯月，处病地，印旺生身。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，虽地支有强根，子旺母衰。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而泄气，虽地支有强根，子旺母衰。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令但受克，虽地支有强根，木旺土虚。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，虽地支有强根，木旺土虚。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，不得令，虽地支有强根，春金力弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，虽地支有强根，春金力弱。"
                End If

                ' As in 寅, the resource stems are reported without a root check, so the rootless
                ' group below carries no 正印 or 偏印 entries.
                If FourPillarsChart.TenGodInStems(7) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在卯月得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在卯月得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，虽处病地但得生，且地支有强根，帮身有力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得令且地支有强根，帮身有力。"
                End If

                ' The rootless officer sentence for 卯 complements the rooted officer check, which
                ' also sums counts 1 and 12.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而泄气，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令但受克，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，且地支无强根，食神无力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，虽处病地但得生，不过地支无强根，帮身无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在卯月得令而旺。"
                End If

                ' Both water branch sentences read flags here; the guard requires that neither 正官
                ' nor 七杀 show in the stems.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，春水泄气，力量有限。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，春水泄气，力量有限。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，卯月伤官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，卯月食神无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，卯月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，与月令相冲克，天干不透，卯月偏财无力。"
                End If

                ' In 卯, 正印 in the branches reads flag 7, whereas in 寅 it read a count. The two
                ' resource sentences are tested independently.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，得令而旺，日主得长生。"
                End If

                ' 偏印 needs counts(4) of at least 2; index 4 is 卯's position, so one occurrence
                ' there is not enough.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，帮身有力。"
                End If

            End If

            ' 辰 puts 伤官 and 食神 back in the unconditional stem pair and tests 伤官 in the branches
            ' with counts(5)+counts(11) of at least 2. The officer, wealth, resource and companion
            ' stems each take one of two variants, chosen by their root sums.
            If 月令 = "辰" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生辰月，处衰地，不得令，伤官临旺地。"
                ' The rooted officer test here uses the same counts 1 and 12 as in the other
                ' months; only the wording is specific to 辰.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月临水库，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月临水库，且地支有强根而旺。"
                End If

                ' 伤官 and 食神 have no root test in 辰 and therefore no rootless counterparts below.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在辰月得令又有根，伤官有力。"
                End If

                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在辰月不得令但有根，食神有力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在辰月临木之余气，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在辰月临木之余气，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得令，地支又有强根而旺。"
                End If

                ' The choice between the two officer texts in 辰 depends only on whether
                ' counts(1)+counts(12) is zero; the stem flags are not consulted beyond showing or
                ' not.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月临水库还有一点力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月临水库还有一点力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在辰月临木之余气还有一点力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在辰月临木之余气还有一点力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，且地支无强根，比肩无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，虽得令，但地支无强根，劫财无力。"
                End If

                ' The 辰 branch phase begins with the water pair, read from flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，临辰月水库，正官有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，子辰合水，七杀有力。"
                End If

                ' 伤官 in the branches needs counts(5)+counts(11) to reach 2, where 5 is 辰's
                ' position and 11 is 戌's. counts(5)=1 and counts(11)=1 make 2 and append the
                ' sentence, but counts(5)=1 alone does not. 食神 just below reads flag 4.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，辰月伤官有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，辰月食神有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，辰月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，辰月偏财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，生身有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，生身有力。"
                End If

                ' The companion branch sentences in 辰 read flags 9 and 10. They are suppressed
                ' when either 比肩 or 劫财 shows in the stems.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，为日主之羊刃，在辰月进气而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，在辰月进气而旺。"
                End If

            End If

            ' 巳 uses 比肩 and 劫财 as its unconditional stem pair and tests 劫财 in the branches with
            ' counts(6). The eight other stem ten gods each take a rooted or a rootless sentence.
            If 月令 = "巳" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生巳月，处帝旺之地，得令而旺。"
                ' This is the rooted officer check for 巳. The same sum of counts 1 and 12 picks
                ' between this sentence and the rootless text later in the block.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，虽地支有强根，夏天火旺水弱。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，虽地支有强根，夏天火旺水弱。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在巳月得令，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在巳月得令，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得长生但不得力，虽地支有强根，夏金受克而弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，虽地支有强根，夏金受克而弱。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，得地支强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令但泄气，地支有强根而旺。"
                End If

                ' 比肩 and 劫财 skip the root test in 巳, so the rootless group below ends with the
                ' resource pair rather than the companion pair.
                If FourPillarsChart.TenGodInStems(9) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得令而旺。"
                End If

                ' The 巳 rootless group covers indexes 1 to 8, each the complement of a rooted
                ' check above.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令但受克，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出生身，不得令，且地支无强根，正印无力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出生身，得令但泄气，且地支无强根，偏印无力。"
                End If

                ' In the 巳 branch phase, the water, output, wealth and resource pairs all read
                ' plain flags.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，夏天水弱，正官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，与月令冲克，七杀无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，虽天干不透，巳月伤官得生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，虽天干不透，巳月食神得生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，巳月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，巳月偏财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，夏天子旺母衰。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，夏天子旺母衰。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力。"
                End If

                ' 劫财 in the branches needs counts(6) of at least 2 instead of flag 10; index 6 is
                ' 巳's position. 比肩 just above reads flag 9, so both companion sentences can appear
                ' together.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，帮身有力。"
                End If

            End If

            ' 午 follows the 巳 structure: the unconditional stem pair is again 比肩 and 劫财, and the
            ' self-test moves to counts(7), for 比肩.
            If 月令 = "午" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生午月，处临官之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，虽地支有强根，夏天火旺水弱。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，虽地支有强根，夏天火旺水弱。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在午月得令，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在午月得令，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得长生但不得力，虽地支有强根，夏金受克而弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，虽地支有强根，夏金受克而弱。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，得地支强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令但泄气，地支有强根而旺。"
                End If

                ' As in 巳, each companion stem gets one fixed sentence with no root test.
                If FourPillarsChart.TenGodInStems(9) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得令而旺。"
                End If

                ' The 午 rootless group covers indexes 1 to 8 only, each complementing a rooted
                ' check.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令但受克，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出生身，不得令，且地支无强根，正印无力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出生身，得令但泄气，且地支无强根，偏印无力。"
                End If

                ' In the 午 branch phase, every pair except the companion pair uses flags.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，夏天水弱，正官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，与月令冲克，七杀无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，虽天干不透，午月伤官得生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，虽天干不透，午月食神得生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，午月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，午月偏财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，夏天子旺母衰。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，夏天子旺母衰。"
                End If

                ' 比肩 in the branches needs counts(7) of at least 2 instead of flag 9; index 7 is
                ' 午's position, so a single occurrence there is not enough.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力。"
                End If

                ' 劫财 reads flag 10 here. This is the reverse of 巳, where 劫财 was the counted one
                ' and 比肩 used the flag.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，帮身有力。"
                End If

            End If

            ' 未 again makes 伤官 and 食神 the unconditional stem pair and reuses the 丑 self-test,
            ' counts(2)+counts(8) of at least 2, for 食神.
            If 月令 = "未" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生未月，处冠带之地，得令，食神临旺地。"
                ' This is the rooted officer check for 未. Counts 1 and 12 decide between this
                ' sentence and the rootless officer text.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，虽地支有强根，官星也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，虽地支有强根，七杀也不旺。"
                End If

                ' 伤官 and 食神 are reported without root checks in 未, so no rootless versions appear
                ' for them below.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在未月不得令但有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月得令，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，但地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在未月临木库之地，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在未月临木库之地，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得火之余气，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得火之余气，且地支有强根而旺。"
                End If

                ' The 未 rootless group covers the officer, wealth, resource and companion indexes.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令也无根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令也无根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月虽得令但无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在未月临木库之地，但地支无强根，正印力小。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在未月临木库之地，但地支无强根，不算力小。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得火之余气，但地支无强根，帮身力小。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，得火之余气，但地支无强根，帮身力小。"
                End If

                ' The 未 branch phase begins with the water pair, read from flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，未月不旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，未月不旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，虽天干不透，伤官得令而旺。"
                End If

                ' 食神 in the branches needs counts(2)+counts(8) of at least 2; 8 is 未's position
                ' and 2 is 丑's. counts(8)=1 with counts(2)=0 gives 1 and skips the sentence; one
                ' more at either index appends it.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，未月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，未月偏财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，临未月库地，生身有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，临未月库地，生身有力。"
                End If

                ' The companion branch sentences for 未 read flags 9 and 10 under the usual pair
                ' guard.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，是日主之羊刃，在未月旺相。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，在未月旺相。"
                End If

            End If

            ' 申 uses 正财 and 偏财 as its unconditional stem pair and tests 正财 in the branches with
            ' counts(9).
            If 月令 = "申" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生申月，处沐浴之地，得令，财临旺地。"
                ' This is the rooted officer check in 申; its rootless complement appears later in
                ' the block.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令且地支有强根，正官旺相。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令但得生，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在申月不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在申月得令但不得势，因地支有强根而旺。"
                End If

                ' The wealth stems skip the root test in 申, so the rootless group below has no 正财
                ' or 偏财 entries.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在秋天处死地，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在秋天处死地，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得令但不得势，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，虽地支有强根也不旺。"
                End If

                ' In the 申 rootless group, the officer, output, resource and companion indexes
                ' each have a complement.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，长生于月令，虽地支无强根，正官有力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令但不得势，且地支无强根，食神无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出生身，不得令，且地支无强根，正印无力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出生身，不得令，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出，得令但不得势，且地支无强根，比肩无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If

                ' The 申 branch phase begins with the water pair, read from flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，天干不透，得月令之生，正官不弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，与月令合水，七杀旺相。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，伤官力弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，食神力弱。"
                End If

                ' 正财 in the branches needs counts(9) of at least 2 instead of flag 5; index 9 is
                ' 申's position. 偏财 just below reads flag 6.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，得令而旺。"
                End If

                ' The resource and companion branch sentences in 申 read flags 7 to 10 under the
                ' usual pair guards.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，受月令冲克无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，在秋天无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力，在秋天无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，在秋天无力。"
                End If

            End If

            ' 酉 shares 申's unconditional pair, 正财 and 偏财, but tests 偏财 in the branches, with
            ' counts(10).
            If 月令 = "酉" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生酉月，处长生之地，得令，财临旺地。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令且地支有强根，正官旺相。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令但得生，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在酉月不得令，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在酉月得令但不得势，因地支有强根而旺。"
                End If

                ' As in 申, the wealth stems are reported without a root check, each with one fixed
                ' sentence.
                If FourPillarsChart.TenGodInStems(5) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在秋天处死地，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在秋天处死地，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，得令但不得势，虽地支有强根也不旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，虽地支有强根也不旺。"
                End If

                ' The 酉 rootless group covers only the officer, output, resource and companion
                ' indexes.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令，虽地支无强根，正官有力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀有力。"
                End If

                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令但不得势，且地支无强根，食神无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出生身，不得令，且地支无强根，正印无力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出生身，不得令，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出，得令但不得势，且地支无强根，比肩无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If

                ' The 酉 branch phase begins with the water pair, read from flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，天干不透，得月令之生，正官不弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，得月令之生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，伤官力弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，食神力弱。"
                End If

                ' 正财 reads flag 5 here, while 偏财 below uses the count test; in 申 the roles were
                ' reversed.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，得令而旺。"
                End If

                ' 偏财 needs counts(10) of at least 2; index 10 is 酉's position, so one occurrence
                ' there skips the sentence.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，在秋天无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，受月令冲克无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，羊刃帮身有力，在秋天无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，在秋天无力。"
                End If

            End If

            ' 戌 makes 伤官 and 食神 the unconditional stem pair again and reuses the 辰 self-test,
            ' counts(5)+counts(11) of at least 2, for 伤官.
            If 月令 = "戌" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生戌月，处养地，不得令，伤官临旺地。"
                ' This is the rooted officer check in 戌. Like every other month, it chooses by
                ' counts 1 and 12.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月得令，且地支有强根而有力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，但地支有强根而有力。"
                End If

                ' There is no root test for 伤官 and 食神 in 戌, so neither has a rootless sentence
                ' below.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在戌月得令又有根，伤官有力。"
                End If

                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在戌月不得令但有根，食神有力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月临金库之地，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月临金库之地，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月不得令，但地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月不得令，但地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在戌月临火库，因地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在戌月临火库，地支又有强根而旺。"
                End If

                ' The 戌 rootless group covers the officer, wealth, resource and companion indexes.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                End If

                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，且地支无强根，七杀无力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月得令，但地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月不得令，且地支无强根，正印无力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月不得令，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，且地支无强根，比肩无力。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，且地支无强根，劫财无力。"
                End If

                ' The 戌 branch phase begins with the water pair, read from flags 1 and 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，受戌土克制，正官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，受戌土克制，七杀无力。"
                End If

                ' 伤官 in the branches needs counts(5)+counts(11) to reach 2; index 11 is 戌's
                ' position. counts(11)=1 with counts(5)=1 appends the sentence, but counts(11)=1
                ' alone does not.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，戌月伤官有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，戌月食神有力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，在戌月临金库之地，正财不弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，在戌月临金库之地，偏财不弱。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，天干不透，戌月木处衰地，帮身无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，天干不透，戌月木处衰地，帮身无力。"
                End If

                ' The companion branch sentences for 戌 read flags 9 and 10.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，为日主之羊刃，在戌月不旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，在戌月不旺。"
                End If

            End If

            ' 亥 mirrors 子: 正官 and 七杀 are the unconditional stem pair, and the self-test is
            ' counts(12), for 正官.
            If 月令 = "亥" Then
                BaZiPatternDeterminer.YearLabel += "丁日干生亥月，处胎地，不得令，正官临旺地。"
                ' The officer stems skip the root test in 亥, so the rootless group below has no
                ' officer entries.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If

                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If

                ' The 亥 output checks use the four-count root sum. With all four counts at zero, a
                ' shown 伤官 falls through to the rootless sentence further down instead.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月不得令，地支有强根，冬土喜火。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月不得令，地支有强根，冬土喜火。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在亥月不得令，虽地支有强根，寒金力弱。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，虽在亥月得令但不得力，不过地支有强根。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在亥月得令有力，且地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，虽在亥月不得令，但得月令之生，地支有强根而旺。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，虽地支有强根，冬火不旺。"
                End If

                ' The 亥 rootless group covers only the output, wealth, resource and companion
                ' indexes.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月不得令，且地支无强根，伤官无力。"
                End If

                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月不得令，且地支无强根，食神无力。"
                End If

                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在亥月不得令，且地支无强根，正财无力。"
                End If

                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，虽在亥月得令但不得力，且地支无强根，偏财无力。"
                End If

                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在亥月得令有力。"
                End If

                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在亥月不得令，且地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，不得令，且地支无强根，冬火太弱。"
                End If

                ' 正官 in the branches needs counts(12) of at least 2 instead of flag 1; index 12 is
                ' 亥's position. 七杀 below reads flag 2.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正官，虽天干不透，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel += "地支子水七杀，得令而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel += "地支有伤官，天干不透，亥月伤官无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel += "地支有食神，天干不透，亥月食神无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel += "地支申金正财，天干不透，亥月正财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金偏财，天干不透，亥月偏财无力。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正印，得令而旺，日主得长生。"
                End If

                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木偏印，得生而旺。"
                End If

                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel += "地支午火比肩，在亥月不旺，羊刃帮身无力。"
                End If

                ' This is the method's final check. After it, control leaves both the month and
                ' day-stem Ifs, and YearLabel keeps all the text appended during this call.
                ' Calling again with the same inputs appends the same sentences a second time,
                ' since nothing here resets YearLabel.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火劫财，为日主之禄，受月令冲克，在亥月不旺。"
                End If

            End If
        End If
    End Sub
End Module
