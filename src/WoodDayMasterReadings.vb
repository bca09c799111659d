''' <summary>
''' Holds the reading text for a day stem of 乙, one routine long. Every result goes into
''' BaZiPatternDeterminer.YearLabel. Nothing is returned.
''' </summary>
Module WoodDayMasterReadings
    ''' <summary>
    ''' str1 must equal "乙" exactly, or nothing is appended at all. str2 must be one of the twelve
    ''' branch characters. Any other value, including an empty string or Nothing, matches no block
    ''' and appends nothing, with no error. Both are ByRef but never assigned, so the caller's
    ''' variables keep their values. The routine only reads FourPillarsChart.TenGodInStems,
    ''' TenGodInBranches and TwelveStageCounts, so they must already hold the current chart; stale
    ''' flags give stale text. It only appends to YearLabel and never clears it. Calling it twice
    ''' for one chart repeats the whole reading, so any reset belongs to the caller. Indices read
    ''' are 1 to 10 for TenGodInStems and TenGodInBranches and 1 to 12 for TwelveStageCounts. Index
    ''' 0 is never read, and an array without those upper bounds throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub AppendYiDayMasterReading(ByRef str1 As String, ByRef str2 As String)
        '－－－－－－－－－－－－－乙生月支－－－－－－－－－－－－－－
        If str1 = "乙" Then
            ' The twelve month blocks are separate If statements, not ElseIf. Since str2 can equal
            ' only one branch, at most one block runs per call. Every block has the same layout:
            ' an unconditional opening sentence, stem tests with a root, stem tests without a
            ' root, then tests on branches alone. Text is appended in line order, so moving a line
            ' moves its sentence in the output. Slot numbers follow the appended texts: 1 正官, 2
            ' 七杀, 3 伤官, 4 食神, 5 正财, 6 偏财, 7 正印, 8 偏印, 9 比肩, 10 劫财. The root for each pair is read
            ' from fixed TwelveStageCounts slots: 9 and 10 read 3 and 4; 1 and 2 read 9 and 10; 3
            ' and 4 read 6 and 7; 5 and 6 read 2, 5, 8 and 11; 7 and 8 read 1 and 12.
            If str2 = "子" Then
                ' The opening sentence has no condition, so every reading for this month starts
                ' with it before any stem or branch sentence.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生子月，处病地，印旺生身，水冷木寒。"
                ' VB evaluates + first, then <>, then And, so this reads as TenGodInStems(9) And
                ' (count 3 + count 4 <> 0). A root means the summed counts are nonzero. For
                ' example, counts of 0 and 1 give a sum of 1 and select this sentence, while 0 and
                ' 0 select the matching rootless line further down. And does not short-circuit, so
                ' the counts are read even when the stem flag is False.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，且地支有强根，水木两旺。"
                ' Slot 10 reads the same sum of counts 3 and 4 as slot 9 on the line above. Take
                ' both stem flags True with counts 3 = 1 and 4 = 0. The sum is 1, so the slot 9
                ' sentence is appended first and this one second. Neither rootless line further
                ' down fires, because each tests that same sum for = 0.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，且地支有强根，水木两旺。"
                ' Slots 1 and 2 share one root sum, so when both stems are flagged, either both
                ' rooted sentences appear or both rootless ones do.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在子月不得力，但地支有强根，不过寒金之力终归有限。"
                ' Slot 2 uses the same counts 9 and 10 as slot 1. With stem 1 False, stem 2 True,
                ' count 9 = 2 and count 10 = 0, only this sentence is added. The sum of 2 keeps
                ' the slot 2 rootless line below silent. The True stem 2 keeps both branch-only
                ' lines for slots 1 and 2 silent.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽得令但不得力，但地支有强根，不过寒金之力终归有限。"
                ' Slot 3 takes its root from counts 6 and 7. For counts 0 and 2 the sum is 2, so
                ' this sentence is appended and the slot 3 line in the rootless group is skipped.
                ' For counts 0 and 0 this line adds nothing, and that rootless line adds its
                ' sentence instead.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽在子月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                ' The sentence embeds the month character 子, as most literals in this block do.
                ' Nothing fills the month in at run time. A line copied into another month block
                ' therefore keeps the old month in its text unless the literal is edited as well.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，为'枯草引灯'，虽在子月不得令，但地支有强根，不过冬火无力。"
                ' The wealth root adds four counts. Any one nonzero count is enough, for example 0
                ' + 1 + 0 + 0 = 1.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在子月不得令，但地支有强根，戊土可制水培木。"
                ' A rooted line and its rootless partner must read the same counts. Each line
                ' recomputes its own sum. If only one of the two were changed to another set of
                ' counts, a flagged stem could match both lines and get two sentences, or match
                ' neither and get none.
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在子月不得令，但地支有强根，己土可制水培木。"
                ' Slots 7 and 8 carry no root test in this month, so the stem flag alone adds the
                ' sentence. The rootless group below has no slot 7 or 8 lines. A root test added
                ' here needs a matching = 0 line, or a rootless chart loses its sentence.
                If FourPillarsChart.TenGodInStems(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在子月得令有力。"
                ' Stem 8 True with counts 1 and 12 both 0 still adds this sentence here. The next
                ' month block sends the same chart to its slot 8 rootless line instead. In this
                ' block count 12 is not read at all, and count 1 is read only by the slot 8 branch
                ' threshold near the end.
                If FourPillarsChart.TenGodInStems(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在子月得令有力。"
                ' The rootless group comes after every rooted and flag-only line. The output
                ' therefore lists all stem sentences that have a root before any that lack one.
                ' For example, a rooted stem 1 and a rootless stem 9 give the slot 1 sentence
                ' first and this slot 9 sentence after it, even though slot 9 leads each group.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，但地支没有强根，木不算旺。"
                ' The = 0 tests read the arrays again instead of reusing a result from the rooted
                ' group. The routine writes none of the FourPillarsChart arrays, so within one
                ' call this line sees the same sum that the rooted slot 10 line saw.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，但地支没有强根，木不算旺。"
                ' Worked case for slot 1: stem 1 True, stem 2 False, counts 9 and 10 both 0. The
                ' rooted slot 1 line saw a sum of 0 and added nothing, and this line adds its
                ' sentence. The branch-only lines for slots 1 and 2 stay silent because stem 1 is
                ' True, even if TenGodInBranches(1) is True as well.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在子月不得力，且地支无强根，正官无力。"
                ' With stems 1 and 2 both True and no root, this sentence lands directly after the
                ' slot 1 rootless one, because the two lines are adjacent and nothing between them
                ' can append.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽得令但不得力，且地支无强根，七杀无力。"
                ' The root test only tells zero from nonzero. Counts 6 = 0 and 7 = 1 skip this
                ' line exactly as counts 6 = 3 and 7 = 3 do. No stem line in this block weighs how
                ' large a root is.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在子月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在子月不得令，且地支无强根，食神无力。"
                ' All four wealth counts, 2, 5, 8 and 11, must be 0 for this line. Counts of 0, 0,
                ' 0, 0 give 0 and add the sentence. Counts of 0, 0, 0, 1 give 1 and leave slot 5
                ' to the rooted line higher up.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在子月不得令，且地支无强根，正财无力。"
                ' Slot 6 is rootless on the same four counts as slot 5. When stems 5 and 6 are
                ' both True, either both wealth sentences come from the rooted group or both come
                ' from here, never one of each.
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在子月不得令，且地支无强根，偏财无力。"
                ' Branch-only sentences need both stems of the pair to be False. A branch sentence
                ' therefore never appears beside a stem sentence for the same pair. Within one
                ' pair, both branch flags can be True, and then both sentences are appended.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，子月官星无力。"
                ' TenGodInBranches(2) is tested independently of TenGodInBranches(1). With stems 1
                ' and 2 both False and both branch flags True, the slot 1 and slot 2 branch
                ' sentences are both appended, slot 1 first.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，子月七杀无力。"
                ' Either stem of the pair being True blocks this line, whether or not that stem
                ' had a root. A chart with stem 4 True and TenGodInBranches(3) True shows only a
                ' slot 4 stem sentence for this pair.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，子月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，子月食神无力。"
                ' The wealth pair reads plain branch flags in this month, so one flagged branch is
                ' enough. Months that swap a wealth flag for a count threshold, such as the 丑
                ' block, need two occurrences instead.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，但天干不透，子月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，但天干不透，子月偏财无力。"
                ' Slot 7 reads its flag, while slot 8 on the next line reads count 1 instead. Take
                ' stems 7 and 8 False, both branch flags 7 and 8 True, and count 1 = 1. Only this
                ' sentence is added, since the slot 8 line needs count 1 to reach 2.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，得令而旺。"
                ' This test reads a count of at least 2 in place of TenGodInBranches(8), so a
                ' single occurrence adds nothing. Its text names this month's own branch. The
                ' other pairs still use the plain branch flags.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，得令而旺。"
                ' Pair 9 and 10 closes the block with plain branch flags. In any one month block
                ' the text comes out in this order: the opening sentence, rooted or flag-only stem
                ' sentences, rootless stem sentences, then branch-only sentences. Each group
                ' follows its own line order.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，日主得强根，禄旺帮身有力。"
                ' After this line the reading for this month holds at most eleven sentences: the
                ' opening plus at most two per pair. A pair yields stem sentences only when one of
                ' its stems is True, and branch sentences only when both stems are False, so it
                ' never yields both kinds.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，日主得强根，羊刃旺而帮身有力。"
            End If
            ' In this month, slots 5 and 6 are the pair without a root test. They are appended on
            ' the stem flag alone, and the rootless group below has no slot 5 or 6 lines. Slots 7
            ' and 8 are root-tested here, unlike the previous month.
            If str2 = "丑" Then
                ' This opening is appended first whenever str2 is 丑. The 子 block cannot also have
                ' run, because str2 cannot equal both characters. Nothing from this call precedes
                ' it in YearLabel; any earlier text there comes from the caller.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生丑月，处衰地，不得令，财临旺地，土冻木寒。"
                ' The rooted tests read the same counts in every month block. Only the wording and
                ' the pair that skips the test change. A change to a root rule must therefore be
                ' repeated in all twelve blocks, and in the rootless partner of each line.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，且地支有强根，得令而旺。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，且地支有强根，得令而旺。"
                ' Stem 1 True with counts 9 = 1 and 10 = 1 gives a sum of 2 and this sentence. The
                ' slot 1 rootless line later in the block sees the same 2 and stays silent.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在丑月不得令，但地支有强根，不过寒金之力终归有限。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在丑月不得令，但地支有强根，不过寒金之力终归有限。"
                ' The slot 3 and slot 4 rooted texts here use the same two closing phrases as the
                ' 子 block, but assigned the other way round. Texts moved between these two blocks
                ' must be checked slot by slot.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽在丑月不得令，但地支有强根，不过冬火无力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在丑月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                ' The stem flag alone is enough here. The matching rootless lines are deliberately
                ' absent, so each flagged slot still gets exactly one sentence.
                If FourPillarsChart.TenGodInStems(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在丑月不得令，但地支有强根，冬土喜火。"
                If FourPillarsChart.TenGodInStems(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在丑月不得令，但地支有强根，冬土喜火。"
                ' Slots 7 and 8 take their root from counts 1 and 12 in this month. Stem 7 True
                ' with count 1 = 0 and count 12 = 1 gives a sum of 1. This sentence is added, and
                ' the slot 7 rootless line further down is not.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，且地支有强根，得令有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，且地支有强根，得令有力。"
                ' The rootless group for this month runs 9, 10, 1 to 4, then 7 and 8. It has no
                ' slot 5 or 6 lines, so stems 5 and 6 can only ever produce the flag-only
                ' sentences above.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，但地支没有强根，木不算旺。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，但地支没有强根，木不算旺。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在丑月不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在丑月不得令，且地支无强根，七杀无力。"
                ' This text differs from the slot 3 rootless text in the 子 block only in its month
                ' character, and it tests the same counts 6 and 7.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在丑月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在丑月不得令，且地支无强根，食神无力。"
                ' Slots 7 and 8 get rootless sentences in this month because they were root-tested
                ' above.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，冬水有力。"
                ' Stems 7 and 8 both True with counts 1 and 12 both 0 give the slot 7 rootless
                ' sentence and then this one, back to back.
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，冬水有力。"
                ' Branch-only lines for 丑 start here. Apart from the slot 6 line below, they read
                ' only stem and branch flags. Changing TwelveStageCounts while leaving the flags
                ' alone changes none of them.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，丑月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，丑月七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，丑月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，丑月食神无力。"
                ' Slot 5 here reads the plain flag; only slot 6 of this pair switches to counts,
                ' on the line after this one. Take stems 5 and 6 False, TenGodInBranches(5) True,
                ' and counts 2 = 1 and 8 = 0. This sentence is added but the slot 6 one is not,
                ' since 1 + 0 is below 2.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，虽天干不透，丑月正财有力。"
                ' This reads the sum of counts 2 and 8 against 2, in place of TenGodInBranches(6).
                ' Counts of 1 and 1 qualify; 1 and 0 do not.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，虽天干不透，丑月偏财有力。"
                ' This slot 7 literal is the same one the 子 block uses. Slot 8 on the next line
                ' reads the plain TenGodInBranches(8) flag here, so one occurrence is enough in
                ' this month, unlike in 子.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，得令而旺。"
                ' The slot 9 and 10 branch literals here match those in the 子 block word for word.
                ' They fire only when stems 9 and 10 are both False.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，日主得强根，禄旺帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，日主得强根，羊刃旺而帮身有力。"
            End If
            ' Here, slots 9 and 10 have no root test. The stem flag alone adds their sentence, and
            ' the rootless group has no slot 9 or 10 lines. All other slots, 1 to 8, are
            ' root-tested in both directions.
            If str2 = "寅" Then
                ' In both the 寅 and 卯 blocks, slots 9 and 10 are the flag-only pair, and their two
                ' stem literals are identical between the blocks. Two charts that differ only in
                ' these two months get the same sentences for that pair.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生寅月，处帝旺之地，得令而旺。"
                ' Stems 9 and 10 are not checked against counts 3 and 4 in this month, so a zero
                ' sum changes nothing here.
                If FourPillarsChart.TenGodInStems(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，得令而旺，帮身有力。"
                ' Take stems 9 and 10 both True with counts 3 and 4 both 0. The 子 block would give
                ' two rootless sentences for that chart, but this block gives these two flag-only
                ' sentences, because counts 3 and 4 are not read for this pair in this month.
                If FourPillarsChart.TenGodInStems(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，得令而旺，帮身有力。"
                ' Stem 1 True with count 9 = 0 and count 10 = 1 gives a sum of 1, which selects
                ' this sentence. Both counts at 0 would select the slot 1 rootless line instead.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在寅月不得令，但地支有强根，春金削嫩木还算有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在寅月不得令，但地支有强根，春金削嫩木还算有力。"
                ' Stem 3 True with count 6 = 1 and count 7 = 0 gives a sum of 1 and this sentence.
                ' The slot 3 rootless line below needs the sum at exactly 0, so for any other sum
                ' only this line fires.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，丙火长生在寅月，得令有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在寅月不得令，但地支有强根，丁火在寅月有气。"
                ' Slots 5 and 6 test the identical four-count sum but append different literals.
                ' With both stems True and any wealth root, the reading carries two different
                ' wealth sentences, slot 5 first.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在寅月得令，地支又有强根。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在寅月不得令，但地支有强根。"
                ' Slots 7 and 8 read counts 1 and 12, as in every block that root-tests them. Stem
                ' 8 True with count 1 = 2 and count 12 = 0 gives a sum of 2 and the slot 8
                ' sentence on the next line.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，地支有强根，虽不得令还算有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，且地支有强根，得令有力。"
                ' The rootless group covers only slots 1 to 8, because 9 and 10 were handled
                ' without a root test above.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在寅月不得令，且地支无强根，正官无力。"
                ' Take stems 1 and 2 both True with counts 9 and 10 at 0. The slot 1 rootless
                ' sentence above this line is appended, then this one. Neither rooted line added
                ' anything, because both saw the same zero sum.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在寅月不得令，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽然地支无强根，但长生在寅月，伤官有力。"
                ' Slot 4 rootless needs counts 6 and 7 both at 0. Either count at 1 moves slot 4
                ' to its rooted line instead.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在寅月处死地，且地支无强根，食神无力。"
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽长生寅月，但不得力，地支又无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在寅月不得令，地支又无强根，偏财无力。"
                ' Together with the other rootless lines, this gives each flagged slot from 1 to 8
                ' exactly one stem sentence in this month. Slots 9 and 10 rely on their flag-only
                ' lines.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，虽得令但不旺，且地支无强根，偏印无力。"
                ' Branch-only lines for 寅 start here. Only the slot 10 line at the end of the
                ' block reads a count; every other line here depends on the flags alone.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，寅月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，寅月七杀无力。"
                ' Slot 3 reads its plain flag in this month, so a single flagged branch is enough.
                ' The 巳 block tests the same slot on count 6 reaching 2.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，寅月伤官得长生。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，寅月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，天干不透，寅月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，天干不透，寅月偏财无力。"
                ' Slots 7 and 8 both read plain flags here. In this month the count threshold sits
                ' on slot 10 instead.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，在寅月无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，在寅月无力。"
                ' The second line below reads count 3 at a threshold of 2 in place of
                ' TenGodInBranches(10), so one occurrence adds nothing.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，得令而旺，帮身有力。"
                ' The single-count thresholds follow block position: count 1 in the first block, 3
                ' here, 4 in 卯, 6 in 巳, 7 in 午, 9 in 申, 10 in 酉 and 12 in 亥. Stems 9 and 10 False
                ' with count 3 = 2 or 3 add this sentence, whatever TenGodInBranches(10) holds.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，得令而旺，帮身有力。"
            End If
            ' Same layout as the previous month. Slots 9 and 10 are appended on the stem flag
            ' alone, and slots 1 to 8 are root-tested in both directions.
            If str2 = "卯" Then
                ' Nothing in this block reads TenGodInBranches(9). Its place is taken by count 4
                ' near the end, so that flag has no effect on this month's text.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生卯月，处临官禄地，得令而旺。"
                ' No root test for 9 and 10 in this month, so there are no rootless lines for them
                ' below.
                If FourPillarsChart.TenGodInStems(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，得令而旺，帮身有力。"
                ' Stem 10 True adds this sentence with any counts 3 and 4. When stems 9 and 10 are
                ' both True, two sentences that differ only in the ten-god name are appended one
                ' after another.
                If FourPillarsChart.TenGodInStems(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，得令而旺，帮身有力。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在卯月不得令，但地支有强根，制木还算有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在卯月不得令，但地支有强根，制木还算有力。"
                ' Stem 3 True with counts 6 + 7 nonzero selects this sentence. The literal names
                ' no month, so its text reads the same wherever it appears.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，丙火得令有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在卯月不得令，丁火在卯月有气。"
                ' Stem 5 True with counts 2, 5, 8 and 11 of 0, 1, 0, 0 gives a sum of 1 and this
                ' sentence. The rootless slot 5 line later in the block needs all four counts at
                ' 0.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，得令又有强根，但木旺土虚。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在卯月不得令，虽地支有强根，但木旺土虚。"
                ' Stem 7 True with count 1 = 1 and count 12 = 1 gives a sum of 2 and this
                ' sentence. The rootless slot 7 line stays silent for that chart.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在卯月不得令，虽地支有强根，但子旺母衰。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在卯月得令，虽地支有强根，但仲春子旺母衰。"
                ' Rootless lines again cover only slots 1 to 8, mirroring 106 to 113 with the same
                ' sums.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在卯月不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在卯月不得令，且地支无强根，七杀无力。"
                ' This fires when stem 3 is True and counts 6 and 7 are both 0. The branch-only
                ' slot 3 line is already blocked for that chart by stem 3 being True.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽然地支无强根，但沐浴在卯月，伤官有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在卯月处病地，且地支无强根，食神无力。"
                ' If stems 5 and 6 are both True and the wealth counts are 0, 0, 0, 0, both
                ' rootless wealth sentences appear, slot 5 first.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在卯月得令，但不得力，地支又无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在卯月不得令，地支又无强根，偏财无力。"
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，虽得令但不旺，且地支无强根，偏印无力。"
                ' Branch-only lines for 卯 begin. Slots 1 to 8 and 10 read their plain flags here;
                ' only slot 9 swaps its flag for count 4.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，卯月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，卯月七杀无力。"
                ' This line and the slot 4 line after it can both fire when stems 3 and 4 are
                ' False and both branch flags 3 and 4 are True.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，卯月伤官得令。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，卯月食神无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，天干不透，卯月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，天干不透，卯月偏财无力。"
                ' Slots 7 and 8 read plain flags in this month, so one flagged branch is enough
                ' for each sentence.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，在卯月无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，在卯月无力。"
                ' Take stems 9 and 10 False, TenGodInBranches(9) True and count 4 = 1. This month
                ' adds no slot 9 branch sentence. The 寅 block would add one for the same chart,
                ' because it tests the slot 9 flag and places its threshold on slot 10.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TwelveStageCounts(4) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，得令而旺，帮身有力。"
                ' The line above reads count 4 at a threshold of 2 in place of TenGodInBranches(9).
                ' A count of 1 adds nothing, while slot 10 below still uses the plain flag.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，得令而旺，帮身有力。"
            End If
            ' Slots 5 and 6 are the unconditional pair in this month. Every other slot is
            ' root-tested in both directions.
            If str2 = "辰" Then
                ' 丑, 辰, 未 and 戌 are the four blocks where slots 5 and 6 are the flag-only pair. In
                ' each of them a two-count sum replaces one wealth branch flag, and that sum
                ' always includes the count at the block's own position: 2, 5, 8 and 11.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生辰月，处冠带之地，得令，财临旺地。"
                ' Stem 9 True with counts 3 = 0 and 4 = 2 gives 2 and this sentence. With both
                ' counts at 0, the slot 9 rootless line further down adds its own text instead.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，且地支有强根，春天木旺。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，且地支有强根，春天木旺。"
                ' The slot 1 and slot 2 rooted literals here differ only in the ten-god name. Two
                ' flagged stems with a root therefore give two near-identical sentences.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在辰月不得令，但地支有强根，制木有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在辰月不得令，但地支有强根，制木有力。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在辰月得令，地支又有强根，伤官泄身有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在辰月不得令，但地支有强根，食神有力。"
                ' Stems 5 and 6 append on the flag alone here. The rootless group below skips
                ' them, so no second sentence is possible for either.
                If FourPillarsChart.TenGodInStems(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在辰月得令，正财有力。"
                ' Stem 6 True adds this sentence with any wealth counts. Counts 2 and 8 are not
                ' read anywhere in this block, and counts 5 and 11 are read only by the slot 5
                ' branch threshold further down.
                If FourPillarsChart.TenGodInStems(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在辰月不得令，但地支有强根，偏财有力。"
                ' Stem 7 True with count 1 = 0 and count 12 = 1 gives 1 and this sentence. The
                ' slot 7 rootless line below needs a sum of 0.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，辰为水库，且地支有强根，正印有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，辰为水库，且地支有强根，偏印有力。"
                ' Rootless sentences start here and cover slots 9, 10, 1 to 4, 7 and 8, using the
                ' same sums as 135 to 144.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，地支没有强根，得辰月余气还有一点力。"
                ' Stems 9 and 10 both True with counts 3 and 4 at 0 give the slot 9 rootless
                ' sentence and then this one.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，地支没有强根，得辰月余气还有一点力。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在辰月不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在辰月不得令，且地支无强根，七杀无力。"
                ' Slot 3 rootless needs counts 6 and 7 both at 0. A single occurrence in either
                ' count sends stem 3 to its rooted line instead.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽在辰月得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在辰月不得令，但地支无强根，食神无力。"
                ' The slot 7 and 8 rootless lines are the last stem lines in this block. Every
                ' line after them requires both stems of a pair to be False.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在辰月库地还有一点力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在辰月库地还有一点力。"
                ' Branch-only lines for 辰 begin. Slots 1 to 4 and 6 to 10 read plain flags; slot 5
                ' alone reads the two-count threshold.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，辰月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，辰月七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，辰月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，辰月食神无力。"
                ' This reads the sum of counts 5 and 11 against 2, in place of
                ' TenGodInBranches(5). Counts of 1 and 1, or 2 and 0, qualify.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，虽天干不透，辰月正财有力。"
                ' Stems 5 and 6 False with TenGodInBranches(6) True add this sentence even when
                ' the slot 5 threshold on the line above failed, for example with counts 5 = 1 and
                ' 11 = 0.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，虽天干不透，辰月偏财有力。"
                ' Slots 7 and 8 read plain flags here, as do slots 9 and 10 after them.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，在辰月库地还有一点力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，在辰月库地还有一点力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，得辰月余气而有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，得辰月余气而有力。"
            End If
            ' Slots 3 and 4 are the unconditional pair in this month. The rootless group lists
            ' slots 1 and 2 before 9 and 10, so for such charts the rootless sentences come out in
            ' a different order than in earlier months.
            If str2 = "巳" Then
                ' 巳 and 午 are the two blocks where slots 3 and 4 are flag-only. Both also use a
                ' rootless order that puts slots 1 and 2 before 9 and 10.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生巳月，处沐浴之地，得令但不得力，伤官临旺地。"
                ' Unlike most blocks, slots 9 and 10 have different rooted literals here. With
                ' both stems True and a root, the two sentences differ beyond the ten-god name.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，在巳月处沐浴之地，地支又有强根帮身有力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，虽不得令，但地支有强根帮身有力。"
                ' Stem 1 True with counts 9 = 1 and 10 = 0 gives 1 and this sentence. The slot 1
                ' rootless line needs 0, and it comes first in this block's rootless group.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，得令但不得势，不过地支有强根，制木还算有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在巳月不得令，但地支有强根，制木还算有力。"
                ' Stems 3 and 4 add their sentence on the flag alone. The rootless group below has
                ' no slot 3 or 4 lines.
                If FourPillarsChart.TenGodInStems(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，得令而旺。"
                ' Stem 4 True adds this sentence for any counts 6 and 7. In this block count 6 is
                ' read only by the slot 3 branch threshold, and count 7 is not read at all.
                If FourPillarsChart.TenGodInStems(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令而旺。"
                ' Slots 5 and 6 share the four wealth counts. Their literals here differ only in
                ' the ten-god name.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，得令而旺，地支又有强根。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令而旺，地支又有强根。"
                ' Stem 7 True with count 1 = 1 and count 12 = 0 gives a sum of 1 and this
                ' sentence, so the slot 7 rootless line stays silent.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在巳月不得令，虽地支有强根，难得言旺。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在巳月不得令，虽地支有强根，难得言旺。"
                ' Rootless sentences for slots 1 and 2 come before 9 and 10 here. Keep this order
                ' if the output text must stay the same.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽得令但不旺，且地支无强根，正官无力。"
                ' The rootless slots 9 and 10 follow this line. A chart with rootless stems 2 and
                ' 9 therefore gets the slot 2 sentence first here, the reverse of the 子 block.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，失令而衰，且地支无强根，七杀无力。"
                ' Slot 9 rootless needs counts 3 and 4 both at 0. Its literal is specific to this
                ' block and differs from the slot 10 one after it.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出，得令但不得力，地支又无强根，比肩帮身无力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出，在巳月处病地，且地支无强根，劫财帮身无力。"
                ' All four wealth counts must be 0. With stems 5 and 6 both True and no wealth
                ' root, both wealth rootless sentences follow the slot 9 and 10 ones.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在巳月得令而旺，但地支没有强根。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在巳月得令而旺，但地支没有强根。"
                ' Stem 7 True with counts 1 and 12 at 0 adds this sentence. This line and the next
                ' close the stem part of the block.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，失令地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，失令地支无强根，偏印无力。"
                ' Branch-only lines for 巳 begin. Slots 1, 2 and 4 to 10 read plain flags; slot 3
                ' alone reads count 6.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，巳月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，巳月七杀无力。"
                ' This reads count 6 at a threshold of 2 in place of TenGodInBranches(3), so one
                ' occurrence adds nothing.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，得令而旺。"
                ' Take stems 3 and 4 False, TenGodInBranches(4) True and count 6 = 1. This
                ' sentence is added but the slot 3 one is not, since count 6 does not reach 2.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，得令而旺。"
                ' The wealth pair reads plain flags in this month, so one flagged branch gives its
                ' sentence.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，得令而旺。"
                ' Slots 7 and 8 read plain flags here. Both can fire together when stems 7 and 8
                ' are False.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，在巳月无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，在巳月无力。"
                ' Slot 9 reads its plain flag in this month. The slot 9 and slot 10 literals
                ' differ, so both branch flags True give two distinct sentences.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，虽是天干之禄，但巳月火旺木衰。"
                ' Slot 10 uses the plain flag here, as slot 9 on the line above does.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，虽是天干之刃，但巳月火旺木衰。"
            End If
            ' Same layout as the previous month. Slots 3 and 4 are unconditional, and the rootless
            ' group lists slots 1 and 2 before 9 and 10.
            If str2 = "午" Then
                ' This block follows the 巳 layout, with the threshold moved from slot 3 and count
                ' 6 to slot 4 and count 7.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生午月，处长生之地，得令但不得力，食神临旺地。"
                ' As in 巳, the rooted slot 9 and slot 10 literals differ, while both read the same
                ' counts 3 and 4.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，乙在午月处长生之地，地支又有强根帮身有力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，虽不得令，但地支有强根帮身有力。"
                ' The slot 1 rooted literal is the same one the 巳 block uses. The slot 2 literal
                ' differs from its 巳 counterpart only in its month character.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，得令但不得势，不过地支有强根，制木还算有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在午月不得令，但地支有强根，制木还算有力。"
                ' No root test for stems 3 and 4 in this month, and no rootless lines for them
                ' below.
                If FourPillarsChart.TenGodInStems(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，得令而旺。"
                ' Stem 4 True adds this sentence with any counts. In this block count 6 is never
                ' read, and count 7 is read only by the slot 4 branch threshold.
                If FourPillarsChart.TenGodInStems(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，得令而旺，地支又有强根。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令而旺，地支又有强根。"
                ' Stem 7 True with count 1 + count 12 nonzero, for example 0 + 1, adds this
                ' sentence. A sum of 0 sends it to the rootless line instead.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在午月不得令，虽地支有强根，但夏天火旺水衰。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在午月不得令，虽地支有强根，但夏天火旺水衰。"
                ' Same rootless order as the previous month: slots 1 and 2, then 9 and 10, then 5
                ' to 8, all on the same sums used above.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽得令但不旺，且地支无强根，正官无力。"
                ' This line follows slot 1 rootless. The rootless slots 9 and 10 come next, then 5
                ' to 8.
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，失令而衰，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出，得令但不得力，地支又无强根，比肩帮身无力。"
                ' Slot 10 rootless needs counts 3 and 4 both at 0. Its literal differs from the
                ' slot 9 one above it.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出，在午月处死地，且地支无强根，劫财帮身无力。"
                ' Slot 5 rootless on all four wealth counts at 0. One nonzero count, for example
                ' count 8 = 1, hands slot 5 to the rooted line.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在午月得令而旺，但地支没有强根。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在午月得令而旺，但地支没有强根。"
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，失令地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，失令地支无强根，偏印无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，午月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，午月七杀无力。"
                ' Take stems 3 and 4 False, TenGodInBranches(3) True and count 7 = 1. Only this
                ' sentence of the pair is added, because the slot 4 line needs count 7 to reach 2.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，得令而旺。"
                ' This reads count 7 at a threshold of 2 in place of TenGodInBranches(4), so one
                ' occurrence adds nothing.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，得令而旺。"
                ' The wealth pair reads plain flags in this month. Both sentences can appear
                ' together.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，得令而旺。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，得令而旺。"
                ' Slots 7 and 8 read plain flags here.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，在午月无力。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，在午月无力。"
                ' The slot 9 and slot 10 branch literals differ here, as in 巳. Each reads its own
                ' plain flag.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，虽是天干之禄，但午月木处死地。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，虽是天干之刃，但与午化火泄身。"
            End If
            ' Slots 5 and 6 are the unconditional pair in this month. Every other slot is
            ' root-tested in both directions.
            If str2 = "未" Then
                ' Slots 5 and 6 are the flag-only pair here, as in 丑, 辰 and 戌. The two-count
                ' threshold sits on slot 6.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生未月，处养地，不得令，财临旺地。"
                ' Stem 9 True with counts 3 = 1 and 4 = 0 gives 1 and this sentence. Both counts
                ' at 0 give the slot 9 rootless line instead.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，临月令库地，且地支有强根，帮身有力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，临月令库地，且地支有强根，帮身有力。"
                ' The slot 1 and slot 2 rooted literals in this block differ beyond the ten-god
                ' name. Both read counts 9 and 10.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，得令而旺，且地支有强根，制木有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽在未月不得令，但地支有强根，制木有力。"
                ' Stem 3 True with counts 6 and 7 summing to a nonzero value adds this sentence.
                ' The slot 4 line after it reads the same sum.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在未月得火之余气，且地支有强根，伤官有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在未月得火之余气，且地支有强根，食神有力。"
                ' Stems 5 and 6 append on the flag alone. The rootless group skips them.
                If FourPillarsChart.TenGodInStems(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在未月不得令，但地支有强根，正财旺而有力。"
                ' Stem 6 True adds this sentence with any counts. Wealth counts 8 and 2 are read
                ' only by the slot 6 branch threshold, and counts 5 and 11 are not read in this
                ' block.
                If FourPillarsChart.TenGodInStems(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令而旺。"
                ' Stem 7 True with count 1 = 0 and count 12 = 2 gives 2 and this sentence. The
                ' slot 7 rootless line needs the sum at 0.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在未月不得令，虽地支有强根，正印不旺。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在未月不得令，虽地支有强根，偏印不旺。"
                ' Rootless sentences cover slots 9, 10, 1 to 4, 7 and 8, mirroring 228 to 237.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，但地支没有强根，木不算旺。"
                ' This slot 10 rootless literal is the same one used in the 子 and 丑 blocks.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，但地支没有强根，木不算旺。"
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在未月得令，但地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在未月不得令，且地支无强根，七杀无力。"
                ' Slot 3 rootless needs counts 6 and 7 both at 0. With stems 3 and 4 both True and
                ' no root, this sentence and the slot 4 one follow each other.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽在未月临火之余气，但地支无强根，伤官不算太旺。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在未月得令，但地支无强根，食神不算太旺。"
                ' Stem 7 True with counts 1 and 12 both at 0 adds this sentence. The slot 8 line
                ' after it tests the same sum.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在未月不得令，且地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在未月不得令，且地支无强根，偏印无力。"
                ' Branch-only lines for 未 begin. Every slot reads its plain flag except slot 6,
                ' which reads the two-count threshold.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，未月官星进气，还有一点力量。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，未月七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，虽天干不透，夏末火有余气。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，虽天干不透，夏末火有余气。"
                ' Take stems 5 and 6 False, TenGodInBranches(5) True, and counts 8 = 1 and 2 = 0.
                ' This sentence is added, and the slot 6 line adds nothing because 1 + 0 is below
                ' 2.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，虽天干不透，正财有力。"
                ' This reads the sum of counts 8 and 2 against 2, in place of TenGodInBranches(6).
                ' Counts of 1 and 1 qualify; a single 1 does not.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(2) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，虽天干不透，偏财有力。"
                ' Slots 7 and 8 read plain flags in this month.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，失令而衰。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，失令而衰。"
                ' The slot 9 and 10 branch literals match those in the 子, 丑 and 戌 blocks word for
                ' word.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，日主得强根，禄旺帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，日主得强根，羊刃旺而帮身有力。"
            End If
            ' Slots 1 and 2 are the unconditional pair in this month. The rootless group has no
            ' slot 1 or 2 lines and lists slots 3 and 4 first.
            If str2 = "申" Then
                ' 申 and 酉 are the two blocks where slots 1 and 2 are flag-only. Their rootless
                ' groups start with slots 3 and 4.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生申月，处胎地，不得令，正官临旺地，旺金乘权，木气衰弱。"
                ' Stem 9 True with counts 3 and 4 summing to a nonzero value adds this sentence.
                ' The slot 10 line after it reads the same sum.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，不得令，虽地支有强根，帮身力量有限。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，不得令，虽地支有强根，帮身力量有限。"
                ' Stems 1 and 2 need no root in this month, so counts 9 and 10 are not read for
                ' them.
                If FourPillarsChart.TenGodInStems(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，得令而旺。"
                ' Stem 2 True adds this sentence with any counts. In this block count 9 is read
                ' only by the slot 1 branch threshold, and count 10 is not read at all.
                If FourPillarsChart.TenGodInStems(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，得令而旺。"
                ' Stem 3 True with count 6 = 1 and count 7 = 0 gives 1 and this sentence. The slot
                ' 3 rootless line, first in this block's rootless group, needs 0.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令但不得力。"
                ' Stem 5 True with any nonzero sum of the four wealth counts adds this sentence.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令但不得力，不过地支有强根。"
                ' Stem 7 True with count 1 = 1 and count 12 = 0 gives 1 and this sentence.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，得令而旺，且地支有强根，化官生身有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在申月不得令但得势，且地支有强根，化官生身有力。"
                ' Rootless order here is 3, 4, then 9, 10, then 5 to 8. The output follows that
                ' order, not slot order.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，不得令，且地支无强根，伤官无力。"
                ' This line follows slot 3 rootless. The rootless slots 9 and 10 come next, so
                ' rootless stems 4 and 9 give the slot 4 sentence first.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令但不得力，且地支无强根，食神无力。"
                ' Slot 9 rootless needs counts 3 and 4 both at 0. Its literal differs from the
                ' slot 10 one after it.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出，不得令，且地支无强根，比肩帮身无力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出，在申月处绝地，且地支无强根，劫财帮身无力。"
                ' Slot 5 rootless needs all four wealth counts at 0.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，不得令，且地支没有强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令但不得力，且地支没有强根，偏财无力。"
                ' Stem 7 True with counts 1 and 12 both at 0 adds this sentence. The slot 8 line
                ' after it reads the same sum.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在申月得长生，正印有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在申月不得令但得势，偏印不弱。"
                ' This reads count 9 at a threshold of 2 in place of TenGodInBranches(1), so one
                ' occurrence adds nothing.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，得令而旺。"
                ' Slot 2 reads its plain flag here. With stems 1 and 2 False, TenGodInBranches(2)
                ' True and count 9 = 1, this is the only sentence added for the pair.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，得令而旺。"
                ' Slots 3 and 4 read plain flags in this month. Both can fire together.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，在初秋无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，在初秋无力。"
                ' The wealth pair reads plain flags here.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支正财，失令而弱。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支偏财，失令而弱。"
                ' Slots 7 and 8 read plain flags here, and their literals differ beyond the
                ' ten-god name.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，申月得生。"
                ' The slot 9 and 10 branch literals in this block differ from each other, and each
                ' reads its own plain flag.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，虽是天干之禄，但申月木处绝地。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，虽是天干之刃，但受月令冲克而无力。"
            End If
            ' Same layout as the previous month. Slots 1 and 2 are unconditional, and the rootless
            ' group starts with slots 3 and 4.
            If str2 = "酉" Then
                ' This block follows the 申 layout, except that slot 1 reads its flag and the
                ' threshold moves to slot 2 and count 10.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生酉月，处绝地，不得令，七杀临旺地，旺金乘权，木气衰弱。"
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，不得令，虽地支有强根，帮身力量有限。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，不得令，虽地支有强根，帮身力量有限。"
                ' Stems 1 and 2 append on the flag alone here, with no rootless counterpart below.
                If FourPillarsChart.TenGodInStems(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，得令而旺。"
                ' Stem 2 True adds this sentence with any counts. In this block count 9 is not
                ' read, and count 10 is read only by the slot 2 branch threshold.
                If FourPillarsChart.TenGodInStems(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，得令而旺。"
                ' Stem 3 True with counts 6 and 7 summing to a nonzero value adds this sentence.
                ' The rooted literal is the same one used in the 申 block.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令但不得力。"
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，不得令，因地支有强根而旺。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令但不得力，不过地支有强根。"
                ' Stem 7 True with count 1 = 0 and count 12 = 1 gives 1 and this sentence.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，得令而旺，且地支有强根，生身有力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在酉月不得令但得势，且地支有强根。"
                ' Rootless order is 3, 4, then 9, 10, then 5 to 8, using the same sums as 290 to
                ' 299.
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，不得令，且地支无强根，伤官无力。"
                ' This line follows slot 3 rootless. The rootless slots 9 and 10 come next.
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，得令但不得力，且地支无强根，食神无力。"
                ' Slot 9 rootless needs counts 3 and 4 both at 0. This literal differs from the 申
                ' one.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出，在酉月处绝地，且地支无强根，比肩帮身无力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出，在酉月处胎地，且地支无强根，劫财帮身无力。"
                ' Slot 5 rootless needs all four wealth counts at 0.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，不得令，且地支没有强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，得令但不得力，且地支没有强根，偏财无力。"
                ' Stem 7 True with counts 1 and 12 both at 0 adds this sentence.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在酉月处沐浴之地，正印不弱。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在酉月不得令但得势，偏印有力。"
                ' Take stems 1 and 2 False, TenGodInBranches(1) True and count 10 = 1. This
                ' sentence is added, but the slot 2 threshold line is not.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，得令而旺。"
                ' This reads count 10 at a threshold of 2 in place of TenGodInBranches(2). Slot 1
                ' on the line above still uses the plain flag.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，得令而旺。"
                ' Slots 3 and 4 read plain flags in this month.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，在仲秋无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，在仲秋无力。"
                ' The wealth pair reads plain flags here, and its literals are the same as in the
                ' 申 block.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支正财，失令而弱。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支偏财，失令而弱。"
                ' Slots 7 and 8 read plain flags here.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，得令而旺。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，酉月得生。"
                ' The slot 9 and 10 branch literals here reuse the two 申 closings, swapped between
                ' the slots. Each line reads its own plain flag.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，虽是天干之禄，但受月令冲克而无力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，虽是天干之刃，但酉月木处绝地。"
            End If
            ' Slots 5 and 6 are the unconditional pair in this month. Every other slot is
            ' root-tested in both directions.
            If str2 = "戌" Then
                ' Slots 5 and 6 are the flag-only pair here, and the two-count threshold sits on
                ' slot 5.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生戌月，处墓地，不得令，财临旺地。"
                ' Stem 9 True with counts 3 = 0 and 4 = 1 gives 1 and this sentence.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，失令但地支有强根，帮身有力。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，失令但地支有强根，帮身有力。"
                ' Stem 1 True with counts 9 and 10 summing to a nonzero value adds this sentence.
                ' The slot 2 line after it reads the same sum.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在戌月得金之余气，且地支有强根，制木有力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在戌月得金之余气，且地支有强根，制木有力。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在戌月临火库，且地支有强根，伤官有力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在戌月临火库，且地支有强根，食神有力。"
                ' Stems 5 and 6 append on the flag alone. The rootless group skips them, so each
                ' flagged slot still yields one sentence.
                If FourPillarsChart.TenGodInStems(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在戌月不得令，但地支有强根，正财旺而有力。"
                ' Stem 6 True adds this sentence with any counts. Wealth counts 11 and 5 are read
                ' only by the slot 5 branch threshold, and counts 2 and 8 are not read in this
                ' block.
                If FourPillarsChart.TenGodInStems(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在戌月不得令，但地支有强根，偏财旺而有力。"
                ' Stem 7 True with count 1 = 0 and count 12 = 1 gives 1 and this sentence.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在戌月得令，且地支有强根，正印不弱。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在戌月不得令，但地支有强根，偏印不弱。"
                ' Rootless sentences cover slots 9, 10, 1 to 4, 7 and 8, on the same sums as 321
                ' to 330.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，但地支没有强根，比肩较弱。"
                ' Stems 9 and 10 both True with counts 3 and 4 at 0 give the slot 9 rootless
                ' sentence and then this one.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，但地支没有强根，劫财较弱。"
                ' Stem 1 True with counts 9 and 10 both at 0 adds this sentence.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在戌月得金之余气，但地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，在戌月得令，但地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在戌月临火库，但地支无强根，伤官不算太旺。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在戌月临火库，但地支无强根，食神不算太旺。"
                ' Stem 7 True with counts 1 and 12 both at 0 adds this sentence. The slot 8 line
                ' after it reads the same sum.
                If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在戌月得令，但地支无强根，正印无力。"
                If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在戌月得令，但地支无强根，偏印无力。"
                ' Branch-only lines for 戌 begin. Every slot reads its plain flag except slot 5.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，戌月官星有气。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，戌月七杀有气。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，虽天干不透，伤官无力。"
                ' Slot 4 reads its plain flag here. This line and the slot 3 line above can both
                ' fire when stems 3 and 4 are False.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，午戌合火有力。"
                ' This reads the sum of counts 11 and 5 against 2, in place of
                ' TenGodInBranches(5). Counts of 1 and 1 qualify.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(5) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，虽天干不透，正财有力。"
                ' Take stems 5 and 6 False, TenGodInBranches(6) True, and counts 11 = 1 and 5 = 0.
                ' This sentence is added, while the slot 5 threshold above failed on 1 + 0.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，虽天干不透，偏财有力。"
                ' Slots 7 and 8 read plain flags here.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，天干不透，戌土止水。"
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，天干不透，戌土止水。"
                ' The slot 9 and 10 branch literals match those in the 子, 丑 and 未 blocks.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，日主得强根，禄旺帮身有力。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，日主得强根，羊刃旺而帮身有力。"
            End If
            ' Same layout as the first block. Slots 7 and 8 are unconditional, and every other
            ' slot is root-tested in both directions.
            If str2 = "亥" Then
                ' This block follows the 子 layout, but the threshold sits on slot 7 and count 12
                ' instead of slot 8 and count 1.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "乙日干生亥月，处死地，印旺生身。"
                ' Stem 9 True with counts 3 = 1 and 4 = 0 gives 1 and this sentence. Most rooted
                ' literals in this block are shared with the 子 block, apart from the month
                ' character.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，且地支有强根，水木两旺。"
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，且地支有强根，水木两旺。"
                ' Stem 1 True with counts 9 and 10 summing to a nonzero value adds this sentence.
                ' Both counts at 0 select the slot 1 rootless line instead.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，虽在亥月不得力，但地支有强根，不过寒金之力终归有限。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，虽得令但不得力，地支有强根，不过寒金之力终归有限。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，虽在亥月不得令，但地支有强根，冬阳除寒，暖身为妙。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，虽在亥月不得令，但地支有强根，不过冬火无力。"
                ' Stem 5 True with any nonzero sum of the four wealth counts adds this sentence.
                ' The slot 6 line after it reads the same sum.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，虽在亥月不得令，但地支有强根，戊土可制水培木。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，虽在亥月不得令，但地支有强根，己土可制水培木。"
                ' Stems 7 and 8 append on the flag alone in this month. The rootless group below
                ' has no slot 7 or 8 lines.
                If FourPillarsChart.TenGodInStems(7) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正印透出，在亥月得令有力。"
                ' Stem 8 True adds this sentence with any counts. In this block count 1 is not
                ' read, and count 12 is read only by the slot 7 branch threshold.
                If FourPillarsChart.TenGodInStems(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏印透出，在亥月得令有力。"
                ' Rootless sentences cover slots 9, 10 and 1 to 6, mirroring 352 to 359.
                If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干比肩透出帮身，但地支没有强根，木不算旺。"
                ' Stems 9 and 10 both True with counts 3 and 4 at 0 give the slot 9 rootless
                ' sentence and then this one.
                If FourPillarsChart.TenGodInStems(10) And FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干劫财透出帮身，但地支没有强根，木不算旺。"
                ' Stem 1 True with counts 9 and 10 both at 0 adds this sentence.
                If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正官透出，在亥月不得令，且地支无强根，正官无力。"
                If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干七杀透出，得令但不得力，且地支无强根，七杀无力。"
                If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干伤官透出，在亥月不得令，且地支无强根，伤官无力。"
                If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干食神透出，在亥月不得令，且地支无强根，食神无力。"
                ' Slot 5 rootless needs all four wealth counts at 0. With stems 5 and 6 both True,
                ' the slot 6 sentence follows.
                If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干正财透出，在亥月不得令，且地支无强根，正财无力。"
                If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "天干偏财透出，在亥月不得令，且地支无强根，偏财无力。"
                ' Branch-only lines for 亥 begin. Every slot reads its plain flag except slot 7.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支申金正官，天干不透，亥月官星无力。"
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支酉金七杀，天干不透，亥月七杀无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支巳火伤官，天干不透，亥月伤官无力。"
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支午火食神，天干不透，亥月食神无力。"
                ' The wealth pair reads plain flags in this month.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有正财，但天干不透，亥月正财无力。"
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支有偏财，但天干不透，亥月偏财无力。"
                ' This reads count 12 at a threshold of 2 in place of TenGodInBranches(7), so a
                ' single occurrence adds nothing. Its text names this month's own branch.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支亥水正印，得令而旺。"
                ' Take stems 7 and 8 False, TenGodInBranches(8) True and count 12 = 1. This
                ' sentence is added, but the slot 7 threshold line above is not.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支子水偏印，得令而旺。"
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支卯木比肩，日主得强根，禄旺帮身有力。"
                ' This is the last line that can append. The routine adds no separator or ending
                ' after it, so any text the caller appends to YearLabel follows directly after
                ' this month's final sentence.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) Then BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel + "地支寅木劫财，日主得强根，羊刃旺而帮身有力。"
            End If
        End If
        '－－－－－－－－－－－－－－－－－－－－按日干
    End Sub

End Module
