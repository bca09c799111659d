''' <summary>
''' Builds Chinese reading sentences for a chart whose day stem is 己, picking one block of rules by
''' the month branch and appending the chosen sentences to BaZiPatternDeterminer.YearLabel. The one
''' procedure reads three shared arrays of FourPillarsChart. TenGodInStems and TenGodInBranches are
''' read as on/off flags at indexes 1 to 10, and TwelveStageCounts is read as counts at indexes 1 to
''' 12; index 0 is never read. Those arrays have to be filled before the call, because nothing here
''' computes them. Inside a month block, text is added in a fixed order: the month summary, then
''' stem ten-gods with roots, then stem ten-gods without roots, then ten-gods found only in
''' branches.
''' </summary>
Module BaziMonthReading

    ''' <summary>
    ''' Both parameters are ByRef, but neither is assigned here, so the caller's variables come back
    ''' unchanged. The procedure returns nothing; its only output is text concatenated onto
    ''' BaZiPatternDeterminer.YearLabel. YearLabel is never cleared here, so whatever it already
    ''' holds stays in front of the new text. Calling this twice for the same chart appends the same
    ''' sentences twice. Each ten-god sentence is named in the stem flag order 1 to 10, which the
    ''' sentence texts tie to 正官, 七杀, 伤官, 食神, 正财, 偏财, 正印, 偏印, 比肩 and 劫财.
    ''' </summary>
    Public Sub AppendMonthInterpretation(ByRef 日干 As String, ByRef 月支 As String)
        ' Only a 己 day stem produces output; for any other 日干 value this test fails and YearLabel
        ' is left exactly as it was. The twelve month tests below are separate If statements
        ' rather than ElseIf. Each one compares 月支 to a different single character, so at most one
        ' block runs. A 月支 that matches none of them adds nothing at all, not even a month
        ' summary.
        If 日干 = "己" Then
            ' 子 month block. The slot groups used for roots are the same in every month; what
            ' changes per month is the wording, which stem ten-gods get an unconditional sentence,
            ' and which lack an unrooted one. Here 正财 and 偏财 have only a rooted sentence. A 正财 or
            ' 偏财 stem with slots 1 and 12 both zero therefore adds nothing for that ten-god.
            If 月支 = "子" Then
                ' The month summary is appended before any test. Every 己-day, 子-month chart gets
                ' this sentence, even when all flags are False and all counts are zero. The
                ' sentences that follow are joined on directly, with no separator beyond the
                ' full-width stop each text already ends with.
                BaZiPatternDeterminer.YearLabel += "己日干生子月，处绝地，不得令，水寒土冻，偏财临旺地。"
                ' Rooted-stem rule: the stem flag must be True and the counts tied to this ten-god
                ' must sum to something other than zero. For 正官 and 七杀 the code uses slots 3 and
                ' 4, the slots that the 寅 and 卯 month blocks test for their own branch. Example:
                ' flag 1 True, slot 3 = 0, slot 4 = 1 gives 0 + 1 = 1, which is not 0. This
                ' sentence is added, and the matching no-root 正官 sentence further down is skipped.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在子月得令有力，且地支有强根而旺。"
                End If
                ' 七杀 uses the same 3-plus-4 root test as 正官. When both stem flags are True and a
                ' root is counted, both sentences are appended one after the other. The flags are
                ' tested independently, and neither one suppresses the other.
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，虽在子月处病地，但得月令之生，地支有强根而旺。"
                End If
                ' 伤官 and 食神 are rooted through slots 9 and 10, the pair the 申 and 酉 blocks test
                ' for their own branch. The counts are summed, so one in each slot (1 + 1 = 2)
                ' reads the same as two in one slot. The test only separates zero from nonzero.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在子月不得令，虽地支有强根，寒金无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，虽长生在子月但不得力，不过地支有强根。"
                End If
                ' 正财 and 偏财 are rooted through slots 1 and 12. Only the rooted form exists for
                ' them in this month. If the flag is True but slots 1 and 12 are both zero, the
                ' later no-root pass has no matching test, and the reading says nothing about that
                ' stem.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If
                ' 正印 and 偏印 take slots 6 and 7 as roots, the slots the 巳 and 午 blocks count for
                ' their own branch. In this month both the rooted text here and the unrooted text
                ' later describe them as weak; the root test only chooses how weak the wording is.
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                ' 比肩 and 劫财 sum four slots: 2, 5, 8 and 11, which the 丑, 辰, 未 and 戌 blocks use for
                ' their own-branch tests. Example: slot 2 = 0, slot 5 = 1, slot 8 = 0, slot 11 = 0
                ' sums to 1, so the rooted sentence is added. All four at zero sends the chart to
                ' the no-root sentence instead.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在子月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在子月不得令，地支有强根，冬土喜火。"
                End If
                ' No-root pass. Each test here is the exact complement of a rooted test above:
                ' same flag, same slots, = 0 instead of <> 0. So for any stem flag that has both
                ' forms, exactly one of the two sentences is appended. Because this pass runs
                ' after the rooted one, all rooted sentences come before all unrooted ones in
                ' YearLabel, rather than being grouped per ten-god.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在子月得令，但地支无强根，正官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在子月不得令，且地支无强根，七杀无力。"
                End If
                ' The no-root pass goes from 七杀 to 伤官 and then, after 食神, straight to 正印, because
                ' 正财 and 偏财 have no unrooted form in this month.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在子月不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，虽长生在子月但不得力，且地支无强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在子月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在子月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only pass. A branch sentence is added only when neither stem flag of its
                ' pair is True. For example, the 寅 sentence needs both the 正官 and 七杀 stem flags to
                ' be False, so a chart with 正官 in the stems never also gets the 寅 or 卯 branch
                ' sentence, even if the branch flag is set. The pairs follow the stem flag order:
                ' 1-2, 3-4, 5-6, 7-8, 9-10.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，虽天干不透，得令而旺。"
                End If
                ' The 卯 branch flag is index 2 and has the same 正官/七杀 stem suppression as the 寅
                ' sentence. A chart with both the 寅 and 卯 branch flags set and no 官杀 stem gets
                ' both sentences.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，子月得生。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，子月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，子月食神无力。"
                End If
                ' 亥 uses branch flag 5, while 子, this month's own branch, is tested below by count
                ' rather than by flag 6.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，得令而旺。"
                End If
                ' For the month's own branch the code switches from a flag to a count threshold:
                ' slot 1 must be at least 2. Example: slot 1 = 1 adds nothing, and slot 1 = 2 adds
                ' this sentence. Branch flag 6, which the other months read for their 子 sentence,
                ' is not read anywhere in this block.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，得令而旺。"
                End If
                ' The 正印 and 偏印 branch sentences, flags 7 and 8, are suppressed by either 印 stem.
                ' Both texts end by calling the 印 weak in this month, and only the 午 text names a
                ' clash with the month branch.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，子月正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，受月令冲克，子月偏印无力。"
                End If
                ' The 比肩 branch flag 9 and the 劫财 branch flag 10 are both gated on the 比肩 and 劫财
                ' stem flags being False. These are the block's last two sentences, so whatever
                ' the caller appends next follows directly after them.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，子月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，子月劫财无力。"
                End If

            End If
            ' 丑 month block. Its structure follows 子, with three rule changes. The 比肩 and 劫财 stem
            ' sentences carry no root test. 正财 and 偏财 gain an unrooted sentence. The 比肩 branch
            ' sentence sums slots 2 and 8 against a threshold instead of reading flag 9.
            If 月支 = "丑" Then
                BaZiPatternDeterminer.YearLabel += "己日干生丑月，处墓地，不得令，水寒土冻。"
                ' The rooted 正官 test reads the same slots as in the 子 block; only the wording
                ' changes. Example: slot 3 = 2, slot 4 = 0 sums to 2, so this text is added and
                ' the unrooted 正官 text below is skipped.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在丑月得令有力，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，虽在丑月不得令，但地支有强根而旺。"
                End If
                ' 伤官 and 食神 are rooted through slots 9 and 10, as in every month. Here the rooted
                ' wording calls them strong, while the 子 block's rooted wording for the same case
                ' calls them weak.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在丑月临金库，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在丑月临金库，地支有强根，食神有力。"
                End If
                ' The rooted 正财 and 偏财 tests read slots 1 and 12. Unlike 子, this month also has an
                ' unrooted form for each further down, so a True flag always yields one of the
                ' two.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月临水之余气，地支有强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月临水之余气，地支有强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                ' In this month the 比肩 and 劫财 stem sentences depend on the flag alone. No slot is
                ' read, and no unrooted 比肩 or 劫财 sentence follows in the no-root pass. A True flag
                ' 9 with slots 2, 5, 8 and 11 all zero still gets this wording about strong roots.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在丑月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在丑月不得令，地支有强根，冬土喜火。"
                End If
                ' The no-root pass for 丑 covers 正官 through 偏印, flags 1 to 8, but not 比肩 or 劫财,
                ' whose sentences above are unconditional.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在丑月得令，但地支无强根，正官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在丑月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在丑月临金库，因地支无强根而不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在丑月临金库，因地支无强根而不旺。"
                End If
                ' 正财 and 偏财 have an unrooted form in this month, unlike 子 and 亥. With flag 5 True
                ' and slots 1 + 12 = 0, this wording is added. The rooted form needs a nonzero
                ' sum, so the two can never both appear.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月临水之余气，虽地支无强根，正财还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月临水之余气，虽地支无强根，偏财还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If
                ' Branch-only pass, with the same gating as the 子 block: each sentence needs both
                ' stem flags of its pair False plus its own branch flag True.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，虽天干不透，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，在丑月不旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，丑月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，丑月合食神有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，冬令水旺。"
                End If
                ' Here the 子 branch sentence is driven by branch flag 6 rather than by a count in
                ' slot 1, because 子 is not this month's own branch.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，冬令水旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，丑月正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，丑月偏印无力。"
                End If
                ' Own-branch test for 比肩: slots 2 and 8 summed must reach 2. Example: slot 2 = 1
                ' and slot 8 = 1 gives 2, so the sentence is added; slot 2 = 1 alone gives 1 and
                ' adds nothing. Branch flag 9 is not read in this block, while the 劫财 sentence
                ' below still reads flag 10.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，丑月比肩不太旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，丑月劫财不太旺。"
                End If
            End If
            ' 寅 month block. Here the 正官 and 七杀 stem sentences are unconditional, so the no-root
            ' pass leaves them out. Every other stem ten-god keeps its rooted and unrooted pair.
            ' The branch pass tests 寅 by a count in slot 3.
            If 月支 = "寅" Then
                BaZiPatternDeterminer.YearLabel += "己日干生寅月，处死地，正官临旺地。"
                ' Flag 1 alone decides. Slots 3 and 4 are not read for 正官 in this month, so the
                ' same sentence is added whether or not any root is counted; the same holds for 七杀
                ' just below.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If
                ' Rooted pass for the remaining eight stem ten-gods, using the same slot groups as
                ' every month: 9 + 10, 1 + 12, 6 + 7, and 2 + 5 + 8 + 11.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在寅月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在寅月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在寅月得令但不得力，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令而得生，地支有强根，偏印有力。"
                End If
                ' In this month the rooted 比肩 and 劫财 sentences keep the four-slot test, unlike 丑,
                ' where they had none. Example: slot 11 = 1 and the others 0 sums to 1, so this
                ' sentence is added.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在寅月不得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在寅月得令但受克，地支有强根，帮身有力。"
                End If
                ' The no-root pass starts at 伤官, flag 3. 正官 and 七杀 already received their only
                ' sentence above.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在寅月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在寅月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在寅月得令但不得力，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令，但地支无强根，正印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在寅月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在寅月得令，但地支无强根，劫财无力。"
                End If
                ' Own-branch threshold for 寅: slot 3 must be at least 2, while the 卯 sentence
                ' below reads branch flag 2. Branch flag 1 is not read in this block. Example:
                ' slot 3 = 1 adds nothing here, even though one 寅 is counted.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，寅月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，寅月食神无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，寅月正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，寅月偏财无力。"
                End If
                ' The 巳 and 午 branch sentences describe the 印 as supported in this month. Both
                ' still require the 正印 and 偏印 stem flags to be False.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，在寅月得生有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，合月令生身有力。"
                End If
                ' The 比肩 and 劫财 branch flags, 9 and 10, close the block, each gated on both 比劫
                ' stem flags being False.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，寅月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，寅月劫财无力。"
                End If
            End If
            ' 卯 month block. Its rules mirror 寅, except that the own-branch count moves to slot 4.
            ' It has unconditional 正官 and 七杀 stem sentences, rooted and unrooted forms for the
            ' other eight, then the branch pass.
            If 月支 = "卯" Then
                BaZiPatternDeterminer.YearLabel += "己日干生卯月，处病地，七杀临旺地。"
                ' As in 寅, no slot is read for the 正官 or 七杀 stems, and neither has an unrooted
                ' form in this block.
                If FourPillarsChart.TenGodInStems(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If
                ' Rooted pass for flags 3 to 10, reading the same slot groups as 寅; only the month
                ' named in the wording differs.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在卯月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在卯月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在卯月得令但不得力，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令而得生，地支有强根，偏印有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在卯月不得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在卯月得令但受克，地支有强根，帮身有力。"
                End If
                ' No-root pass for flags 3 to 10. Each test is the = 0 mirror of a rooted test
                ' above, so one of each pair is appended for any True flag.
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在卯月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在卯月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在卯月得令但不得力，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令，但地支无强根，正印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在卯月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在卯月得令，但地支无强根，劫财无力。"
                End If
                ' The 寅 sentence here reads branch flag 1, not a count, because 寅 is not this
                ' month's branch.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，得令而旺。"
                End If
                ' Own-branch rule: slot 4 must reach 2. Example: slot 4 = 2 adds the sentence, and
                ' slot 4 = 1 does not. Branch flag 2 is not read in this block.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，卯月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，卯月食神无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，卯月正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，卯月偏财无力。"
                End If
                ' The 巳 and 午 branch sentences read flags 7 and 8 and both describe the 印 as
                ' supported by this month.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，在卯月得生有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，在卯月得生有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，卯月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，卯月劫财无力。"
                End If

            End If
            ' 辰 month block. The 比肩 and 劫财 stem sentences are unconditional, as in 丑. The other
            ' eight stem ten-gods keep both forms. The 劫财 branch sentence sums slots 5 and 11
            ' instead of reading flag 10.
            If 月支 = "辰" Then
                BaZiPatternDeterminer.YearLabel += "己日干生辰月，处衰地，不得令。"
                ' Rooted 正官 uses slots 3 and 4. The rooted wordings for 正官 and 七杀 both call them
                ' strong, while their unrooted wordings below differ.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月得木之余气，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月得木之余气，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在辰月不得令，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在辰月不得令，地支有强根，食神有力。"
                End If
                ' The rooted 正财 and 偏财 tests read slots 1 and 12, and their unrooted forms follow
                ' in the no-root pass.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月临水库，地支有强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月临水库，地支有强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令但进气，地支有强根，偏印有力。"
                End If
                ' The flag alone decides for 比肩 and 劫财 in this month. No root slot is read, and no
                ' unrooted form follows.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在辰月不得令但有根，比肩帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在辰月得令，劫财帮身有力。"
                End If
                ' No-root pass covering flags 1 to 8. Each test mirrors a rooted one, so any True
                ' flag among them gets exactly one sentence.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月得令，但地支无强根，正官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在辰月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在辰月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令，但地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If

                ' Branch-only pass for 辰. All ten sentences keep the pairwise stem suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，在辰月有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，在辰月有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，辰月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，辰月合食神有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，辰月正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，辰月偏财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，辰月正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，辰月偏印无力。"
                End If
                ' 比肩 still reads branch flag 9, while 劫财 below is decided by counts instead of
                ' flag 10.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，辰月比肩有力。"
                End If
                ' Own-branch rule for 劫财: slots 5 and 11 together must reach 2. Example: slot 5 =
                ' 1 and slot 11 = 1 gives 2 and adds the sentence; slot 5 = 1 alone does not.
                ' Branch flag 10 is not read in this block.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，辰月劫财有力。"
                End If
            End If
            ' 巳 month block. Here the 正印 and 偏印 stem sentences are unconditional. The other eight
            ' stem ten-gods have both forms, and the 巳 branch sentence uses a count in slot 6.
            If 月支 = "巳" Then
                BaZiPatternDeterminer.YearLabel += "己日干生巳月，处帝旺之地，得令而旺。"
                ' Rooted 正官 uses slots 3 and 4, the same group as every month.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令但不得力，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在巳月得令但不得力，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在巳月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在巳月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在巳月不得令，地支有强根也不旺。"
                End If
                ' Flags 7 and 8 alone decide. Slots 6 and 7 are not read for the 印 stems in this
                ' month, and the no-root pass leaves them out.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在巳月得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在巳月得令，地支有强根，帮身有力。"
                End If
                ' The no-root pass covers 正官 through 偏财, then 比肩 and 劫财, leaving out 正印 and 偏印.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令但不得力，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在巳月得令，但地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在巳月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在巳月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在巳月不得令，且地支无强根，偏财无力。"
                End If
                ' Even with none of slots 2, 5, 8 and 11 counted, the 比肩 and 劫财 sentences in this
                ' month still say they have strength. The root test only chooses between two
                ' wordings.
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在巳月得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在巳月得令，虽地支无强根，劫财有力。"
                End If
                ' Branch-only pass, with pairwise suppression as in the other months.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，巳月正官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，巳月七杀无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，巳月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，与月令合金有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，巳月正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，巳月偏财无力。"
                End If
                ' Own-branch rule: slot 6 must reach 2. Branch flag 7 is not read in this block.
                ' Example: slot 6 = 3 adds the sentence, and slot 6 = 1 does not.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，巳月比肩有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，巳月劫财有力。"
                End If
            End If
            ' 午 month block, a mirror of 巳. It has unconditional 印 stem sentences, paired forms
            ' for the rest, and an own-branch count in slot 7.
            If 月支 = "午" Then
                BaZiPatternDeterminer.YearLabel += "己日干生午月，处临官之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令但不得力，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在午月得令但不得力，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在午月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在午月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在午月不得令，地支有强根也不旺。"
                End If
                ' No slot is read for the 正印 or 偏印 stems here.
                If FourPillarsChart.TenGodInStems(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在午月得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在午月得令，地支有强根，帮身有力。"
                End If
                ' The no-root pass again leaves out 正印 and 偏印.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令但不得力，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在午月得令，但地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在午月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在午月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在午月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在午月得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在午月得令，虽地支无强根，劫财有力。"
                End If
                ' Branch-only pass, with each sentence needing both stem flags of its pair False.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，午月正官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，午月七杀无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，午月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，午月食神无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，午月正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，午月偏财无力。"
                End If
                ' The 巳 sentence in this block is driven by branch flag 7, because 巳 is not this
                ' month's own branch.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，得令而旺。"
                End If
                ' Own-branch rule: slot 7 must reach 2. Branch flag 8 is not read here. Example:
                ' slot 7 = 1 adds nothing.
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，午月比肩有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，午月劫财有力。"
                End If

            End If
            ' 未 month block. The 比肩 and 劫财 stem sentences are unconditional, as in 丑 and 辰. The 比肩
            ' branch sentence sums slots 2 and 8, as in 丑.
            If 月支 = "未" Then
                BaZiPatternDeterminer.YearLabel += "己日干生未月，处冠带之地，得令而旺。"
                ' Rooted 正官 and 七杀 both use slots 3 and 4.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在未月得令，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在未月不得令但进气，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令，且地支有强根而旺。"
                End If
                ' No root slots are read for the 比肩 and 劫财 stems here; the wording mentions strong
                ' roots regardless.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在未月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在未月不得令，地支有强根而旺。"
                End If
                ' No-root pass for flags 1 to 8. The unrooted 印 wording here still credits the
                ' month with some support.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在未月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在未月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在未月得令，因地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在未月不得令，且地支无强根而不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在未月临火之余气，但地支无强根，正印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在未月临火之余气，但地支无强根，偏印不太旺。"
                End If
                ' Branch-only pass. Several texts here do not name the month, but the gating is
                ' the same pairwise stem suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，正官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，在未月不旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，食神无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，偏财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，未月正印有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，未月偏印有力。"
                End If
                ' Own-branch rule for 比肩: slots 2 and 8 must total 2, as in 丑. Example: slot 8 = 2
                ' and slot 2 = 0 gives 2 and adds the sentence. Branch flag 9 is not read in this
                ' block.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，未月比肩有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，未月劫财有力。"
                End If
            End If
            ' 申 month block. The 伤官 and 食神 stem sentences are unconditional, the rest have paired
            ' forms, and the 申 branch sentence uses a count in slot 9.
            If 月支 = "申" Then
                BaZiPatternDeterminer.YearLabel += "己日干生申月，处沐浴之地，得令但不得势，伤官临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根也不旺。"
                End If
                ' Flags 3 and 4 alone decide. Slots 9 and 10 are not read for these stems, and the
                ' no-root pass leaves them out.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If
                ' Rooted 正财 and 偏财 use slots 1 and 12.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在申月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在申月不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令但不得势，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在申月得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在申月不得令，地支有强根也不旺。"
                End If
                ' The no-root pass goes from 七杀 straight to 正财, because 伤官 and 食神 have no unrooted
                ' form here.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                ' In this month an unrooted 正财 still gets a sentence crediting it with strength,
                ' whereas an unrooted 偏财 below is called weak. The same split appears in 酉.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在申月得令，虽地支无强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在申月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在申月不得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在申月得令，但地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在申月得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在申月不得令，地支无强根，劫财无力。"
                End If
                ' Branch-only pass, with pairwise stem suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，申月正官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，申月七杀无力。"
                End If
                ' Own-branch rule: slot 9 must reach 2. Branch flag 3 is not read in this block.
                ' Example: slot 9 = 2 adds the sentence.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，得令而旺。"
                End If
                ' The 酉 sentence reads branch flag 4 and has the same 伤官/食神 stem suppression as
                ' the 申 sentence above.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，申月正财有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，与月令相合有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，偏印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，申月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，申月劫财无力。"
                End If
            End If
            ' 酉 month block, mirroring 申 with the own-branch count moved to slot 10.
            If 月支 = "酉" Then
                BaZiPatternDeterminer.YearLabel += "己日干生酉月，处长生之地，得令但不得势，食神临旺地。"
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根也不旺。"
                End If
                ' Unconditional 伤官 and 食神 stem sentences; no root slot is read for them.
                If FourPillarsChart.TenGodInStems(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在酉月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在酉月不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令但不得势，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在酉月得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在酉月不得令，地支有强根也不旺。"
                End If
                ' The no-root pass leaves out 伤官 and 食神.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在酉月得令，虽地支无强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在酉月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在酉月不得令，地地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在酉月得令，但支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在酉月得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在酉月不得令，地支无强根，劫财无力。"
                End If
                ' Branch-only pass, with pairwise stem suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，酉月正官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，受月令冲克而无力。"
                End If
                ' The 申 sentence here reads branch flag 3, because 申 is not this month's branch.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，得令而旺。"
                End If
                ' Own-branch rule: slot 10 must reach 2. Branch flag 4 is not read in this block.
                ' Example: slot 10 = 1 adds nothing.
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，酉月正财有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，酉月偏财有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，偏印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，酉月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，酉月劫财无力。"
                End If

            End If
            ' 戌 month block. The 比肩 and 劫财 stem sentences are unconditional, and the 劫财 branch
            ' sentence sums slots 5 and 11, as in 辰.
            If 月支 = "戌" Then
                BaZiPatternDeterminer.YearLabel += "己日干生戌月，处养地，不得令，劫财临旺地。"
                ' Rooted 正官 uses slots 3 and 4.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在戌月不得令，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在戌月得令，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月临火库，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月临火库，地支有强根，偏印有力。"
                End If
                ' No root slots are read for the 比肩 and 劫财 stems here.
                If FourPillarsChart.TenGodInStems(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在戌月不得令但有根，比肩帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在戌月不得令但有根，劫财帮身有力。"
                End If
                ' No-root pass for flags 1 to 8. Each test mirrors a rooted one.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，且地支无强根，七杀不旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在戌月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在戌月得令，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月临火库，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月临火库，地支无强根，偏印无力。"
                End If

                ' Branch-only pass, with pairwise suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，天干不透，在戌月无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，天干不透，在戌月无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，伤官有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，食神有力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，天干不透，正财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，天干不透，偏财无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，戌月正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，与月令化合有力。"
                End If
                ' The 比肩 branch sentence reads flag 9.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，戌月比肩有力。"
                End If
                ' Own-branch rule for 劫财: slots 5 and 11 must total 2. Example: slot 5 = 0 and
                ' slot 11 = 2 gives 2 and adds the sentence. Branch flag 10 is not read in this
                ' block.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，戌月劫财有力。"
                End If
            End If
            ' 亥 month block, closely matching 子. It has the same stem rules, 正财 and 偏财 with only a
            ' rooted form, and an own-branch count in slot 12.
            If 月支 = "亥" Then
                BaZiPatternDeterminer.YearLabel += "己日干生亥月，处胎地，不得令，正财临旺地。"
                ' Rooted 正官 uses slots 3 and 4.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在亥月得令有力，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，虽在亥月处死地，但得月令之生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月不得令，虽地支有强根，寒金无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月得令但不得力，不过地支有强根。"
                End If
                ' 正财 and 偏财 need slots 1 + 12 above zero. With both slots zero, no 财 stem sentence
                ' is added in this month.
                If FourPillarsChart.TenGodInStems(5) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) = True And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在亥月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在亥月不得令，地支有强根，冬土喜火。"
                End If
                ' No-root pass. After 食神 it goes straight to 正印, because the 财 stems have no
                ' unrooted form here.
                If FourPillarsChart.TenGodInStems(1) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在亥月得令，但地支无强根，正官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) = True And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在亥月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月不得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) = True And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月得令但不得力，且地支无强根。"
                End If
                If FourPillarsChart.TenGodInStems(7) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) = True And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(9) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在亥月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) = True And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在亥月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only pass, with pairwise suppression.
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木正官，虽天干不透，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木七杀，亥月得生。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金伤官，天干不透，亥月伤官无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金食神，天干不透，亥月食神无力。"
                End If
                ' Own-branch rule: slot 12 must reach 2. Branch flag 5 is not read in this block.
                ' Example: slot 12 = 2 adds the sentence.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水正财，得令而旺。"
                End If
                ' The 子 sentence reads branch flag 6, because 子 is not this month's branch.
                If Not FourPillarsChart.TenGodInStems(5) And Not FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水偏财，得令而旺。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火正印，天干不透，受月令冲克，亥月正印无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火偏印，天干不透，亥月偏印无力。"
                End If
                ' These are the last sentences for a 亥 month. Control then leaves both If levels,
                ' and YearLabel keeps everything appended.
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，亥月比肩无力。"
                End If
                If Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，亥月劫财无力。"
                End If
            End If

        End If

    End Sub

End Module
