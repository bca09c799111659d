''' <summary>
''' Builds the month part of a Geng-day reading by appending sentences to
''' BaZiPatternDeterminer.YearLabel. It only reads the chart flags and counts in FourPillarsChart;
''' it never writes them.
''' </summary>
Module DayStemMonthReader
    ''' <summary>
    ''' Appends only. YearLabel is never cleared here, so the caller must reset it before each
    ''' chart, and calling this twice for one chart repeats every sentence. Neither ByRef argument
    ''' is assigned, so the caller's variables come back unchanged. FourPillarsChart must already
    ''' hold the current chart: TenGodInStems and TenGodInBranches are read at indexes 1 to 10, and
    ''' TwelveStageCounts at indexes 1 to 12. A smaller array throws IndexOutOfRangeException
    ''' partway through, leaving YearLabel with only the sentences appended so far.
    ''' </summary>
    Public Sub AppendMonthReading(ByRef dayStem As String, ByRef monthBranch As String)
        ' Every other day stem falls through with nothing appended. The twelve blocks below are
        ' written only for Geng, so another stem would need its own set of blocks.
        If dayStem = "庚" Then
            ' Each month block has the same layout. First comes an unconditional opening sentence.
            ' Next are the stem sentences where the god has a root, then the stem sentences where
            ' it has none, and last the branch-only sentences. The order of the If statements is
            ' the order of the sentences in the reading. Changing that order regroups the text; it
            ' does not change the verdicts.
            If monthBranch = "子" Then
                ' The opening sentence is always appended for this month, even when no ten god
                ' shows in the stems.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生子月，处死地，不得令，水冷金寒，伤官临旺地。"
                ' VB gives + precedence over <>, and <> precedence over And, so this reads Stem(1)
                ' And ((Count6 + Count7) <> 0). VB's And does not short-circuit, so both counts
                ' are read even when the stem flag is false. For the officer and the killer, the
                ' root is always TwelveStageCounts(6) + TwelveStageCounts(7), in every month
                ' block. For example, counts 1 and 0 give a sum of 1 and take this rooted
                ' sentence; counts 0 and 0 take the no-root sentence further down.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With stem flag 1 set and counts 6 = 2 and 7 = 0, the sum is 2 and the test
                    ' passes. This text then comes straight after the opening sentence, ahead of
                    ' every other god. Later the officer's no-root test sees 2 = 0 as false, so
                    ' the officer gets only this one sentence for the chart.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，虽地支有强根也不旺。"
                End If
                ' The killer reads the same two counts as the officer. When stem flags 1 and 2 are
                ' both set, the two gods land in the same half: both rooted or both no-root, never
                ' one of each. Nothing between the two tests writes the counts.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flags 1 and 2 both set and a non-zero sum, this sentence follows the
                    ' officer's directly. The reading then runs opening, officer, killer before
                    ' any later god is reached.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，虽地支有强根也不旺。"
                End If
                ' In this month the hurting officer and the eating god get a single sentence with
                ' no root test, and there is no matching no-root check below. A god seen in the
                ' stems therefore still gets exactly one stem sentence, as every other god does.
                If FourPillarsChart.TenGodInStems(3) Then
                    ' Stem flag 3 alone picks this text. A chart with flag 3 set and every count
                    ' at zero still gets it. It is the only hurting-officer stem sentence this
                    ' block can add.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                ' Flags 3 and 4 are tested separately, so with both set the two fixed sentences
                ' appear back to back. Either flag being set also blocks both output branch
                ' sentences further down, because those need flags 3 and 4 to be false together.
                If FourPillarsChart.TenGodInStems(4) Then
                    ' Counts 1 and 12, which feed the output root test in most other blocks, are
                    ' not read anywhere in this block's stem half. Changing them cannot change the
                    ' eating-god stem text here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                ' For the direct and indirect wealth gods, the root is always TwelveStageCounts(3)
                ' + TwelveStageCounts(4), in every month block.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' The wealth sum reads counts 3 and 4 only. Counts 3 = 0 and 4 = 1 give 1, so
                    ' this rooted text is used. Counts 0 and 0 give 0, so this text is skipped and
                    ' the no-root wealth text further down is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令但得生，地支有强根而旺。"
                End If
                ' Indirect wealth repeats the direct-wealth sum, so for one chart both wealth gods
                ' fall in the same half. With flags 5 and 6 both set and a sum of 2, the two
                ' rooted wealth texts appear one after the other.
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Reached only with stem flag 6 set. It is the last wealth sentence in the
                    ' rooted half, so the seal tests run next whatever the outcome here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，且地支有强根而旺。"
                End If
                ' For the two seals, the root is the sum of four counts: 2, 5, 8 and 11. If any
                ' one of them is non-zero, the seal counts as rooted. For example, 0 + 1 + 0 + 0 =
                ' 1 gives the rooted sentence.
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The four counts are added before <> is applied, so the order of the terms
                    ' does not matter. Counts 2, 5, 8 and 11 of 0, 0, 0, 3 sum to 3 and pick this
                    ' text. All four at zero fall through to the no-root seal text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                ' The indirect seal recomputes the same four-count sum instead of reusing a stored
                ' result, so both seals agree on rooted or no-root for one chart. Changing the
                ' indexes in only one of these two tests would let the seals split.
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' With flags 7 and 8 both set and a non-zero seal sum, this follows the direct
                    ' seal's rooted text. The peers are then the only gods left in the rooted
                    ' half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                ' For the friend and the rob-wealth god, the root is always TwelveStageCounts(9) +
                ' TwelveStageCounts(10).
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The peer sum reads counts 9 and 10. With flag 9 set and counts 9 = 0 and 10
                    ' = 1, the sum is 1 and this text is appended. The peer branch sentences later
                    ' are skipped, because stem flag 9 is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在子月不得令，虽地支有强根也不太旺。"
                End If
                ' Same peer sum as the friend test above. If flags 9 and 10 are both set and the
                ' sum is zero, both rooted texts are skipped here. Each peer then gets its no-root
                ' text at the end of the stem half.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block. Everything appended after this point
                    ' either depends on a zero root sum or on the stem flags being false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在子月得令，虽地支有强根也不太旺。"
                End If
                ' No-root half. Each test here is the exact complement of a rooted test above (= 0
                ' against <> 0) on the same stem flag. A god seen in the stems therefore gets one
                ' of the two sentences, never both and never neither. Any change to a root sum
                ' must be made in both halves, or a god can end up with two sentences or none.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' An order example: flag 1 is set with counts 6 and 7 at zero, and flag 5 is
                    ' set with count 3 = 1. The rooted wealth text is appended before this no-root
                    ' officer text, because every rooted test in the block runs before any no-root
                    ' test.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Reached for flag 2 when counts 6 and 7 sum to zero. If flag 1 is also set,
                    ' the officer's no-root text comes right before this one, since both read the
                    ' same sum.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' This test uses the same flag and the same counts 3 and 4 as the rooted
                    ' direct-wealth test, with = 0 in place of <> 0. When flag 5 is set, exactly
                    ' one of the two texts is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令但得生，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' With flag 6 set and counts 3 and 4 both zero, this text is appended. A count
                    ' of 1 in either makes it skip, and the rooted indirect-wealth text earlier
                    ' will already have been added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The seal no-root tests need counts 2, 5, 8 and 11 to sum to zero. A single 1
                    ' in any of them, such as count 11 = 1, moves the direct seal to the rooted
                    ' text instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' Same four-count sum as the direct seal just above. With flags 7 and 8 both
                    ' set and every seal count at zero, the two no-root seal texts appear
                    ' together, in this order.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' For flag 9 with counts 9 and 10 both zero. The peers are the last pair in
                    ' the no-root half, so this and the next sentence are the last stem sentences
                    ' before the branch-only section.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在子月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence this block can add. Only branch sentences remain
                    ' after it, and those require the pair's stem flags to be false. So a god with
                    ' a stem sentence cannot also get a branch sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在子月得令，但地支无强根，劫财无力。"
                End If
                ' Branch-only section. A sentence is added only when neither god of the pair shows
                ' in the stems, so a god that shows in the stems is never described twice. Both
                ' gods of a pair can be in the branches, so both sentences in a pair can be
                ' appended together.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' Needs stem flags 1 and 2 both false. If stem flag 2 is true and stem flag 1
                    ' is false, this is skipped even though branch flag 1 is set. The test covers
                    ' the whole pair, not just the officer.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Both officer-pair branch sentences can appear. With stem flags 1 and 2 false
                    ' and branch flags 1 and 2 true, the officer's text is added and then this
                    ' one.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，子月无力。"
                End If
                ' The month's own god is tested differently here. It reads a count and asks for at
                ' least 2 instead of reading the TenGodInBranches flag, which is what other blocks
                ' read for this same sentence. A count of 1 appends nothing; a count of 2 or more
                ' appends the sentence.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    ' Count 1 = 3 passes and appends. Count 1 = 1 fails even when branch flag 3 is
                    ' set, because this test does not read branch flag 3 at all.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' The eating-god branch sentence here still reads branch flag 4, so it does
                    ' not depend on the count test above. With flags 3 and 4 false, count 1 = 0
                    ' and branch flag 4 true, only this sentence of the pair appears.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' In this block both wealth branch sentences read branch flags 5 and 6. A
                    ' wealth god in the stems blocks both of them, because flags 5 and 6 must both
                    ' be false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flags 5 and 6 both true, this
                    ' follows the direct-wealth branch text. That gives the wealth pair its
                    ' maximum of two sentences.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' Each seal branch sentence in this block reads its own branch flag, 7 or 8.
                    ' Neither reads the seal counts used in the stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Stem flag 7 or 8 being true skips both this sentence and the one above. A
                    ' chart whose seals appear in the stems gets its seal text only from the stem
                    ' half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peers are the final pair. With stem flags 9 and 10 false and branch flag
                    ' 9 true, this is appended. If either peer shows in the stems, this pair adds
                    ' nothing here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，子月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last possible append for this month. Including the opening, a reading
                    ' for this month holds between 1 and 11 sentences: each of the five pairs adds
                    ' at most two, from either the stems or the branches.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，子月劫财无力。"
                End If
            End If
            ' The month blocks are separate If statements, not ElseIf. At most one of them runs,
            ' because no block assigns monthBranch. A value that is none of the twelve branches
            ' appends nothing after the stem check.
            If monthBranch = "丑" Then
                ' Opening sentence for this month, always appended first in this block.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生丑月，处墓地，不得令，土冻金寒，正印临旺地。"
                ' The first test of the second month block. The officer and killer use counts 6
                ' and 7 exactly as in the block above; only the appended wording differs.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and count 7 = 1, the sum is 1 and this rooted text is
                    ' appended right after this month's opening sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Shares the officer's sum. With flags 1 and 2 both set, this follows the
                    ' officer's rooted text directly, or both are skipped when counts 6 and 7 are
                    ' zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，虽地支有强根也不旺。"
                End If
                ' For the hurting officer and the eating god, the root is always
                ' TwelveStageCounts(1) + TwelveStageCounts(12). In this month both gods have a
                ' root test, unlike in the block above.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 = 0 and 12 = 1 give 1, so this rooted hurting-officer text is
                    ' chosen. If both are zero, this is skipped and the no-root output text
                    ' further down runs.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，地支有强根，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above. With flags 3 and 4 both set and a
                    ' non-zero sum, this text comes right after the hurting officer's rooted text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，地支有强根，不得令但得力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' The wealth pair keeps counts 3 and 4 as its root. Count 4 = 2 alone gives a
                    ' sum of 2 and picks this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' With flags 5 and 6 both set and counts 3 and 4 summing to zero, neither
                    ' rooted wealth text is added. Both wealth gods then get their no-root texts
                    ' later in the block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，且地支有强根而旺。"
                End If
                ' In this month the two seals have no root test. Their sentences are fixed, and
                ' there is no no-root check for them below.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' The flag alone picks this text. Counts 2, 5, 8 and 11 are not read anywhere
                    ' in this block's stem half, so they cannot change the seal sentence here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    ' With flags 7 and 8 both set, this follows the direct seal's text. Either
                    ' flag being set also blocks both seal branch sentences at the end of the
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Peer roots use counts 9 and 10. With flag 9 set and count 10 = 1, the sum is
                    ' 1 and this text is appended.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在丑月临库地，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Paired with the no-root rob-wealth test further down. Both read counts 9 and
                    ' 10, so flag 10 always yields exactly one of the two texts.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在丑月临库地，地支有强根而旺。"
                End If
                ' No-root half for this month. It skips the seals, because their sentences above
                ' do not depend on roots.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' The first no-root test in this block. It runs only after every rooted test
                    ' above, so for a chart with a rooted wealth god and an unrooted officer, the
                    ' wealth text comes first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 2 with counts 6 and 7 at zero. If flag 1 is set as well, the officer's
                    ' no-root text sits directly before this one.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，且地支无强根，七杀无力。"
                End If
                ' The verdict text for the same root result differs from month to month. It is
                ' written out for each block, not derived from the tests, so editing one month's
                ' text does not change any other month.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 set with counts 1 and 12 both zero lands here. With count 12 = 1 the
                    ' sum is 1, this is skipped, and the rooted text earlier has already been
                    ' added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，但地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' The output pair's no-root tests mirror the rooted ones above on counts 1 and
                    ' 12. Changing that sum in one half only would give flag 4 two texts or none.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 both zero. This no-root wealth text comes after
                    ' the output no-root texts, following the god order used throughout the block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' With flags 5 and 6 both set and a zero wealth sum, the direct-wealth no-root
                    ' text is followed directly by this one.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero. The seals are skipped in this half, so
                    ' the peers follow wealth directly.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在丑月临库地，地支无强根，比肩力弱。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence in this block. After this, only the branch-only
                    ' section can append, and only for pairs with both stem flags false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在丑月临库地，地支无强根，劫财力弱。"
                End If
                ' Branch-only section for this month. It appends only when both gods of the pair
                ' are missing from the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this text is added. A
                    ' killer in the stems suppresses it just as an officer in the stems would.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2. It can follow the officer branch text above when both
                    ' branch flags are true and both stem flags are false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' In this block the hurting-officer branch sentence reads branch flag 3, while
                    ' the block above reads count 1 for the same god.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flags 3 and 4 true, this follows
                    ' the hurting-officer branch text, giving the output pair two sentences.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' Wealth branch sentences here read branch flags 5 and 6. A stem flag 5 or 6
                    ' set blocks both.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added whether
                    ' or not branch flag 5 is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，丑月有力。"
                End If
                ' Both seals are missing from the stems, and counts 2 and 8 together reach 2. For
                ' example, 1 + 1 = 2 passes, but 1 + 0 does not. The indirect-seal sentence on the
                ' next line still uses the TenGodInBranches flag, so both seal sentences can be
                ' appended together.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    ' Counts 2 = 2 and 8 = 0 give 2 and pass. Branch flag 7 is not read here, so
                    ' it can neither add nor suppress this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Take stem flags 7 and 8 false, counts 2 = 1 and 8 = 0, and branch flag 8
                    ' true. Only this seal sentence appears, because the count test above fails on
                    ' a sum of 1.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 in this block. Stem
                    ' flag 9 or 10 set skips both.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，丑月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month. As in the block above, the total is between
                    ' 1 and 11 sentences, opening included.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，丑月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "寅" Then
                ' Appended before any test in this block, even when every ten-god flag is false. A
                ' chart with this day stem and month therefore gets at least this one sentence.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生寅月，处绝地，不得令，偏财临旺地。"
                ' The rooted officer and killer tests use the same counts, 6 and 7, as every other
                ' month. Only the sentence text is specific to this month.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' The officer's rooted text for this month. With flag 1 set and count 6 = 1,
                    ' the sum is 1 and this text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flags 1 and 2 both set and a non-zero sum of counts 6 and 7, this
                    ' follows the officer's rooted text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' The output pair takes counts 1 and 12 as its root here. Count 1 = 1 with
                    ' count 12 = 0 picks this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same sum as the line above. If it is zero, this is skipped and the eating
                    ' god's no-root text further down is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不太旺。"
                End If
                ' In this month the two wealth gods have no root test. Each gets one fixed
                ' sentence, and there is no no-root check for them below.
                If FourPillarsChart.TenGodInStems(5) Then
                    ' Stem flag 5 alone picks this text. Counts 3 and 4 are not read in this
                    ' block's stem half, so a chart with both at zero still gets it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    ' With flags 5 and 6 both set, the two fixed wealth texts appear one after the
                    ' other, each exactly once.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The seals go back to the four-count sum. Counts 2, 5, 8 and 11 of 0, 1, 0, 0
                    ' give 1 and pick this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Same four-count sum, so with flags 7 and 8 both set, both seals take their
                    ' rooted text or both take their no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Peer roots use counts 9 and 10. With flag 9 set and count 9 = 1, the sum is
                    ' 1 and this text is appended.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在寅月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block. Flag 10 with a zero peer sum skips this
                    ' and is handled near the end of the no-root half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在寅月不得令，虽地支有强根也不旺。"
                End If
                ' No-root half for this month. It has no wealth entries, because the wealth
                ' sentences above do not depend on roots.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. It runs after every rooted text above,
                    ' including the fixed wealth texts.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' This no-root sentence still ends in a "has strength" verdict. The judgement
                    ' comes only from the month-specific text; the root test just picks which of
                    ' the two texts is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，虽地支无强根，七杀有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' The output no-root tests mirror the rooted ones on counts 1 and 12. Flag 3
                    ' with both counts at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，但地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' With flags 3 and 4 both set and a zero output sum, this follows the hurting
                    ' officer's no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                  FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The seals' no-root half needs counts 2, 5, 8 and 11 to sum to zero. Any
                    ' single 1 sends the direct seal to the rooted text instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' Same sum as the line above. Flags 7 and 8 both set with all four counts at
                    ' zero add both no-root seal texts in a row.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero. The peers close the no-root half, as in
                    ' every block that root-tests them.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在寅月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month. The branch-only section follows, and
                    ' it is gated on whole pairs being absent from the stems.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在寅月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. Each sentence needs both stems of its pair
                ' to be absent.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' The first branch sentence. It is appended when stem flags 1 and 2 are false
                    ' and branch flag 1 is true. If both officer-pair branch flags are true, this
                    ' comes before the killer's text below.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，寅月合火有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2. Stem flag 1 or 2 set skips it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，寅月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences here read branch flags 3 and 4. Neither reads
                    ' counts 1 or 12.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flags 3 and 4 true, this follows
                    ' the hurting-officer branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' Direct wealth here reads branch flag 5, while indirect wealth on the next
                    ' test reads count 3. One chart can therefore get one of these sentences
                    ' without the other.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，得令而旺。"
                End If
                ' The indirect-wealth sentence reads count 3 and needs at least 2, instead of the
                ' TenGodInBranches flag read on the line above for direct wealth. A count of 1
                ' adds nothing.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    ' Count 3 = 2 appends this even when branch flag 6 is false, because branch
                    ' flag 6 is not read here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences here read branch flags 7 and 8. Stem flag 7 or 8
                    ' set skips both.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' With stem flags 7 and 8 false and branch flags 7 and 8 true, both seal
                    ' branch texts appear, this one second.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，寅月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last possible append for this month. The total stays within 1 to 11
                    ' sentences, opening included.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，寅月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "卯" Then
                ' This block's first append, made once per call whenever the day stem and month
                ' match, before any flag is read.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生卯月，处胎地，不得令，正财临旺地。"
                ' The same rooted tests as every other block: officer and killer use counts 6 and
                ' 7, output gods use 1 and 12, the seals use 2, 5, 8 and 11, and the peers use 9
                ' and 10.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and counts 6 and 7 summing to 1 or more, this rooted officer
                    ' text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Same sum as the officer test. With flags 1 and 2 both set, the two texts
                    ' come together or are both replaced by no-root texts later.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 form the output root. Count 12 = 1 alone is enough to pick
                    ' this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' With flags 3 and 4 both set and a non-zero output sum, this follows the
                    ' hurting officer's rooted text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不太旺。"
                End If
                ' In this month the wealth gods get a single fixed sentence. There is no root test
                ' and no no-root counterpart below.
                If FourPillarsChart.TenGodInStems(5) Then
                    ' Stem flag 5 alone decides this. Counts 3 and 4 do not affect the stem half
                    ' in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    ' With flags 5 and 6 both set, both fixed wealth texts are appended in order.
                    ' Neither has a later no-root alternative.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 of 0, 0, 2, 0 give 2 and pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The indirect seal repeats the four-count sum, so it lands in the same half
                    ' as the direct seal for one chart.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with counts 9 and 10 summing to 1 or more appends this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在卯月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block. Every test after it needs either a zero
                    ' sum or false stem flags.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在卯月不得令，虽地支有强根也不旺。"
                End If
                ' No-root half for this month. It has no wealth entries, because wealth is
                ' unconditional here.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. It follows every rooted text above,
                    ' including the fixed wealth texts.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' The killer's no-root text, used when counts 6 and 7 are both zero. With
                    ' count 7 = 1 the sum is 1, and the rooted killer text earlier is used
                    ' instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，虽地支无强根，七杀有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 both zero. Counts 1 = 0 and 12 = 2 would send it
                    ' to the rooted text instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，但地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above. With flags 3 and 4 both set and a zero
                    ' sum, the two no-root output texts appear together.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The direct seal's no-root text. It needs all four seal counts at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The indirect seal's no-root text. It reads the same four counts, so it pairs
                    ' with the direct seal's result.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with a zero peer sum. The peers end the no-root half here as in the
                    ' blocks above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在卯月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month. The branch-only section follows.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在卯月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. It appends only when both gods of the pair
                ' are missing from the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added. Either
                    ' stem flag set suppresses it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，卯月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2. It can follow the officer branch text when both branch
                    ' flags are true.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，卯月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences in this block read branch flags 3 and 4, not
                    ' counts.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added whether
                    ' or not branch flag 3 is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神无力。"
                End If
                ' The direct-wealth sentence reads count 4 and needs at least 2. The
                ' indirect-wealth sentence just below reads the flag instead. With count 4 = 1,
                ' nothing is appended on this line.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    ' Count 4 = 3 appends this even when branch flag 5 is false, since branch flag
                    ' 5 is not read here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' Reads branch flag 6, so with stem flags 5 and 6 false it can appear with or
                    ' without the count-based direct-wealth text above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences here read branch flags 7 and 8.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' With both seal branch flags true and both seal stem flags false, this
                    ' follows the direct-seal branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，卯月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month, keeping the same bound of 1 to 11 sentences.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，卯月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "辰" Then
                ' Appended once when the day stem and month match, before any ten-god test in this
                ' block.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生辰月，处养地，不得令，偏印临旺地。"
                ' In this month every god except the two seals goes through the rooted and no-root
                ' pair of tests.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted officer
                    ' text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' The killer shares the officer's sum. With flags 1 and 2 both set, both
                    ' rooted texts appear, or neither does.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在辰月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 = 1 and 12 = 0 give 1, so this rooted hurting-officer text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在辰月临水库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above, so flags 3 and 4 both set give both
                    ' rooted texts together.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在辰月临水库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this rooted wealth
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Same wealth sum as the line above. With a zero sum, both wealth gods go to
                    ' the no-root half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根而旺。"
                End If
                ' The seals are unconditional in this month. TenGodInStems(7) or (8) alone decides
                ' whether their sentence appears, and no no-root counterpart follows.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' Stem flag 7 alone picks this text. The seal counts are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    ' With flags 7 and 8 both set, this follows the direct seal's fixed text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with counts 9 and 10 summing to 1 or more appends this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在辰月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test for this month. Flag 10 with a zero peer sum goes to
                    ' the end of the no-root half instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在辰月不得令，地支有强根也不太旺。"
                End If
                ' No-root half for this month. It covers the officer, the output gods, wealth and
                ' the peers, but not the seals.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. It is appended after all the rooted
                    ' and fixed texts above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在辰月得令，但地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 both zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在辰月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above, so both output gods share their result.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在辰月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 both zero. Count 3 = 1 would move it to the
                    ' rooted text instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' With flags 5 and 6 both set and a zero wealth sum, the two no-root wealth
                    ' texts appear together.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero. The seals are absent from this half, so
                    ' the peers follow wealth directly.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在辰月不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence this block can add before the branch-only section.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在辰月不得令，地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. Each pair is checked only when neither of
                ' its gods shows in the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2. Stem flag 1 or 2 set suppresses it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' Reads branch flag 3 in this block. Counts 1 and 12 have no effect on the
                    ' branch section here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，辰月合水有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added after
                    ' any hurting-officer branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences here read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and both wealth branch flags true, both wealth
                    ' branch texts appear, this one second.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' Reads branch flag 7. It does not depend on the count test for the indirect
                    ' seal on the next statement.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，辰月无力。"
                End If
                ' Here the indirect seal needs counts 5 and 11 together to reach 2, for example 2
                ' + 0 or 1 + 1. The direct-seal sentence on the line above reads the
                ' TenGodInBranches flag, so the two seal tests are independent and both can fire.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    ' Counts 5 = 0 and 11 = 2 pass and add this text even when branch flag 8 is
                    ' false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，辰月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month, within the same bound of 1 to 11 sentences.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，辰月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "巳" Then
                ' Appended first and unconditionally once this month matches. At this point the
                ' reading holds at least one sentence for the block.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生巳月，处长生之地，得令而不得力，七杀临旺地。"
                ' In this month the officer and the killer are unconditional. A stem flag alone
                ' adds the sentence, and there is no no-root counterpart below.
                If FourPillarsChart.TenGodInStems(1) Then
                    ' Stem flag 1 alone picks this text. Counts 6 and 7 are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' With flags 1 and 2 both set, both fixed texts appear, officer first, and
                    ' neither has a no-root alternative.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                ' The rooted tests for the other gods keep the same count sums as every other
                ' month.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this rooted hurting-officer text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above, so flags 3 and 4 share their result.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但泄气，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' With a zero wealth sum, this and the direct-wealth rooted text are both
                    ' skipped.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 summing to 1 or more pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The same four-count sum as the direct seal, so the seals stay in the same
                    ' half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with a non-zero sum of counts 9 and 10 appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令但受克，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在巳月不得令，虽地支有强根也不旺。"
                End If
                ' No-root half for this month. It starts with the output gods, because the officer
                ' and the killer never take a root test here.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 both zero. This is the first no-root text this
                    ' block can add.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' With flags 3 and 4 both set and a zero output sum, this follows the hurting
                    ' officer's no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Same wealth sum as the line above. With flags 5 and 6 both set and a zero
                    ' sum, both no-root wealth texts appear.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                  FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' With flag 7 set and all four seal counts at zero, this no-root text is used.
                    ' A single 1 among counts 2, 5, 8 and 11 moves the direct seal to the rooted
                    ' text instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                  FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' Same four-count test as the line above. The indirect seal follows the direct
                    ' seal's result for one chart.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero. The peers close this no-root half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令，但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month before the branch section.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在巳月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. It appends only when both gods of the pair
                ' are missing from the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' The officer branch sentence here reads branch flag 1.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，得令而旺。"
                End If
                ' The killer sentence reads count 6 and needs at least 2, while the officer
                ' sentence on the line above reads the flag. A count of 1 appends nothing.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    ' Count 6 = 2 appends this even when branch flag 2 is false, because branch
                    ' flag 2 is not read here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences in this block read branch flags 3 and 4.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added
                    ' regardless of branch flag 3.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences here read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With both wealth branch flags true and both wealth stem flags false, this
                    ' follows the direct-wealth branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences here read branch flags 7 and 8.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Stem flag 7 or 8 set skips this and the sentence above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，巳月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，巳月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "午" Then
                ' Appended first once this month matches, before any flag is read.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生午月，处沐浴之地，得令而不得力，正官临旺地。"
                ' As in the block above, the officer and the killer are unconditional here, and no
                ' no-root check follows for them.
                If FourPillarsChart.TenGodInStems(1) Then
                    ' Stem flag 1 alone picks this text. Counts 6 and 7 are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' With flags 1 and 2 both set, both fixed texts are appended, officer first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this rooted hurting-officer text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above, so the output gods share their result.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但泄气，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' With a zero wealth sum, this is skipped and the no-root indirect-wealth text
                    ' later is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 of 1, 0, 0, 0 give 1 and pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The same four-count sum, so both seals land in one half for a chart.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with a non-zero peer sum appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令但受克，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在午月不得令，虽地支有强根也不旺。"
                End If
                ' No-root half for this month. There are no officer or killer entries, because
                ' those sentences above take no root test.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 both zero. This is the first no-root test in
                    ' this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' With flags 3 and 4 both set and a zero output sum, this follows the hurting
                    ' officer's no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' With flag 7 set and all four seal counts at zero, this text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' Follows the direct seal's no-root text when flags 7 and 8 are both set and
                    ' the seal sum is zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令，但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在午月不得令，且地支无强根，劫财无力。"
                End If
                ' The officer sentence reads count 7 and needs at least 2, instead of the flag.
                ' The killer sentence just below still reads TenGodInBranches(2), so the two can
                ' fire independently.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    ' Count 7 = 2 appends this even if branch flag 1 is false. Count 7 = 1 appends
                    ' nothing, even if branch flag 1 is true.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2, so with stem flags 1 and 2 false it can appear without
                    ' the officer text above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences here read branch flags 3 and 4.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences read branch flags 5 and 6 in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added
                    ' regardless of branch flag 5.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences read branch flags 7 and 8 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' With both seal branch flags true and both seal stem flags false, this
                    ' follows the direct-seal branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，午月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，午月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "未" Then
                ' Appended first whenever this month matches, before any ten-god test.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生未月，处冠带之地，得令，正印临旺地。"
                ' The officer through wealth, and the peers, go through the paired root tests. The
                ' seals take none.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted officer
                    ' text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在未月得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Same sum as the officer test, so flags 1 and 2 both set give both rooted
                    ' texts or neither.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在未月不得令，但地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this rooted hurting-officer text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum, so the eating god follows the hurting officer's result.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' With a zero wealth sum, this is skipped and the no-root indirect-wealth text
                    ' later is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在未月临木库，地支有强根而旺。"
                End If
                ' The seals are unconditional in this month, and no no-root counterpart follows
                ' for them.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' Stem flag 7 alone picks this text. The seal counts are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    ' With flags 7 and 8 both set, this follows the direct seal's fixed text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，但地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with counts 9 and 10 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' No-root half for this month. It has no seal entries, because the seal sentences
                ' above do not depend on roots.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. This is the first no-root test in this
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，但地支无强根，正官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' With flags 5 and 6 both set and a zero wealth sum, both no-root wealth texts
                    ' appear.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令，地支无强根，比肩力弱。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，地支无强根，劫财力弱。"
                End If
                ' Branch-only section for this month. Each sentence needs both stems of its pair
                ' to be absent.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2 and can follow the officer branch text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences here read branch flags 3 and 4.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences here read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，未月无力。"
                End If
                ' The same test as in the second month block: counts 2 and 8 together must reach 2
                ' (for example, 1 + 1). Direct-seal flag 7 is not read here, but indirect-seal
                ' flag 8 is read on the next line.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    ' Counts 2 = 1 and 8 = 1 give 2 and pass. Counts 2 = 0 and 8 = 1 give 1 and
                    ' append nothing here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Reads branch flag 8, so it does not depend on the count test above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，未月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，未月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "申" Then
                ' Appended first once this month matches, before any ten-god test.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生申月，处临官之地，得令而旺。"
                ' In this month every god except the peers goes through the rooted and no-root
                ' pair of tests.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted text is
                    ' used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令但不得力，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Shares the officer's sum, so the officer and killer land in the same half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this rooted hurting-officer text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Same wealth sum. With a zero sum, this is skipped and the no-root
                    ' indirect-wealth text later is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 summing to 1 or more pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The same four-count sum as the direct seal.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根也不太旺。"
                End If
                ' The peers are unconditional in this month. A stem flag alone adds the sentence,
                ' and no no-root counterpart follows.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' Stem flag 9 alone picks this text. Counts 9 and 10 are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    ' As an example, a chart with only stem flags 9 and 10 set gets the opening
                    ' sentence, the text above and this one: three sentences, with the peer branch
                    ' section skipped.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' No-root half for this month. It ends with the seals, because the peers never
                ' take a root test here.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. This is the first no-root test in this
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令但不得力，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支无强根，伤官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，虽地支无强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' With flags 5 and 6 both set and a zero wealth sum, both no-root wealth texts
                    ' appear.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' With flag 7 set and all four seal counts at zero, this is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The last stem sentence in this block. The seals close this no-root half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支无强根，偏印无力。"
                End If
                ' Branch-only section for this month. It appends only when both gods of the pair
                ' are missing from the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences here read branch flags 3 and 4.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官合水有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences read branch flags 7 and 8 in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Stem flag 7 or 8 set skips this and the sentence above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，申月无力。"
                End If
                ' The friend sentence reads count 9 and needs at least 2, instead of the flag. A
                ' count of 1 appends nothing, even though the rob-wealth sentence below can still
                ' fire from its flag.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    ' Count 9 = 2 passes and appends even when branch flag 9 is false. Count 9 = 1
                    ' appends nothing here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' Reads branch flag 10, so with stem flags 9 and 10 false it can appear
                    ' without the friend text above. This is the last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，得令而旺。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "酉" Then
                ' Appended first whenever this month matches.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生酉月，处帝旺之地，得令而旺。"
                ' The stem halves here test the same flags and sums, in the same order, as the
                ' block above. Only the peer pair in the branch section differs.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted officer
                    ' text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令但不得力，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Shares the officer's sum.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 summing to 1 or more pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The same four-count sum as the direct seal.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根也不太旺旺。"
                End If
                ' As in the block above, the peers are unconditional here, and no no-root check
                ' follows for them.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' Stem flag 9 alone picks this text. Counts 9 and 10 are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    ' With flags 9 and 10 both set, both fixed peer texts appear, and the peer
                    ' branch sentences are skipped.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' No-root half for this month. It covers the officer through the seals, but not
                ' the peers.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. This is the first no-root test in this
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令但不得力，地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支无强根，伤官不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，虽地支无强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' With flag 7 set and all four seal counts at zero, this is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' The last stem sentence in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支无强根，偏印无力。"
                End If
                ' Branch-only section for this month. Each pair is checked only when neither of
                ' its gods shows in the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences read branch flags 3 and 4 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences read branch flags 7 and 8 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Stem flag 7 or 8 set skips this and the sentence above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' Unlike the block above, the friend's branch sentence here reads branch flag
                    ' 9, not count 9.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，得令而旺。"
                End If
                ' The rob-wealth sentence reads count 10 and needs at least 2. The friend sentence
                ' above reads the flag, so both sentences can be appended together.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    ' Count 10 = 2 appends this even when branch flag 10 is false. This is the
                    ' last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，得令而旺。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "戌" Then
                ' Appended first whenever this month matches.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生戌月，处衰地，得金之余气，偏印临旺地。"
                ' In this month every god except the seals goes through the rooted and no-root
                ' pair of tests.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted text is
                    ' used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Shares the officer's sum.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Counts 1 and 12 summing to 1 or more pick this rooted hurting-officer text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根也不旺。"
                End If
                ' The seals are unconditional in this month, and no no-root counterpart follows
                ' for them.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' Stem flag 7 alone picks this text. The seal counts are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    ' With flags 7 and 8 both set, this follows the direct seal's fixed text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with counts 9 and 10 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在戌月不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在戌月得令，地支有强根而旺。"
                End If
                ' No-root half for this month. It has no seal entries, because the seal sentences
                ' above do not depend on roots.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. This is the first no-root test in this
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在戌月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Flag 3 with counts 1 and 12 at zero lands here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在戌月不得令，且地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then
                    ' Same output sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在戌月得令，地支无强根而无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在戌月不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在戌月得令，地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. It appends only when both gods of the pair
                ' are missing from the stems.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The output branch sentences read branch flags 3 and 4 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    ' With stem flags 3 and 4 false and branch flag 4 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences read branch flags 5 and 6.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' Reads branch flag 7, so it does not depend on the count test that follows.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，戌月有力。"
                End If
                ' The same test as in the fifth month block: counts 5 and 11 together must reach
                ' 2. The direct-seal sentence above reads flag 7, so the two seal sentences can
                ' both be added.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    ' Counts 5 = 1 and 11 = 1 give 2 and pass. Counts 5 = 1 and 11 = 0 give 1 and
                    ' append nothing here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，戌月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The last append for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，戌月劫财无力。"
                End If
            End If
            ' Opening sentence for this month, always appended first in this block.
            If monthBranch = "亥" Then
                ' Appended first whenever this month matches. It is the last month block tested in
                ' the method.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "庚日干生亥月，处病地，不得令，食神临旺地。"
                ' The stem halves of this block test the same flags, sums and order as the first
                ' month block. Only the output pair in the branch section differs: here it reads
                ' count 12 instead of count 1.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' With flag 1 set and a non-zero sum of counts 6 and 7, this rooted officer
                    ' text is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，虽地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then
                    ' Shares the officer's sum.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，虽地支有强根也不旺。"
                End If
                ' In this month the output gods are unconditional. A stem flag alone adds the
                ' sentence, and there is no no-root counterpart below.
                If FourPillarsChart.TenGodInStems(3) Then
                    ' Stem flag 3 alone picks this text. Counts 1 and 12 are not read in this
                    ' block's stem half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    ' With flags 3 and 4 both set, both fixed output texts appear, hurting officer
                    ' first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Flag 5 with counts 3 and 4 summing to 1 or more appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' Counts 2, 5, 8 and 11 summing to 1 or more pick this rooted direct-seal
                    ' text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then
                    ' The same four-count sum as the direct seal.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根，冬土不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' Flag 9 with a non-zero sum of counts 9 and 10 appends this.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，在亥月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then
                    ' The last rooted test in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，在亥月得令，虽地支有强根也不太旺。"
                End If
                ' No-root half for this month. It moves from the officer and killer straight to
                ' wealth, because the output gods take no root test here.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' Flag 1 with counts 6 and 7 both zero. This is the first no-root test in this
                    ' block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                    ' With flags 1 and 2 both set and a zero sum, this follows the officer's
                    ' no-root text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Flag 5 with counts 3 and 4 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令但得生，地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                    ' Same wealth sum as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' With flag 7 set and all four seal counts at zero, this is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And _
                 FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    ' Same four-count test as the line above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' Flag 9 with counts 9 and 10 at zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，在亥月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then
                    ' The last stem sentence for this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，在亥月得令，但地支无强根，劫财无力。"
                End If
                ' Branch-only section for this month. Each sentence needs both stems of its pair
                ' to be absent.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' With stem flags 1 and 2 false and branch flag 1 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正官，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' Reads branch flag 2.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火七杀，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' Reads branch flag 3, not a count, so it is independent of the count test on
                    ' the eating god below.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水伤官，天干不透，得令有力。"
                End If
                ' The eating-god sentence reads count 12 and needs at least 2, instead of the
                ' flag, while the hurting-officer sentence above reads TenGodInBranches(3). A
                ' count of 1 appends nothing.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    ' Count 12 = 2 appends this even when branch flag 4 is false.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水食神，天干不透，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The wealth branch sentences read branch flags 5 and 6 here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木正财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' With stem flags 5 and 6 false and branch flag 6 true, this is added.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木偏财，天干不透，得生而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The seal branch sentences read branch flags 7 and 8.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' Stem flag 7 or 8 set skips this and the sentence above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有偏印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The peer branch sentences read branch flags 9 and 10.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金比肩，天干不透，亥月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' The final possible append in the method. After it, control leaves the month
                    ' and stem checks, and YearLabel holds whatever this call added on top of the
                    ' caller's text.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金劫财，天干不透，亥月劫财无力。"
                End If
            End If
        End If
    End Sub
End Module
