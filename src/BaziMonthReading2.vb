''' <summary>
''' Builds a Chinese-language reading of a 壬 day stem's birth month by appending sentences to the
''' shared BaZiPatternDeterminer.YearLabel string, using the ten-god slots in
''' FourPillarsChart.TenGodInStems and TenGodInBranches and the twelve TwelveStageCounts slots.
''' AppendSeasonalReading compares monthBranch with each of twelve branch literals, runs at most one
''' month block, writes that month's headline, then walks the stem slots and the branch slots in a
''' fixed order. In every month one stem pair is reported without a root test and the other four
''' pairs choose a rooted or rootless sentence from a sum of counts. Nothing is returned and
''' YearLabel is never cleared here, so earlier text stays in front and a second call appends a
''' second reading. The method only reads FourPillarsChart, so its arrays must already hold the
''' current chart before the call.
''' </summary>
Module BaziMonthReading2
    ' Methods
    Public Sub AppendSeasonalReading(ByRef dayStem As String, ByRef monthBranch As String)
        ' flag holds only the result of the latest month comparison. It is overwritten before each
        ' block, so one block's outcome never carries into the next.
        Dim flag As Boolean
        ' Only the exact string 壬 passes. Any other stem, an empty string or Nothing leaves
        ' YearLabel untouched, because VB's string = treats Nothing as an empty string instead of
        ' throwing.
        If (dayStem = "壬") Then
            ' The first = assigns and the second compares, so flag is True only when monthBranch
            ' is exactly 子. The twelve month tests are separate Ifs rather than ElseIf, but one
            ' string can equal only one literal, so at most one block runs. A month value outside
            ' the twelve branches, an empty string or Nothing runs no block, and nothing is
            ' appended.
            flag = monthBranch = "子"
            ' Once monthBranch equals 子, the headline is appended unconditionally, so even a chart
            ' whose stem, branch and count slots are all zero gets exactly this one sentence.
            ' Example: with every slot zero, each rooted and rootless test fails on its stem side,
            ' each branch flag test fails on its zero flag, and the 劫财 count test sees 0 >= 2 as
            ' False, so YearLabel gains the headline and nothing else.
            If flag Then
                ' The headline is always the first sentence of the block. Everything after it is
                ' appended in source order: rooted exposed stems, then rootless exposed stems,
                ' then ten gods found only in the branches. Moving an If therefore moves its
                ' sentence in the report.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生子月，处帝旺之地，得令而旺。"
                ' Rooted 正官 test. In VB = binds tighter than Not, so each side is a Boolean and
                ' And acts as a logical and. Unlike AndAlso, it evaluates both sides every time.
                ' The root is the sum of count slots 2, 5, 8 and 11, and every month block uses
                ' this same sum for 正官 and for 七杀. Example: counts of 0, 1, 0 and 0 sum to 1, so
                ' an exposed 正官 gets this sentence; if all four are zero it gets the rootless
                ' sentence further down instead. For whole-number counts within Short range,
                ' CShort keeps zero as zero and nonzero as nonzero. A sum outside that range
                ' throws OverflowException even when the stem slot is zero, because And does not
                ' short-circuit.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Every literal appended in this method ends with 。 and the concatenation adds
                    ' nothing between literals, so a new sentence must carry its own closing mark
                    ' to stay separate. If an array is shorter than an index read in a test, the
                    ' IndexOutOfRangeException leaves YearLabel holding the headline and any
                    ' sentences already appended, because each append is assigned at once and
                    ' nothing is rolled back.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，冬土喜火。"
                End If
                ' 七杀 uses the same root sum as 正官. When both stems are exposed, both sentences
                ' appear, and both are either the rooted form or the rootless form.
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' 七杀 is tested right after 正官, so a chart with both exposed and rooted gets
                    ' the 正官 sentence first and the 七杀 sentence immediately after it. Example:
                    ' TenGodInStems(1)=1, TenGodInStems(2)=1 and TwelveStageCounts(8)=1 give a
                    ' four-slot sum of 1, so both rooted sentences appear and neither rootless
                    ' sentence further down does.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，冬土喜火。"
                End If
                ' 伤官 and 食神 share the root sum of count slots 3 and 4. In every month block, 正财
                ' and 偏财 likewise share slots 6 and 7, 正印 and 偏印 share 9 and 10, and 比肩 and 劫财
                ' share 1 and 12.
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' The root for this pair is count slots 3 and 4, which in the 子=1 order the
                    ' counts follow are 寅 and 卯. Example: TenGodInStems(3)=1 with
                    ' TwelveStageCounts(3)=0 and TwelveStageCounts(4)=2 sums to 2, so CShort(2)=0
                    ' is False, its Not is True, and this rooted 伤官 sentence is appended.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Because 食神 reuses the 伤官 root sum, a chart with both stems exposed gets both
                    ' rooted or both rootless sentences, never one of each. The same holds for
                    ' every pair in every month that shares one sum, since the sum does not depend
                    ' on which stem slot is being tested.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' Count slots 6 and 7 are the 巳 and 午 slots in the same order. Example:
                    ' TenGodInStems(5)=2 and TwelveStageCounts(7)=1 give a sum of 1, so this
                    ' rooted 正财 sentence is written; the stem value 2 behaves exactly like 1,
                    ' since only its comparison with zero is used.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    ' 正印 and 偏印 root on count slots 9 and 10, the 申 and 酉 slots. Example: an
                    ' exposed 正印 with TwelveStageCounts(10)=1 reaches this sentence; with slots 9
                    ' and 10 both zero it gets the rootless 正印 sentence near the end of the stem
                    ' section instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                ' In the 子 month, 比肩 and 劫财 get no root test. The bare slot value converts to
                ' Boolean, so any nonzero entry is True. No rootless counterpart follows, so each
                ' exposed one gives exactly one sentence whatever the branches hold. The root sum
                ' of slots 1 and 12 is never used in this block.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' No count is read for this sentence. Example: TenGodInStems(9)=1 appends it
                    ' whether TwelveStageCounts(1) and TwelveStageCounts(12) are zero or not, and
                    ' it is the only stem sentence 比肩 can produce in this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    ' With both stem slots 9 and 10 nonzero this follows the 比肩 sentence directly,
                    ' giving two consecutive sentences that differ only in the ten-god name.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' This is the rootless counterpart of the rooted 正官 test above. It compares the
                ' same four-slot sum with zero instead of nonzero, so an exposed 正官 always gets
                ' exactly one of the two sentences. The same holds for every rooted and rootless
                ' pair that follows.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 with TwelveStageCounts(2), (5), (8) and (11) all
                    ' zero sums to 0; CShort(0)=0 is True, so this rootless sentence is written,
                    ' while the rooted test earlier evaluated Not True and wrote nothing.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在子月不得令，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' All rootless sentences come after all rooted ones, so in a chart with a
                    ' rooted 伤官 and a rootless 七杀 the 伤官 sentence precedes the 七杀 sentence even
                    ' though 七杀 has the lower slot number. Output order follows the position of
                    ' each If, not the slot number.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在子月不得令，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' In this month the rootless 伤官 and 食神 literals still describe the stem as
                    ' having some strength, so the rootless half's wording is not uniformly
                    ' weaker; which half runs is decided only by whether TwelveStageCounts(3) plus
                    ' TwelveStageCounts(4) is zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，虽地支无强根还算有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，虽地支无强根还算有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' Example: TenGodInStems(5)=1 and TenGodInStems(6)=0 with TwelveStageCounts(6)
                    ' and (7) both zero write this 正财 sentence only; the 偏财 test below sees the
                    ' same zero sum but fails on its zero stem slot.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令但泄气，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                ' The branch-only section starts here. These tests read only TenGodInBranches or
                ' the counts and never a root sum. The first two operands are Booleans and the
                ' branch slot is used bare. If that slot is numeric, True becomes -1, which has
                ' all bits set, so the bitwise And passes the slot value through unchanged. Either
                ' way the sentence appears only when both the 正官 and 七杀 stem slots are zero and
                ' the branch slot is nonzero. Because either stem in the pair blocks both branch
                ' sentences, an exposed 七杀 also suppresses a branch 正官.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInStems(1)=0, TenGodInStems(2)=0 and TenGodInBranches(1)=1
                    ' make the whole condition nonzero, so this sentence is appended; changing
                    ' TenGodInStems(1) to 1 makes the first operand False and the whole And False,
                    ' suppressing it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，子月无力。"
                End If
                ' From here to the end of the block each branch test is gated on both stems of its
                ' pair, so a ten-god pair is reported either from the stem section or from this
                ' branch section, never both. Example: an exposed 伤官 blocks the 卯 and 寅 sentences
                ' below even if TenGodInBranches(3) and TenGodInBranches(4) are set.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，子月有力。"
                End If
                ' The 卯 and 寅 branch sentences can both be written for one chart; the two tests
                ' share their stem gate but read different flag slots, 3 and 4, so either flag
                ' alone is enough for its own sentence.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，子月有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    ' TenGodInBranches slot 5 carries the 午 sentence and slot 6 the 巳 sentence,
                    ' while in the count order 巳 and 午 sit at slots 6 and 7; the two arrays do not
                    ' share indexes for the same branch.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财受冲克无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    ' TenGodInBranches slot 7 is tied to the 酉 sentence and slot 8 to the 申
                    ' sentence, whereas the counts hold those two branches at slots 10 and 9.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，子月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，子月无力。"
                End If
                ' In the branches, 比肩 is judged by its flag alone, while 劫财 below needs a count of
                ' two. With neither 比肩 nor 劫财 in the stems, both sentences can appear together.
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    ' This 比肩 flag test and the 劫财 count test below share one stem gate; with
                    ' TenGodInStems(9) or TenGodInStems(10) nonzero neither is written, however
                    ' high TwelveStageCounts(1) is.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，得令而旺。"
                End If
                ' Here 劫财 is tested by count slot 1 being at least two, not by
                ' TenGodInBranches(10) as in the other months. Every month block does the same for
                ' the ten god tied to its own branch, and the count slot follows the order 子=1
                ' through 亥=12: 子 tests slot 1, 寅 3, 卯 4, 巳 6, 午 7, 申 9, 酉 10 and 亥 12. 丑 and 未
                ' test the sum of 2 and 8, and 辰 and 戌 test the sum of 5 and 11. If the month
                ' branch is counted in its own slot, it alone gives 1, so the threshold of two
                ' needs at least one more such branch. Example: a 子 month with one more 子
                ' elsewhere gives 2 and fires; a count of 1 writes nothing.
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    ' TenGodInBranches(10) is never read in this month block, so only the count
                    ' decides this sentence. Example: the flag set with TwelveStageCounts(1)=1
                    ' gives no 劫财 branch sentence, while the flag clear with
                    ' TwelveStageCounts(1)=3 gives one.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，得令而旺。"
                End If
            End If
            ' monthBranch is never written by this method, so every reassignment of flag compares
            ' the caller's original value, even though the parameter is passed ByRef; a match in
            ' the 子 block cannot make this comparison True.
            flag = monthBranch = "丑"
            ' In this block TenGodInBranches(1) is never read; the branch 正官 sentence depends only
            ' on count slots 2 and 8, which are also two of the four slots the 正官 root sum uses in
            ' other months.
            If flag Then
                ' In the 丑 month, 正官 and 七杀 in the stems are reported without a root test. The
                ' rooted and rootless pairs cover the eight slots from 伤官 to 劫财, and 比肩 and 劫财 are
                ' judged on the sum of count slots 1 and 12.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生丑月，处衰地，得水之余气，土冻水冷。"
                ' The bare slot value converts to Boolean. There is no rootless 正官 sentence in
                ' this month, so an exposed 正官 always gets this sentence and no other.
                If FourPillarsChart.TenGodInStems(1) Then
                    ' Example: TenGodInStems(1)=1 appends this sentence even with
                    ' TwelveStageCounts(2), (5), (8) and (11) all zero, because no count is read
                    ' for the stem 正官 in this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在丑月不得令，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' 七杀 follows the same unconditional rule, so in this month the four-slot sum
                    ' of slots 2, 5, 8 and 11 is not computed at all, and an overflow in those
                    ' counts cannot arise here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在丑月不得令，冬土喜火。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 with TwelveStageCounts(3)=1 gives a sum of 1 and
                    ' this rooted sentence; the rootless 伤官 test later evaluates the same sum,
                    ' compares it with zero, and stays silent.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但有气，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    ' Example: TenGodInStems(7)=1 and TenGodInStems(8)=1 with
                    ' TwelveStageCounts(9)=1 give a sum of 1 for both tests, so this rooted 正印
                    ' sentence and the rooted 偏印 sentence after it are both written.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，临月支金库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，临月支金库，地支有强根而旺。"
                End If
                ' Here 比肩 and 劫财 go through the root sum of slots 1 and 12 and have rootless forms
                ' further down. In the 子 and 亥 months they are reported unconditionally instead.
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 and TwelveStageCounts(12)=1 give a sum of 1, so
                    ' this rooted 比肩 sentence is written and the rootless 比肩 test further down,
                    ' seeing the same nonzero sum, is skipped.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令，地支有强根而旺。"
                End If
                ' The rootless half begins here. Each test reuses its rooted sum compared with
                ' zero, so every exposed stem from 伤官 to 劫财 lands in exactly one of the two
                ' halves.
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' The rootless sentences of this month follow the rooted ones in slot order 3
                    ' to 10, so a rootless 伤官 is written after every rooted sentence, including a
                    ' rooted 劫财, and after the unconditional 正官 and 七杀 sentences.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 with TwelveStageCounts(1)=0 and
                    ' TwelveStageCounts(12)=0 sums to 0 and reaches this rootless 比肩 sentence;
                    ' TenGodInStems(10) plays no part in it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令，地支无强根，劫财无力。"
                End If
                ' In the branches, 正官 needs count slots 2 and 8 to sum to at least two, while 七杀
                ' just below uses its flag. In the 子=1 order, slots 2 and 8 are 丑 and 未. Example:
                ' the month 丑 plus one 未 gives 2 and fires; a sum of 1 writes nothing. The 未 month
                ' uses the same sum and threshold.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    ' Example: TwelveStageCounts(2)=1 and TwelveStageCounts(8)=0 sum to 1, which
                    ' fails the >= 2 test, so nothing is written here even if TenGodInBranches(1)
                    ' is set, because that flag is not consulted in this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，丑月不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    ' 七杀 in the branches still uses its flag in this month, so it can be written
                    ' while the count-based 正官 sentence above is not; both share the gate that
                    ' neither 正官 nor 七杀 is in the stems.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，丑月不太旺。"
                End If
                ' These sentences name 卯 and 寅 but test TenGodInBranches slots 3 and 4, not the
                ' branch counts. The two slot orders differ: TenGodInBranches slot 3 is the 卯
                ' sentence, while count slot 3 is the one the 寅 month tests for its own branch. A
                ' maintainer moving between the two arrays must not reuse an index.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，丑月还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，丑月还算有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，丑月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    ' Both 比肩 and 劫财 branch sentences are flag-based in this month, so with
                    ' neither in the stems, TenGodInBranches(9) and TenGodInBranches(10) each
                    ' independently add a sentence, 比肩 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，丑月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，丑月有力。"
                End If
            End If
            flag = monthBranch = "寅"
            ' In this block TenGodInBranches(4) is never read. Example: with TenGodInStems(5)=1,
            ' TwelveStageCounts(6) and (7) zero and nothing else set, this block appends the
            ' headline and then the rootless 正财 sentence, since the rooted test fails on its zero
            ' sum and every branch test fails on a zero flag, a zero count or the exposed 正财.
            If flag Then
                ' In the 寅 month, 伤官 and 食神 in the stems are reported unconditionally. The other
                ' eight stem slots go through rooted and rootless pairs.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生寅月，处病地，不得令，食神临旺地。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' The four-slot sum here is the same expression as in the 子 block. Example:
                    ' TenGodInStems(1)=1 with TwelveStageCounts(11)=1 and the other three slots
                    ' zero sums to 1 and takes this rooted form.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在寅月不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' The rooted 七杀 literal in this month reads 得令 while the rooted 正官 literal
                    ' reads 不得令, though both use the identical sum; the difference exists only in
                    ' the literals, not in the conditions.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在寅月得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True. No rootless 伤官 test follows in this block, so an
                ' exposed 伤官 gets only this sentence.
                If FourPillarsChart.TenGodInStems(3) Then
                    ' With TenGodInStems(3) nonzero this is appended regardless of counts, and the
                    ' slots 3 and 4 sum is not computed in this month. A TwelveStageCounts(3) of
                    ' two or more only matters to the branch 寅 test, which this exposed 伤官 then
                    ' blocks.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' Example: TenGodInStems(5)=1 and TwelveStageCounts(6)=1 give a sum of 1, so
                    ' this rooted 正财 sentence is written; with counts 6 and 7 both zero the
                    ' rootless 正财 sentence is written instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' The slots 1 and 12 sum is computed once here and again in the rootless half,
                    ' and both give the same value because nothing in this method writes
                    ' TwelveStageCounts. Example: TenGodInStems(9)=1 with TwelveStageCounts(1)=2
                    ' gives 2 and this rooted sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' The rootless half leaves out slots 3 and 4, which were already reported
                ' unconditionally above. Every other exposed stem gets exactly one sentence from
                ' the two halves.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Each rootless test repeats its rooted expression with the outer Not removed
                    ' from the count side; editing one sum without the matching one would let an
                    ' exposed stem get two sentences or none.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在寅月不得令，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在寅月得令，地支无强根，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' The rootless 偏财 literal here ends by calling the stem strong, the opposite
                    ' of the rootless 正财 literal just above, so two stems sharing one root sum can
                    ' still read differently when both land in the rootless half.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令但泄气，且地支无强根，劫财无力。"
                End If
                ' Example: TenGodInBranches(1)=1 and TenGodInBranches(2)=1 with neither 正官 nor 七杀
                ' in the stems write this sentence and the next one, 正官 first.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，寅月无力。"
                End If
                ' 卯 in the branches is judged by its flag, while 寅 below needs a count. With no 伤官
                ' or 食神 in the stems, both sentences can appear.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    ' The 天干不透 phrase is absent from this literal, but the test still requires
                    ' TenGodInStems(3) and TenGodInStems(4) to be zero, as in every other month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，得令有力。"
                End If
                ' 食神 is tested by count slot 3 being at least two, instead of the
                ' TenGodInBranches(4) flag that the 寅 sentence uses in other months. Example: a 寅
                ' month with one more 寅 gives 2. Here the flag slot and the count slot differ: the
                ' count is slot 3 while the flag is slot 4.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    ' Example: TwelveStageCounts(3)=2 with stems 3 and 4 zero writes this sentence
                    ' even when TenGodInBranches(4) is zero; TwelveStageCounts(3)=1 with
                    ' TenGodInBranches(4)=1 writes nothing, since the flag is not consulted.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    ' Example: TenGodInBranches(5)=1 with TenGodInStems(5) and TenGodInStems(6)
                    ' zero writes this; setting TenGodInStems(6) alone to 1 suppresses both this
                    ' and the 巳 sentence below.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，寅月化火有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    ' In this month the 比肩 and 劫财 branch sentences both rely on flags 9 and 10,
                    ' and count slots 1 and 12 feed only the stem root sums above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，寅月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，寅月无力。"
                End If
            End If
            flag = monthBranch = "卯"
            ' In this block TenGodInBranches(3) is never read. Example: a 卯 month with
            ' TenGodInStems(4)=1 and nothing else set appends the headline and the unconditional
            ' 食神 sentence only, because that exposed 食神 also blocks both wood branch sentences.
            If flag Then
                ' The 卯 month has the same layout as the 寅 month. 伤官 and 食神 in the stems are
                ' unconditional, and the other eight slots are paired by root sum.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生卯月，处死地，不得令，伤官临旺地。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 with TwelveStageCounts(5)=1 gives a sum of 1 and
                    ' this sentence; if slots 2, 5, 8 and 11 are all zero the rootless 正官 sentence
                    ' in the second half is written instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在卯月不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在卯月得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True. No rootless 伤官 test follows in this block.
                If FourPillarsChart.TenGodInStems(3) Then
                    ' An exposed 伤官 is reported here whatever TwelveStageCounts(4) holds, so the
                    ' count that drives the branch 伤官 sentence below never affects the stem
                    ' sentence, and the slots 3 and 4 sum is not computed in this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 with TwelveStageCounts(1)=1 and
                    ' TwelveStageCounts(12)=0 gives 1 and this sentence; one nonzero slot in a sum
                    ' is enough to count as rooted.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令但泄气，虽地支有强根也不太旺。"
                End If
                ' The rootless half again skips slots 3 and 4, so an exposed 伤官 or 食神 never gets a
                ' second sentence here.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' The rootless 正官 test comes after all eight rooted tests, so its sentence
                    ' follows, for instance, a rooted 劫财 sentence in the output.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在卯月不得令，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在卯月得令，地支无强根，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' As in the 寅 month, the rootless 偏财 literal here still reports strength,
                    ' unlike the rootless 正财 literal just above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，得令但泄气，且地支无强根，劫财无力。"
                End If
                ' Branch tests in this block read flags 1, 2 and 4 through 10 and count slot 4;
                ' flag 3 is not consulted anywhere in the 卯 month.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，卯月无力。"
                End If
                ' 伤官 is tested by count slot 4 being at least two, instead of TenGodInBranches(3)
                ' as in other months. The flag slot and the count slot differ, and the 寅 sentence
                ' just below keeps its flag.
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TwelveStageCounts(4) >= 2 Then
                    ' Example: TwelveStageCounts(4)=2 with stems 3 and 4 zero writes this; with
                    ' TwelveStageCounts(4)=1 nothing is written here even if TenGodInBranches(3)
                    ' is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    ' The 寅 flag sentence can appear together with the count-based 卯 sentence
                    ' above, so a chart may get both wood sentences in this month, 卯 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，得令有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    ' The 正财 and 偏财 branch literals share the same tail in this month, and either
                    ' or both are written once TenGodInStems(5) and TenGodInStems(6) are zero and
                    ' the matching flag is nonzero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，得生而有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，卯月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，卯月无力。"
                End If
            End If
            flag = monthBranch = "辰"
            ' In this block TenGodInBranches(2) is never read, and the four-slot root sum of slots
            ' 2, 5, 8 and 11 is not computed, since both 正官 and 七杀 stems are reported without a
            ' root test.
            If flag Then
                ' In the 辰 month, 正官 and 七杀 in the stems are unconditional. Slots 3 to 10 are
                ' paired by root sum, and in the branches 七杀 needs a count of two.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生辰月，处墓地，不得令。"
                ' Any nonzero slot is True. There is no rootless 正官 form in this month.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在辰月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' 七杀 is likewise unconditional, so with both stems exposed the 正官 and 七杀
                    ' sentences appear back to back right after the headline, before any rooted
                    ' sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，虽地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 and TwelveStageCounts(4)=1 give a sum of 1, so
                    ' this rooted 伤官 sentence is written and the rootless 伤官 test later is
                    ' skipped.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，临月令水库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(10)=1 with TwelveStageCounts(1)=1 writes this rooted
                    ' 劫财 sentence; with slots 1 and 12 both zero the rootless 劫财 sentence at the
                    ' end of the stem section is written instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，临月令水库，地支有强根而旺。"
                End If
                ' The rootless half covers slots 3 to 10 only, which matches the pairs above.
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 with TwelveStageCounts(3)=0 and
                    ' TwelveStageCounts(4)=0 sums to 0, so CShort(0)=0 is True and this rootless
                    ' 伤官 sentence is appended.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令，地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' 正官 in the branches stays on its flag here. Example: TenGodInBranches(1)=1
                    ' with both 正官 and 七杀 stems zero writes this sentence, whatever the counts
                    ' hold.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，辰月有力。"
                End If
                ' 七杀 needs count slots 5 and 11 to sum to at least two; in the 子=1 order these are
                ' 辰 and 戌. Example: the month 辰 plus one 戌 gives 2. 正官 above stays on its flag,
                ' and the 戌 month uses this same test.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    ' Example: TwelveStageCounts(5)=1 and TwelveStageCounts(11)=0 sum to 1, below
                    ' the threshold, so no branch 七杀 sentence is written even if
                    ' TenGodInBranches(2) is set, because that flag is never read in this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    ' Both wood branch sentences in this month read their flags, so
                    ' TenGodInBranches(3) and TenGodInBranches(4) can each add a sentence once 伤官
                    ' and 食神 are absent from the stems.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    ' Both 比肩 and 劫财 branch sentences stay on their flags in this month, and each
                    ' is gated by both stem slots 9 and 10.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，辰月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，辰月无力。"
                End If
            End If
            flag = monthBranch = "巳"
            ' In this block TenGodInBranches(6) is never read. Example: a 巳 month with
            ' TenGodInStems(6)=1 and nothing else set writes the headline and the unconditional 偏财
            ' sentence; the exposed 偏财 then blocks both fire branch sentences.
            If flag Then
                ' In the 巳 month, 正财 and 偏财 in the stems are unconditional. Slots 1 to 4 and 7 to
                ' 10 are paired by root sum.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生巳月，处绝地，不得令，偏财临旺地。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 and TwelveStageCounts(2)=1 sum to 1, giving this
                    ' rooted form; with slots 2, 5, 8 and 11 all zero the rootless 正官 sentence is
                    ' used instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在巳月得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在巳月得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 with TwelveStageCounts(3)=2 and
                    ' TwelveStageCounts(4)=0 sums to 2 and writes this rooted 伤官 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True, and no rootless 正财 test follows in this block.
                If FourPillarsChart.TenGodInStems(5) Then
                    ' TenGodInStems(5) and TenGodInStems(6) are read by no root test in this
                    ' month, so the slots 6 and 7 sum is never computed here; count slot 6 is read
                    ' only by the branch 偏财 test.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令但受克，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless half leaves out slots 5 and 6, which were reported unconditionally
                ' above.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支无强根，正官不太有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(2)=1 with slots 2, 5, 8 and 11 all zero skips the
                    ' rooted 七杀 test and writes this rootless 七杀 sentence; the rootless 正官 test
                    ' just above fails on a zero stem slot 1.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，地支无强根，七杀不太有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，地支无强根，伤官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInBranches(1)=1 and TenGodInBranches(2)=1 with neither stem
                    ' exposed write this and the 七杀 sentence together, 正官 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，巳月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    ' The 午 sentence stays on TenGodInBranches(5) in this month, so it can be
                    ' written alongside the count-based 巳 sentence below when TenGodInStems(5) and
                    ' TenGodInStems(6) are both zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，得令而旺。"
                End If
                ' 偏财 is tested by count slot 6 being at least two, instead of the
                ' TenGodInBranches(6) flag used in other months. Example: a 巳 month with one more
                ' 巳 gives 2. 午 above stays on its flag.
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    ' Example: TwelveStageCounts(6)=1 fails the threshold and writes nothing, even
                    ' with TenGodInBranches(6) set, since that flag is not read in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，巳月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，巳月无力。"
                End If
            End If
            flag = monthBranch = "午"
            ' In this block TenGodInBranches(5) is never read. Example: a 午 month with
            ' TenGodInStems(8)=1 and TwelveStageCounts(9)=1 writes the headline and the rooted 偏印
            ' sentence; the exposed 偏印 also blocks the 酉 and 申 branch sentences.
            If flag Then
                ' The 午 month has the same layout as the 巳 month. 正财 and 偏财 in the stems are
                ' unconditional, and the rest are paired by root sum.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生午月，处胎地，不得令，正财临旺地。"
                ' Example: TenGodInStems(1)=1 and TenGodInStems(2)=1 with TwelveStageCounts(11)=1
                ' give both rooted sentences back to back, 正官 then 七杀, and neither rootless one.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在午月得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在午月得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True, and no rootless 正财 test follows.
                If FourPillarsChart.TenGodInStems(5) Then
                    ' The slots 6 and 7 root sum is never computed in this month, since 正财 and 偏财
                    ' in the stems are reported unconditionally and the branch 正财 test reads slot
                    ' 7 on its own.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令但受克，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless half again skips slots 5 and 6.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 with slots 2, 5, 8 and 11 all zero gives this
                    ' rootless 正官 sentence, written after every rooted sentence including a rooted
                    ' 比肩 or 劫财.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支无强根，正官不太有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，得令，地支无强根，七杀不太有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，得令但泄气，地支无强根，伤官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInBranches(1)=1 with stems 1 and 2 zero writes this;
                    ' TenGodInStems(2)=1 alone would block it.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，午月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，午月无力。"
                End If
                ' 正财 is tested by count slot 7 being at least two, instead of TenGodInBranches(5),
                ' the slot the 午 sentence uses in other months. Example: a 午 month with one more 午
                ' gives 2.
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    ' Example: TwelveStageCounts(7)=2 with stems 5 and 6 zero writes this even
                    ' when TenGodInBranches(5) is zero; TwelveStageCounts(7)=1 writes nothing
                    ' here.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    ' The 巳 sentence stays on TenGodInBranches(6), so both fire sentences can be
                    ' written in a 午 month, 午 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，午月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，午月无力。"
                End If
            End If
            flag = monthBranch = "未"
            ' In this block TenGodInBranches(1) is never read and the four-slot root sum is not
            ' computed. Example: a 未 month with TenGodInStems(1)=1 and nothing else set writes the
            ' headline and the unconditional 正官 sentence, and that exposed 正官 blocks both the 正官
            ' and 七杀 branch sentences.
            If flag Then
                ' In the 未 month, 正官 and 七杀 in the stems are unconditional, and slots 3 to 10 are
                ' paired by root sum. In the branches, 正官 uses the same two-slot threshold as in
                ' the 丑 month.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生未月，处养地，不得令，正官临旺地。"
                ' Any nonzero slot is True. There is no rootless 正官 form in this month.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' 七杀 is unconditional too, so TenGodInStems(2)=1 gives this sentence even when
                    ' counts 2, 5, 8 and 11 are all zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令但有根，七杀有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 with TwelveStageCounts(3)=1 gives a sum of 1 and
                    ' this rooted 伤官 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，在未月临木库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，在未月临木库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' Example: TenGodInStems(5)=1 with TwelveStageCounts(7)=1 gives the rooted 正财
                    ' sentence; with slots 6 and 7 zero the rootless 正财 sentence is written
                    ' instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，虽地支有强根也不太旺。"
                End If
                ' The rootless half covers slots 3 to 10, matching the rooted half.
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' The rootless half in this month starts at slot 3 because slots 1 and 2 never
                    ' take a root test here; each of slots 3 to 10 has exactly one rooted and one
                    ' rootless test.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令，地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令，地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，不得令，且地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，且地支无强根，劫财无力。"
                End If
                ' 正官 needs count slots 2 and 8 to sum to at least two. Example: the month 未 plus
                ' one 丑 gives 2. 七杀 below stays on its flag.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2 Then
                    ' Example: TwelveStageCounts(8)=1 and TwelveStageCounts(2)=0 sum to 1 and
                    ' fail, so this sentence is not written, even if TenGodInBranches(1) is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    ' 七杀 keeps its flag here, so it can appear while the count-based 正官 above does
                    ' not, and both can appear when the count sum reaches two and the flag is set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    ' Example: TenGodInBranches(3)=1 and TenGodInBranches(4)=1 with stems 3 and 4
                    ' zero write both wood sentences, 卯 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，未月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，未月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    ' Both 比肩 and 劫财 branch sentences use flags in this month; count slots 1 and
                    ' 12 are read only for the stem root sums above.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，未月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，未月有力。"
                End If
            End If
            flag = monthBranch = "申"
            ' In this block TenGodInBranches(8) is never read and the slots 9 and 10 root sum is
            ' not computed, since 正印 and 偏印 in the stems are reported without a root test.
            If flag Then
                ' In the 申 month, 正印 and 偏印 in the stems are unconditional. Slots 1 to 6, 9 and 10
                ' are paired by root sum.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生申月，处长生之地，得令而旺，偏印临旺地。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 and TwelveStageCounts(2)=1 give a sum of 1 and
                    ' this rooted form; with all four slots zero the rootless 正官 sentence is
                    ' written instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True, and no rootless 正印 test follows in this block.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' Example: TenGodInStems(7)=1 appends this even if TwelveStageCounts(9) and
                    ' TwelveStageCounts(10) are both zero; count slot 9 is read only by the branch
                    ' 偏印 test below.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 with TwelveStageCounts(1)=1 gives a sum of 1 and
                    ' this rooted 比肩 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令但得生，地支有强根而旺。"
                End If
                ' The rootless half leaves out slots 7 and 8, which were reported unconditionally
                ' above.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支无强根，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，地支无强根，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' The rootless 比肩 and 劫财 literals in this month still end by calling the stem
                    ' strong, so the rootless half does not always read as weaker; the choice
                    ' between halves is made only by the sum of slots 1 and 12.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令，虽地支无强根，比肩有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，虽地支无强根，劫财有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInBranches(1)=1 with TenGodInStems(1) and TenGodInStems(2)
                    ' zero writes this; no count sum is consulted in the branch section for 正官.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，申月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    ' The 酉 sentence keeps its flag here, so TenGodInBranches(7)=1 writes it
                    ' regardless of counts once stems 7 and 8 are zero, and it can appear together
                    ' with the count-based 申 sentence below.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，得令而旺。"
                End If
                ' 偏印 is tested by count slot 9 being at least two, instead of TenGodInBranches(8)
                ' as in other months. Example: a 申 month with one more 申 gives 2. 酉 above stays on
                ' its flag.
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    ' Example: TwelveStageCounts(9)=1 fails the threshold and writes nothing, even
                    ' with TenGodInBranches(8) set, because that flag is not read in this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，申月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，申月有力。"
                End If
            End If
            flag = monthBranch = "酉"
            ' In this block TenGodInBranches(7) is never read. Example: a 酉 month with
            ' TenGodInStems(10)=1 and TwelveStageCounts(1) and TwelveStageCounts(12) both zero
            ' writes the headline and then the rootless 劫财 sentence.
            If flag Then
                ' The 酉 month has the same layout as the 申 month. 正印 and 偏印 in the stems are
                ' unconditional, and the rest are paired by root sum.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生酉月，处沐浴之地，得令而旺，正印临旺地。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 and TenGodInStems(2)=1 with
                    ' TwelveStageCounts(5)=1 give a sum of 1, so this rooted 正官 sentence is
                    ' followed directly by the rooted 七杀 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根也不旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True, and no rootless 正印 test follows.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' With both TenGodInStems(7) and TenGodInStems(8) nonzero, this and the 偏印
                    ' sentence are written back to back, and neither has a rootless counterpart in
                    ' this month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，得令而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 and TwelveStageCounts(12)=1 sum to 1, so this
                    ' rooted 比肩 sentence is written.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令但得生，地支有强根而旺。"
                End If
                ' The rootless half again skips slots 7 and 8.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 with slots 2, 5, 8 and 11 all zero yields this
                    ' rootless 正官 sentence, placed after every rooted sentence of the month.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，得令，地支无强根，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，地支无强根，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支无强根，伤官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根，食神无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，得令但不得力，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令，虽地支无强根，比肩有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，虽地支无强根，劫财有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInBranches(2)=1 with both 正官 and 七杀 stems zero writes the 七杀
                    ' sentence below independently of this 正官 flag test.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，酉月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，酉月无力。"
                End If
                ' 正印 is tested by count slot 10 being at least two, instead of TenGodInBranches(7)
                ' as in other months. Example: a 酉 month with one more 酉 gives 2.
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    ' Example: TwelveStageCounts(10)=2 with stems 7 and 8 zero writes this; with
                    ' TwelveStageCounts(10)=1 nothing is written here, whatever
                    ' TenGodInBranches(7) holds.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    ' The 申 sentence keeps its flag, so both metal sentences can be written in a 酉
                    ' month, 酉 first.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，酉月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，酉月有力。"
                End If
            End If
            flag = monthBranch = "戌"
            ' In this block TenGodInBranches(2) is never read and the four-slot root sum is not
            ' computed, since both 正官 and 七杀 stems are reported without a root test.
            If flag Then
                ' In the 戌 month, 正官 and 七杀 in the stems are unconditional, and slots 3 to 10 are
                ' paired by root sum. In the branches, 七杀 uses the same two-slot threshold as in
                ' the 辰 month.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生戌月，处冠带之地，得令而不得力，七杀临旺地。"
                ' Any nonzero slot is True. There is no rootless 正官 form in this month.
                If FourPillarsChart.TenGodInStems(1) Then
                    ' Example: TenGodInStems(1)=1 appends this with no count read for it;
                    ' TenGodInStems(2)=1 likewise appends the 七杀 sentence right after.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支有强根也不太旺。"
                End If
                ' Example: TenGodInStems(4)=1 with TwelveStageCounts(3)=1 gives a sum of 1 and
                ' this rooted 食神 sentence; the same sum also decides 伤官 above.
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    ' Example: TenGodInStems(5)=1 with TwelveStageCounts(6)=1 gives 1 and this
                    ' rooted 正财 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，在戌月临火库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，在戌月临火库，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    ' Example: TenGodInStems(9)=1 and TwelveStageCounts(1)=1 give this rooted 比肩
                    ' sentence; with slots 1 and 12 zero the rootless 比肩 sentence below is written
                    ' instead.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令但受克，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，不得令，地支有强根而旺。"
                End If
                ' The rootless half covers slots 3 to 10 only.
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' Example: TenGodInStems(3)=1 with counts 3 and 4 both zero sums to 0 and
                    ' writes this rootless 伤官 sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，不得令，地支无强根而无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令，地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(9) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出，得令但受克，地支无强根，比肩无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(10) = 0) And CShort((FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出，不得令，地支无强根，劫财无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' 正官 in the branches keeps its flag in this month. Example:
                    ' TenGodInBranches(1)=1 with stems 1 and 2 zero writes this sentence.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，戌月有力。"
                End If
                ' 七杀 needs count slots 5 and 11 to sum to at least two. Example: the month 戌 plus
                ' one 辰 gives 2. 正官 above stays on its flag.
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2 Then
                    ' Example: TwelveStageCounts(11)=1 and TwelveStageCounts(5)=0 sum to 1 and
                    ' fail, so no branch 七杀 sentence is written even if TenGodInBranches(2) is
                    ' set.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    ' In this month the 酉 and 申 branch sentences both use flags 7 and 8, and
                    ' either or both appear once 正印 and 偏印 are absent from the stems.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，戌月有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(9) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，天干不透，戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，天干不透，戌月无力。"
                End If
            End If
            ' This is the last month comparison. If monthBranch matched none of the twelve
            ' literals, flag is False here and the method ends having appended nothing, even
            ' though dayStem was 壬.
            flag = monthBranch = "亥"
            ' In this block TenGodInBranches(9) is never read. Example: an 亥 month with
            ' TenGodInStems(3)=1 and TwelveStageCounts(3) and TwelveStageCounts(4) both zero
            ' writes the headline and the rootless 伤官 sentence.
            If flag Then
                ' The 亥 month has the same layout as the 子 month. 比肩 and 劫财 in the stems are
                ' unconditional, slots 1 to 8 are paired by root sum, and the sum of slots 1 and
                ' 12 is never used.
                BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "壬日干生亥月，处临官之地，得令而旺。"
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(1)=1 with TwelveStageCounts(8)=1 gives a sum of 1 and
                    ' this rooted 正官 sentence; the rooted 正官 and 七杀 literals in this month match
                    ' the 子 month's apart from the month name.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，冬土喜火。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And Not CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，冬土喜火。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，地支有强根而旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令但泄气，虽地支有强根也不太旺。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And Not CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，虽地支有强根也不太旺。"
                End If
                ' Any nonzero slot is True. No rootless 比肩 or 劫财 test follows, so each gives
                ' exactly one sentence.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' Example: TenGodInStems(10)=1 writes the 劫财 sentence below even when
                    ' TwelveStageCounts(1) and TwelveStageCounts(12) are zero.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干比肩透出帮身，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干劫财透出帮身，得令而旺。"
                End If
                ' The rootless half covers slots 1 to 8, matching the rooted half.
                If (Not FourPillarsChart.TenGodInStems(1) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    ' Example: TenGodInStems(2)=1 with slots 2, 5, 8 and 11 all zero reaches the
                    ' rootless 七杀 sentence just below, after this rootless 正官 test fails on its
                    ' zero stem slot.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正官透出，在亥月不得令，正官无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(2) = 0) And CShort((((FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5)) + FourPillarsChart.TwelveStageCounts(8)) + FourPillarsChart.TwelveStageCounts(11))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干七杀透出，在亥月不得令，七杀无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(3) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    ' The rootless 伤官 and 食神 literals in this month match the 子 month's rootless
                    ' ones, both still reporting some strength.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干伤官透出，不得令但得生，虽地支无强根还算有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(4) = 0) And CShort((FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干食神透出，得令，虽地支无强根还算有力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(5) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正财透出，不得令，且地支无强根，正财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(6) = 0) And CShort((FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏财透出，不得令，且地支无强根，偏财无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(7) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干正印透出，得令但泄气，且地支无强根，正印无力。"
                End If
                If (Not FourPillarsChart.TenGodInStems(8) = 0) And CShort((FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10))) = 0 Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "天干偏印透出，不得令，且地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(1) Then
                    ' Example: TenGodInBranches(2)=1 with stems 1 and 2 zero writes the 七杀
                    ' sentence below; this 正官 test reads flag 1 only.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有正官，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = 0 And FourPillarsChart.TenGodInStems(2) = 0 And FourPillarsChart.TenGodInBranches(2) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支有七杀，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(3) Then
                    ' Both wood sentences use flags in this month and share one stem gate; with 伤官
                    ' or 食神 in the stems neither is written.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支卯木伤官，天干不透，亥月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = 0 And FourPillarsChart.TenGodInStems(4) = 0 And FourPillarsChart.TenGodInBranches(4) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支寅木食神，天干不透，亥月合木有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(5) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支午火正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = 0 And FourPillarsChart.TenGodInStems(6) = 0 And FourPillarsChart.TenGodInBranches(6) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支巳火偏财，天干不透，偏财受冲克无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(7) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支酉金正印，天干不透，亥月无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = 0 And FourPillarsChart.TenGodInStems(8) = 0 And FourPillarsChart.TenGodInBranches(8) Then
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支申金偏印，天干不透，亥月无力。"
                End If
                ' 比肩 is tested by count slot 12 being at least two, instead of TenGodInBranches(9)
                ' as in other months. Example: an 亥 month with one more 亥 gives 2. 劫财 below stays
                ' on its flag, so both sentences can appear together.
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    ' Example: TwelveStageCounts(12)=1 fails the threshold and writes nothing
                    ' here, whatever TenGodInBranches(9) holds, because that flag is not read in
                    ' this block.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支亥水比肩，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = 0 And FourPillarsChart.TenGodInStems(10) = 0 And FourPillarsChart.TenGodInBranches(10) Then
                    ' This is the method's final append; after it the method returns with
                    ' YearLabel holding the earlier text plus this call's sentences, joined with
                    ' no separator beyond each literal's closing 。.
                    BaZiPatternDeterminer.YearLabel = BaZiPatternDeterminer.YearLabel & "地支子水劫财，得令而旺。"
                End If
            End If
        End If
    End Sub

End Module
