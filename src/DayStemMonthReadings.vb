''' <summary>
''' Holds the reading remarks for the 戊 day stem only. Everything it produces is appended to
''' BaZiPatternDeterminer.YearLabel. It only reads the flags and counts on FourPillarsChart and
''' never writes to them.
''' </summary>
Friend Module DayStemMonthReadings
    ''' <summary>
    ''' 戊日
    ''' </summary>
    Public Sub AppendMonthReading(ByRef dayStem As String, ByRef monthBranch As String)
        ' Any other day stem leaves YearLabel untouched, because there is no Else path.
        If dayStem = "戊" Then
            ' The twelve month blocks are separate Ifs rather than ElseIf. The string can equal
            ' only one branch character, so at most one block runs per call.
            If monthBranch = "子" Then
                ' The opening sentence always comes first, followed by stem remarks with root,
                ' stem remarks without root, and then branch-only remarks. Moving blocks changes
                ' the order of sentences in the reading.
                BaZiPatternDeterminer.YearLabel += "戊日干生子月，处胎地，不得令，水寒土冻，正财临旺地。"
                ' The messages read TwelveStageCounts(n) as the count of the nth branch from 子 (1
                ' 子 through 12 亥), with the month branch included. Roots are tested by group: 3 +
                ' 4 for 正官/七杀, 9 + 10 for 伤官/食神, 1 + 12 for 正财/偏财, 6 + 7 for 正印/偏印, and 2 + 5 + 8
                ' + 11 for 比肩/劫财. A sum of 0 selects the "无强根" wording, and any other value
                ' selects "有强根".
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' Reaching this line needs dayStem to equal "戊" and monthBranch to equal "子"
                    ' exactly. A value with an extra character, such as a trailing space, matches
                    ' no block. A Nothing reference compares like an empty string in VB string
                    ' equality, so it also appends nothing. Both parameters are ByRef but are only
                    ' read, so the caller's variables come back unchanged. Nothing here clears
                    ' YearLabel first, so a second call with the same chart appends the whole
                    ' reading again.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，虽在子月处病地，但得月令之生，地支有强根而旺。"
                End If
                ' The messages tie the ten-god array indices to 1 正官, 2 七杀, 3 伤官, 4 食神, 5 正财, 6
                ' 偏财, 7 正印, 8 偏印, 9 比肩, 10 劫财. In the branch remarks they further tie 1 to 卯, 2 to
                ' 寅, 3 to 酉, 4 to 申, 5 to 子, 6 to 亥, 7 to 午 and 8 to 巳. Index 0 is never read.
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' With Boolean operands, VB's And evaluates both sides. The wood sum is
                    ' therefore computed even when TenGodInStems(2) is False, and indices 3 and 4
                    ' must exist on every call. Inside the parentheses + binds tighter than <>, so
                    ' the test reads as (count 3 + count 4) <> 0. When 正官 and 七杀 both show in the
                    ' stems, both root sentences are appended, the 正官 one first.
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在子月得令有力，且地支有强根而旺。"
                End If
                ' Worked case: month 子 with other branches 酉, 寅 and 午 gives TwelveStageCounts(9) =
                ' 0 and (10) = 1, a sum of 1. A visible 伤官 therefore gets this "有强根" sentence and
                ' not its "无强根" twin further down. 伤官 and 食神 read the same metal sum, so when both
                ' are visible they get matching root wording.
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，虽长生在子月但不得力，不过地支有强根。"
                End If
                ' The 食神 test reuses the 伤官 sum unchanged. To change which counts make up metal
                ' root, edit both of these tests and both no-root twins below, and do the same in
                ' every month that keeps the test.
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在子月不得令，虽地支有强根，寒金无力。"
                End If
                ' The month 子 is in the water group (1 and 12), so this root test always passes in
                ' this block. That is why the no-root block below has no 正财 or 偏财 entry. The test
                ' is still written out, unlike the guaranteed cases in the other months.
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' 正财 and 偏财 append sentences that differ only in the god's name. A chart with
                    ' both visible gets two near-identical sentences in a row, and nothing here
                    ' merges them.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If
                ' Fire root is the 巳 count (6) plus the 午 count (7). For example, branches 子
                ' (month), 午, 辰 and 申 give 0 + 1 = 1, so a visible 正印 gets this sentence. Replace
                ' 午 with 寅 and the sum becomes 0, which routes 正印 to the "冬火微弱" wording in the
                ' no-root list.
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                ' 偏印 shares the fire sum with 正印. In this month their root sentences are word for
                ' word the same apart from the god's name, and so are their no-root twins.
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                ' The earth root sum adds four counts. For example, branches 子 (month), 辰, 戌, 午
                ' give 0 + 1 + 0 + 1 = 2. That is non-zero, so a visible 比肩 is described as having
                ' root.
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    ' 比肩 and 劫财 both read the four-count earth sum. When both are visible they
                    ' always receive matching root or no-root wording, never one of each.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在子月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在子月不得令，地支有强根，冬土喜火。"
                End If

                ' Each "= 0" test here mirrors an "<> 0" test above on the same sum. A visible god
                ' therefore gets exactly one stem remark, never both. When a condition changes in
                ' one list, change its twin in the other.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    ' Worked no-root case: branches 子 (month), 丑, 申 and 戌 give
                    ' TwelveStageCounts(3) = 0 and (4) = 0, a sum of 0. A visible 正官 therefore
                    ' skips the root sentence above and gets this one. A single 寅 or 卯 anywhere
                    ' among the branches makes the sum at least 1 and moves it back to the root
                    ' list.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在子月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    ' This no-root test uses the same wood sum as the 正官 one. Adding one wood
                    ' branch moves both wood gods from this list to the root list together.
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在子月得令，但地支无强根，七杀不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，虽长生在子月但不得力，且地支无强根。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在子月不得令，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    ' In this month the 印 no-root sentences end in "冬火微弱" and their root twins end
                    ' in "冬火不旺". The root test only chooses between these two fixed endings, and
                    ' the month name in each literal is written out by hand.
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在子月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在子月不得令，且地支无强根，劫财无力。"
                End If
                ' Branch-only remarks are added only when neither god of the pair shows in the
                ' stems, because a visible god has already been described above. For example, if
                ' 正官 is in the stems, neither 卯 nor 寅 gets a branch remark.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' TenGodInBranches(1) is a yes/no flag, so two 卯 branches still produce this
                    ' sentence only once. A visible 正官 or 七杀 suppresses both the 卯 and the 寅
                    ' branch remarks together, whichever of the two gods it is.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，子月得生。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' When the 卯 and 寅 flags are both set and neither wood god is in the stems,
                    ' both branch sentences are appended, 卯 first. Each flag has its own
                    ' independent If.
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，虽天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' Metal branch remarks need 伤官 and 食神 both absent from the stems. A visible 食神
                    ' alone therefore hides the 酉 remark as well as the 申 remark, even though the
                    ' 酉 flag is tied to 伤官.
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，子月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，子月食神无力。"
                End If
                ' In the 子 month the month branch is itself 子, so TenGodInBranches(5) would hold
                ' for every chart. Requiring TwelveStageCounts(1) >= 2 asks for a second 子
                ' elsewhere in the branches. For example, branches 子 (month), 子, 申, 午 give a count
                ' of 2 and the remark is added. With only the month 子 the count is 1 and nothing
                ' is added.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(1) >= 2 Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    ' In this block the 亥 remark still reads TenGodInBranches(6), because the
                    ' month is 子 and not 亥. One 亥 anywhere in the branches is enough to append it.
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The 午 and 巳 remarks both vanish as soon as either 印 god shows in the stems,
                    ' because the stem remarks above have already described fire. The 午 sentence
                    ' adds a clash with the month that the 巳 sentence does not.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，受月令冲克，子月正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，子月偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The 比肩 and 劫财 branch sentences name no branch, so the text is the same
                    ' whichever branch set the flag. In this month both use plain flags, since 子
                    ' is not an earth branch.
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，子月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，子月劫财无力。"
                End If
            End If
            ' 丑 month. 丑 is in the earth group, so here 比肩/劫财 skip the root test, and the 劫财
            ' branch remark needs a second 丑 or 未.
            If monthBranch = "丑" Then
                ' In the 丑 block only the earth sum is guaranteed non-zero by the month. Wood (3 +
                ' 4), metal (9 + 10), water (1 + 12) and fire (6 + 7) can each be 0, so each of
                ' those four pairs keeps both a root and a no-root sentence below.
                BaZiPatternDeterminer.YearLabel += "戊日干生丑月，处养地，不得令，水寒土冻。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，虽在丑月不得令，但地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在丑月得令有力，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    ' In this month the rooted metal sentences end in "有力", while their no-root
                    ' twins end in "而不旺". This differs from the winter-water months, where a
                    ' rooted 食神 is still called weak.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在丑月临金库，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在丑月临金库，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' Example: month 丑 with 亥 in the day branch gives TwelveStageCounts(1) + (12)
                    ' = 0 + 1 = 1, so a visible 正财 gets this rooted sentence. With no 子 or 亥
                    ' anywhere the sum is 0, and the "还有一点力" twin in the no-root list is used
                    ' instead.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月临水之余气，地支有强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月临水之余气，地支有强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                ' In the 丑 month, 比肩 and 劫财 are reported without a root test. The month 丑 sits in
                ' the earth group (2, 5, 8, 11), so that sum cannot be 0 here. For the same reason
                ' the no-root block below has no entries for these two gods.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' With no root test, this sentence appears for every 戊 chart in a 丑 month with
                    ' a visible 比肩, whatever the other three branches are.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在丑月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在丑月不得令，地支有强根，冬土喜火。"
                End If
                ' Unlike the 子 and 亥 blocks, 正财 and 偏财 do have no-root entries here. 丑 is outside
                ' the water group, so their root sum can be 0.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    ' In this no-root list only the two earth gods are missing. Each of the other
                    ' eight gods has one root and one no-root sentence in this block, so each of
                    ' them, when visible, gets exactly one stem sentence.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在丑月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在丑月得令，但地支无强根，七杀不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在丑月临金库，因地支无强根而不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在丑月临金库，因地支无强根而不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    ' A zero water sum does not lead to a "无力" ending in this month. The 正财 and 偏财
                    ' no-root sentences end "还有一点力", so readers of the output should not treat the
                    ' no-root path as always meaning weak.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在丑月临水之余气，虽地支无强根，正财还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在丑月临水之余气，虽地支无强根，偏财还有一点力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' In the 丑 month a 卯 branch remark says the god is weak, while the 寅 remark
                    ' below says it is strong. The two wood flags give opposite strength words.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，在丑月不旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，虽天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The 酉 sentence here ends "有力" and the 申 sentence below ends "无力". Which
                    ' metal flag is set decides the wording, but both are hidden if either metal
                    ' god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，丑月合伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，丑月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' 子 is not the month here, so the plain flag TenGodInBranches(5) decides the 子
                    ' remark. One 子 anywhere is enough.
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，冬令水旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，冬令水旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，丑月正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，丑月偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' The counterexample for the 劫财 count test below: month 丑 with branches 子, 寅
                    ' and 午 gives 丑 + 未 = 1 + 0 = 1. That is under 2, so no 劫财 branch remark is
                    ' appended, even though the month itself is earth.
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，丑月比肩不太旺。"
                End If
                ' The month 丑 itself counts toward 劫财, so this test adds the 丑 and 未 counts
                ' (indices 2 and 8) and needs at least 2. For example, month 丑 plus a 未 hour
                ' branch gives 1 + 1 = 2. The 比肩 test just above still uses its flag, since
                ' neither 辰 nor 戌 is the month.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2) Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，丑月劫财不太旺。"
                End If

            End If
            ' 寅 month. 寅 is in the wood group, so 正官/七杀 are unconditional, and the 寅 branch remark
            ' needs a second 寅.
            If monthBranch = "寅" Then
                ' Worked trace: stems with 正官 and 偏印, and branches 寅 (month), 午, 辰 and 申. The
                ' block appends this header, the unconditional 正官 sentence, and the 偏印 root
                ' sentence, since fire is 0 + 1 = 1. No no-root sentence follows for either god.
                ' In the branch list, wood and fire remarks are suppressed because one god of each
                ' pair is visible. The 申 remark appears only if 伤官 and 食神 are both absent.
                BaZiPatternDeterminer.YearLabel += "戊日干生寅月，处长生之地，得令但不得力，七杀临旺地。"
                ' The month 寅 is in the wood root group (3 and 4), so the root sum for 正官 and 七杀
                ' is never 0 in this block. The test is dropped here, and the no-root block below
                ' has no entries for indices 1 and 2.
                If FourPillarsChart.TenGodInStems(1) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    ' 正官 and 七杀 use the same literal here apart from the god's name. A chart with
                    ' both visible therefore gets "得令而旺" twice in a row.
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    ' Example: month 寅 with a 申 year branch gives a metal sum of 1 + 0 = 1, so a
                    ' visible 伤官 gets this sentence. Even with root, the wording in this month
                    ' calls it weak.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在寅月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在寅月得令但不得力，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在寅月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    ' In this month the 正印 and 偏印 root sentences differ: 正印 is described as not in
                    ' season but supported, and 偏印 as in season. Keep the pairing in mind when
                    ' editing either literal.
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令而得生，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    ' Earth example: month 寅 with branches 戌, 子 and 午 gives (2) + (5) + (8) + (11)
                    ' = 0 + 0 + 0 + 1 = 1. 戌 is index 11, so a visible 比肩 counts as rooted and
                    ' gets this sentence.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在寅月得令但受克，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在寅月不得令，地支有强根，帮身有力。"
                End If

                ' The no-root list for 寅 starts at 伤官. 正官 and 七杀 always have root in this month
                ' and were already reported above.
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    ' Each test in this list uses = 0 on exactly the sum that its root twin tests
                    ' with <> 0. A god whose root twin passed above is skipped here.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在寅月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在寅月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在寅月得令但不得力，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在寅月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    ' The 偏印 no-root sentence in this month ends "不太旺" rather than "无力". Here the
                    ' no-root path softens the wording instead of making the god powerless.
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令，但地支无强根，偏印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    ' Twin of the earth root test above. Example: month 寅 with branches 子, 午 and 申
                    ' has no 丑, 辰, 未 or 戌, so the earth sum is 0 and a visible 比肩 gets this
                    ' sentence.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在寅月得令，但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在寅月不得令，且地支无强根，劫财无力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' 卯 is not the month in this block, so the plain flag is used. A single 卯 in
                    ' any other pillar appends this sentence, as long as neither wood god is
                    ' visible.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，得令而旺。"
                End If
                ' This is the same second-branch test as in the 子 block. The month 寅 already
                ' counts once in TwelveStageCounts(3), so >= 2 means another 寅 besides the month.
                ' Using TenGodInBranches(2) instead would report 寅木七杀 for every 寅-month chart.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TwelveStageCounts(3) >= 2 Then
                    ' Example: a 寅 month plus a 寅 hour branch gives TwelveStageCounts(3) = 2, and
                    ' the sentence is appended. A 寅 month with no other 寅 gives 1, and nothing is
                    ' added.
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，寅月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，寅月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，寅月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，寅月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' 午 in a 寅 month is described as combining with the month. The 巳 remark below
                    ' gives a different reason for its strength, but both are hidden if either 印
                    ' god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，合月令生身有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，在寅月得生有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，寅月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，寅月劫财无力。"
                End If

            End If
            ' 卯 month. It follows the same layout as 寅, with the extra-branch test moved to the 卯
            ' count (index 4).
            If monthBranch = "卯" Then
                ' This block has the same root logic as the 寅 block, because 卯 is also a wood
                ' branch. Its branch list swaps which wood remark needs a count: here the 卯 remark
                ' needs TwelveStageCounts(4) >= 2, and the 寅 remark uses its plain flag.
                BaZiPatternDeterminer.YearLabel += "戊日干生卯月，处沐浴之地，得令但不得力，正官临旺地。"
                ' As in the 寅 block, the month 卯 belongs to the wood group. 正官 and 七杀 always have
                ' root and are reported unconditionally.
                If FourPillarsChart.TenGodInStems(1) Then
                    ' The 正官 and 七杀 sentences here match the 寅 block word for word. If the wording
                    ' is changed in only one of these months, the two wood months will read
                    ' differently for the same god.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在卯月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' The water root sum is the 子 count (1) plus the 亥 count (12). Example: month
                    ' 卯 with a 子 day branch gives 1 + 0 = 1, so a visible 正财 gets this "不太旺"
                    ' sentence. Without 子 or 亥 it falls to the "无力" twin.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在卯月得令但不得力，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在卯月不得令，虽地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令而得生，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在卯月得令但受克，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在卯月不得令，地支有强根，帮身有力。"
                End If
                ' As in the 寅 block, the 卯 no-root list leaves out 正官 and 七杀.
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    ' As in the 寅 block, 伤官 and 食神 share the metal sum. One 申 or 酉 branch moves
                    ' both of them out of this no-root list.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在卯月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在卯月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在卯月得令但不得力，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在卯月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令，但地支无强根，偏印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在卯月得令，但地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在卯月不得令，且地支无强根，劫财无力。"
                End If

                ' 卯 month. TwelveStageCounts(4) includes the month 卯, so >= 2 means a second 卯
                ' somewhere else. TenGodInBranches(1) would be true for every chart born in this
                ' month.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And (FourPillarsChart.TwelveStageCounts(4) >= 2) Then
                    ' Example: a 卯 month plus a 卯 year branch gives TwelveStageCounts(4) = 2, and
                    ' this sentence is appended. A 卯 month alone gives 1, and nothing is added.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' 寅 is not the month here, so TenGodInBranches(2) is read directly. A single 寅
                    ' anywhere is enough, and the same pair suppression applies as for the 卯
                    ' remark above.
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，卯月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，卯月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，卯月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，卯月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' In the 卯 month both fire branch sentences say the god is supported and
                    ' strong. They are still hidden when either 印 god is visible in the stems.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，在卯月得生有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，在卯月得生有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，卯月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，卯月劫财无力。"
                End If

            End If
            ' 辰 month. 辰 is in the earth group, so 比肩/劫财 are unconditional, and the 比肩 branch
            ' remark needs 辰 plus 戌 to reach 2.
            If monthBranch = "辰" Then
                ' Worked trace: stems with 劫财 and 正财, and branches 辰 (month), 子, 申 and 戌. Water is
                ' 1 + 0 = 1, so the rooted 正财 sentence is appended, then the unconditional 劫财
                ' sentence. The branch list hides the water remarks and both earth remarks,
                ' because a god of each pair is visible, even though 辰 + 戌 reaches 2. The 申 remark
                ' depends on the metal gods being absent.
                BaZiPatternDeterminer.YearLabel += "戊日干生辰月，处冠带之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' In the 辰 month the wood root sentences for 正官 and 七杀 are identical apart
                    ' from the name, and both mention the month's leftover wood.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月得木之余气，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月得木之余气，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在辰月不得令，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在辰月不得令，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' Example: month 辰 with a 亥 hour branch gives water 0 + 1 = 1, so 正财 gets this
                    ' "有力" sentence. The no-root twin for the same god says "无力", so here the root
                    ' test alone flips the strength word.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月临水库，地支有强根，正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月临水库，地支有强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令但进气，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令，地支有强根，偏印有力。"
                End If
                ' 辰 is in the earth group, so 比肩 and 劫财 always have root in this month. They are
                ' reported unconditionally and are absent from the no-root block that follows.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' With no root test, a visible 比肩 always gets this sentence in a 辰 month, even
                    ' if no other branch is earth.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在辰月得令，比肩帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在辰月不得令但有根，劫财帮身有力。"
                End If
                ' Example: month 辰 with branches 子, 午 and 申 gives wood 0 + 0 = 0, so a visible 正官
                ' gets this no-root sentence. Its root twin above is skipped.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在辰月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在辰月得令，但地支无强根，七杀不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在辰月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在辰月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在辰月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在辰月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令，但地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' 卯 and 寅 branch remarks in this month both end "有力". Either flag alone
                    ' appends its sentence if no wood god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，在辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，在辰月有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，辰月合伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，辰月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，辰月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，辰月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，辰月正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，辰月偏印无力。"
                End If
                ' 辰 month. 比肩 in the branches is judged from the 辰 and 戌 counts (indices 5 and 11)
                ' reaching 2, because the month 辰 already supplies 1. Month 辰 plus one 戌 gives 2.
                ' Month 辰 alone gives 1 and no remark.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2) Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，辰月比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' 劫财 here uses the plain TenGodInBranches(10), because the month 辰 does not
                    ' feed the 丑 or 未 counts. Any flag set by another pillar appends the sentence.
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，辰月劫财有力。"
                End If

            End If
            ' 巳 month. 巳 is in the fire group, so 正印/偏印 are unconditional, and the 巳 branch remark
            ' needs a second 巳.
            If monthBranch = "巳" Then
                ' Worked trace: stems with 正印 and 比肩, and branches 巳 (month), 寅, 午 and 酉. The
                ' block appends the header, the unconditional 正印 sentence, and the 比肩 earth test.
                ' That sum is 0 here, so 比肩 gets its no-root sentence, which still ends "有力". The
                ' branch list hides fire and earth remarks and appends the 寅 remark if no wood god
                ' is visible. It appends the 酉 remark if no metal god is visible.
                BaZiPatternDeterminer.YearLabel += "戊日干生巳月，处临官之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令但不得力，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在巳月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在巳月得令但不得力，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在巳月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在巳月不得令，地支有强根也不旺。"
                End If
                ' 巳 is in the fire group (6 and 7), so 正印 and 偏印 always have root in this month
                ' and need no test. The no-root block below skips indices 7 and 8.
                If FourPillarsChart.TenGodInStems(7) Then
                    ' 正印 and 偏印 have identical literals here apart from the name. A chart with
                    ' both visible gets "得令而旺" twice.
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令而旺。"
                End If
                ' Example: month 巳 with a 未 day branch gives earth (2) + (5) + (8) + (11) = 0 + 0
                ' + 1 + 0 = 1, so a visible 比肩 gets this rooted sentence.
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在巳月得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在巳月得令，地支有强根，帮身有力。"
                End If
                ' The 巳 no-root list has no 正印 or 偏印 entries, since fire root is guaranteed by the
                ' month.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令但不得力，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在巳月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在巳月得令，但地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在巳月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在巳月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    ' In the 巳 month the no-root 比肩 and 劫财 sentences end "有力", the same strength
                    ' word as their root twins. The root test here changes only the middle clause,
                    ' not the verdict.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在巳月得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在巳月得令，虽地支无强根，劫财有力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，巳月正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，巳月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' The 酉 sentence here speaks of combining with the month and ends "有力", while
                    ' the 申 sentence below ends "无力". The same metal pair gate hides both.
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，与月令合金有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，巳月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，巳月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，巳月偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' 午 is not the month in this block, so the plain flag decides. One 午 in any
                    ' other pillar appends this sentence if neither 印 god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，得令而旺。"
                End If
                ' 巳 month. The month 巳 counts once in TwelveStageCounts(6), so only a further 巳
                ' produces the 偏印 branch remark. The 午 remark just above still uses
                ' TenGodInBranches(7), because the month is not 午.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(6) >= 2 Then
                    ' Example: a 巳 month plus a 巳 hour branch gives TwelveStageCounts(6) = 2, and
                    ' the remark is appended. A 巳 month with 午, 子 and 申 gives 1, and nothing is
                    ' appended here, though the 午 remark above may still fire.
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，巳月比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，巳月劫财有力。"
                End If
            End If
            ' 午 month. It follows the same layout as 巳, with the extra-branch test on the 午 count
            ' (index 7).
            If monthBranch = "午" Then
                ' The 午 block mirrors the 巳 block. Both fire gods are unconditional, and the fire
                ' branch list swaps which remark needs a count: 午 needs TwelveStageCounts(7) >= 2,
                ' and 巳 uses its flag.
                BaZiPatternDeterminer.YearLabel += "戊日干生午月，处帝旺之地，得令而旺。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令但不得力，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' In this month the rooted 七杀 sentence ends "也不太旺", while the rooted 正官
                    ' sentence above ends "而旺". The two wood gods read differently here even with
                    ' the same root sum.
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在午月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在午月得令但不得力，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在午月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在午月不得令，地支有强根也不旺。"
                End If
                ' In the 午 month the month itself guarantees fire root. 正印 and 偏印 are therefore
                ' reported unconditionally and have no no-root twins.
                If FourPillarsChart.TenGodInStems(7) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在午月得令，地支有强根，帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在午月得令，地支有强根，帮身有力。"
                End If
                ' The 午 no-root list likewise leaves out 正印 and 偏印.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，得令但不得力，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    ' Example: month 午 with branches 子, 申 and 戌 gives wood 0 + 0 = 0, so a visible
                    ' 七杀 gets this no-root sentence ending "无力".
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在午月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在午月得令，但地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在午月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在午月不得令，且地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在午月得令，虽地支无强根，比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在午月得令，虽地支无强根，劫财有力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，午月正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，午月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，午月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，午月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，午月正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，午月偏财无力。"
                End If
                ' 午 month. TwelveStageCounts(7) >= 2 needs a 午 besides the month. For example, a 午
                ' month plus a 午 day branch gives 2, and the remark appears.
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TwelveStageCounts(7) >= 2 Then
                    ' The counterexample: a 午 month with branches 子, 申 and 辰 leaves
                    ' TwelveStageCounts(7) at 1, so this remark is skipped. The month 午 is then
                    ' described only by the header.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' 巳 uses the plain flag here, because the month is 午. One 巳 anywhere appends
                    ' this sentence if neither 印 god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，午月比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，午月劫财有力。"
                End If

            End If
            ' 未 month. 未 is in the earth group, and the 劫财 branch remark needs 丑 plus 未 to reach
            ' 2.
            If monthBranch = "未" Then
                ' Worked trace: stems with 正印 and 劫财, and branches 未 (month), 子, 申 and 辰. Fire is
                ' 0 + 0 = 0, so 正印 gets its no-root sentence ending "不太旺". 劫财 gets its
                ' unconditional sentence. The branch list hides fire and earth remarks. It appends
                ' the 子 and 申 remarks if the water and metal gods are absent from the stems.
                BaZiPatternDeterminer.YearLabel += "戊日干生未月，处衰地，得火之余气而旺。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在未月临木库，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    ' In the 未 month 伤官 and 食神 use different root wording, one "不得令但进气" and the
                    ' other "得令". Both still read the shared metal sum.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在未月不得令但进气，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在未月得令，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    ' The month 未 is earth, not fire, so the fire sum can be 0 here. That is why
                    ' this block, unlike the 巳 and 午 blocks, keeps both root and no-root sentences
                    ' for 正印 and 偏印.
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，地支有强根而旺。"
                End If
                ' In the 未 month earth root is guaranteed by the month branch. 比肩 and 劫财 carry no
                ' root test and have no no-root entries.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' With no root test, this sentence is appended for every visible 比肩 in a 未
                    ' month.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在未月不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在未月得令，地支有强根而旺。"
                End If
                ' The 未 no-root list has no 比肩 or 劫财 entries, since earth root is guaranteed by
                ' the month.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在未月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在未月不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在未月不得令，且地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    ' The 食神 no-root sentence here ends "而不旺" rather than "无力", so the wording for
                    ' a rootless 食神 in this month is milder than for 伤官 above it.
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在未月得令，因地支无强根而不旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在未月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在未月不得令，且地支无强根，偏财无力。"
                End If

                ' Example: month 未 with branches 子, 申 and 辰 gives fire 0 + 0 = 0, so a visible 正印
                ' gets this sentence. A single 巳 or 午 would move it to the rooted "而旺" sentence.
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在未月临火之余气，但地支无强根，正印不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在未月临火之余气，但地支无强根，偏印不太旺。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，在未月不旺。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    ' In this month the wood, metal and water branch sentences do not name the
                    ' month, unlike most other blocks. They are still gated by the same stem pair
                    ' tests.
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' Fire branch remarks here end "有力". Either 午 or 巳 alone appends its sentence
                    ' if no 印 god is visible, and both can be appended in the same call.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，未月正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，未月偏印有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    ' 比肩 uses the plain flag in the 未 month, since 未 does not feed the 辰 or 戌
                    ' counts.
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，未月比肩有力。"
                End If
                ' 未 month. This uses the same two-branch sum as the 丑 block, 丑 (2) plus 未 (8). The
                ' month 未 gives 1, so one more 丑 or 未 is needed before 劫财 is reported.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) >= 2) Then
                    ' Example: month 未 plus a 丑 year branch gives 1 + 1 = 2, and the remark is
                    ' appended. Month 未 with 子, 申 and 辰 gives 0 + 1 = 1, and it is skipped.
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，未月劫财有力。"
                End If

            End If
            ' 申 month. 申 is in the metal group, so 伤官/食神 are unconditional, and the 申 branch
            ' remark needs a second 申.
            If monthBranch = "申" Then
                ' Worked trace: stems with 食神 and 偏财, and branches 申 (month), 子, 寅 and 午. 食神 gets
                ' its unconditional sentence. Water is 1 + 0 = 1, so 偏财 gets the rooted "而旺"
                ' sentence. The branch list hides the metal and water remarks. It appends the 寅
                ' remark if no wood god is visible, and the 午 remark if no 印 god is visible.
                BaZiPatternDeterminer.YearLabel += "戊日干生申月，处病地，不得令，食神临旺地。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' In the 申 month the rooted 正官 and 七杀 sentences are identical apart from the
                    ' name, and both end "也不旺".
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根也不旺。"
                End If
                ' The month 申 guarantees metal root (9 and 10). 伤官 and 食神 are therefore
                ' unconditional and missing from the no-root block.
                If FourPillarsChart.TenGodInStems(3) Then
                    ' 伤官 and 食神 have identical literals here apart from the name. A chart with
                    ' both visible gets "得令而旺" twice.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' The rooted 正财 and 偏财 sentences differ here in season wording, 不得令 and 得令, so
                    ' editing one does not change the other.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在申月不得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在申月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令但不得势，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在申月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在申月得令，地支有强根也不旺。"
                End If
                ' The no-root list for 申 has no 伤官 or 食神 entries, since the month guarantees their
                ' metal root.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在申月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    ' The 偏财 no-root sentence in this month ends "有力", while the 正财 one above ends
                    ' "无力". With the same zero water sum, the two 财 gods get opposite verdicts.
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在申月得令，虽地支无强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在申月得令，但地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在申月不得令，地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在申月不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在申月得令，地支无强根，劫财无力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，申月正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，申月七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    ' 酉 is not the month here, so TenGodInBranches(3) decides. One 酉 anywhere
                    ' appends this sentence if neither metal god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，得令而旺。"
                End If
                ' 申 month. TwelveStageCounts(9) counts the month 申, so >= 2 asks for another 申.
                ' The 酉 remark above uses TenGodInBranches(3) directly, since 酉 is not the month
                ' here.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(9) >= 2 Then
                    ' Example: a 申 month plus a 申 day branch gives TwelveStageCounts(9) = 2, and
                    ' the sentence is appended. A 申 month alone gives 1, and nothing is added.
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' The 子 remark in the 申 month mentions combining with the month and ends "有力".
                    ' It uses the plain flag, since 子 is not the month.
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，与月令相合有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，申月偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，申月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，申月劫财无力。"
                End If

            End If
            ' 酉 month. It follows the same layout as 申, with the extra-branch test on the 酉 count
            ' (index 10).
            If monthBranch = "酉" Then
                ' The 酉 block mirrors the 申 block. Both metal gods are unconditional, and the
                ' metal branch list swaps the count test: 酉 needs TwelveStageCounts(10) >= 2, and
                ' 申 uses its flag.
                BaZiPatternDeterminer.YearLabel += "戊日干生酉月，处死地，不得令，伤官临旺地。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，地支有强根也不旺。"
                End If
                ' In the 酉 month, as for 申, metal root is always present. There is no root test
                ' for 伤官 and 食神 and no no-root twin.
                If FourPillarsChart.TenGodInStems(3) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(4) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' Example: month 酉 with a 亥 hour branch gives water 0 + 1 = 1, so a visible 正财
                    ' gets this rooted sentence. No 子 or 亥 sends it to the "无力" twin below.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在酉月不得令但得生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在酉月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，得令但不得势，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在酉月不得令，地支有强根也不旺。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在酉月得令，地支有强根也不旺。"
                End If
                ' The 酉 no-root list leaves out 伤官 and 食神.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，不得令，且地支无强根，七杀无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在酉月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    ' As in the 申 block, the no-root 偏财 sentence ends "有力" and the no-root 正财
                    ' sentence ends "无力". The root test alone does not fix the verdict.
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在酉月得令，虽地支无强根，偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在酉月得令，但地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在酉月不得令，地支无强根，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在酉月不得令，地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在酉月得令，地支无强根，劫财无力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    ' In the 酉 month the 卯 remark says it is clashed by the month, while the 寅
                    ' remark below just calls it weak. Both are hidden when either wood god is
                    ' visible.
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，受月令冲克而无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，酉月七杀无力。"
                End If
                ' 酉 month. A second 酉 is required, because the month 酉 is already in
                ' TwelveStageCounts(10). The 申 remark below keeps the plain TenGodInBranches(4)
                ' test.
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TwelveStageCounts(10) >= 2 Then
                    ' Example: a 酉 month plus a 酉 year branch gives TwelveStageCounts(10) = 2, and
                    ' the sentence is appended. With only the month 酉 the count is 1, so no metal
                    ' branch remark comes from 酉.
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，酉月正财有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，酉月偏财有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，酉月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，酉月劫财无力。"
                End If

            End If
            ' 戌 month. 戌 is in the earth group, and the 比肩 branch remark needs 辰 plus 戌 to reach
            ' 2.
            If monthBranch = "戌" Then
                ' Worked trace: stems with 偏印 and 比肩, and branches 戌 (month), 午, 子 and 申. Fire is
                ' 0 + 1 = 1, so 偏印 gets the rooted "火库" sentence. 比肩 gets its unconditional
                ' sentence. The branch list hides fire and earth remarks. It appends the 子 remark
                ' if no 财 god is visible, and the 申 remark if no metal god is visible.
                BaZiPatternDeterminer.YearLabel += "戊日干生戌月，处墓地，不得令，比肩临旺地。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    ' In the 戌 month the rooted metal sentences differ in season wording, 得令 for
                    ' 伤官 and 不得令 for 食神. Both end "有力".
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在戌月得令，地支有强根，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在戌月不得令，地支有强根，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月不得令，地支有强根也不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月得令，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    ' 戌 does not feed the fire sum, so the "火库" wording appears in both the rooted
                    ' and the no-root 印 sentences. Only the ending changes, from "有力" to "无力".
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月临火库，地支有强根，正印有力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月临火库，地支有强根，偏印有力。"
                End If
                ' In the 戌 month earth root is always present. 比肩 and 劫财 are reported without a
                ' root test.
                If FourPillarsChart.TenGodInStems(9) Then
                    ' With no root test, this sentence is appended for every visible 比肩 in a 戌
                    ' month.
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在戌月不得令但有根，比肩帮身有力。"
                End If
                If FourPillarsChart.TenGodInStems(10) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在戌月不得令但有根，劫财帮身有力。"
                End If
                ' The 戌 no-root list leaves out 比肩 and 劫财.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在戌月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在戌月不得令，且地支无强根，七杀不旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    ' Example: month 戌 with branches 子, 午 and 寅 gives metal 0 + 0 = 0, so a
                    ' visible 伤官 gets this no-root sentence ending "无力".
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在戌月得令，地支无强根，伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在戌月不得令，且地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，在戌月不得令，且地支无强根，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，在戌月得令，地支无强根，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，在戌月临火库，地支无强根，正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，在戌月临火库，地支无强根，偏印无力。"
                End If

                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，天干不透，在戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，天干不透，在戌月无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，伤官有力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，食神有力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，天干不透，正财无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(6) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，天干不透，偏财无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    ' The 午 remark here mentions combining with the month and ends "有力", while the
                    ' 巳 remark below ends "无力". Both use plain flags, since neither 巳 nor 午 is the
                    ' month.
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，与月令化合有力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，戌月偏印无力。"
                End If
                ' 戌 month counterpart of the 辰 test. 辰 (5) plus 戌 (11) must reach 2, and the month
                ' 戌 supplies one of them.
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(11) >= 2) Then
                    ' Example: a 戌 month plus a 辰 day branch gives 1 + 1 = 2, and the remark is
                    ' appended. A 戌 month with 子, 午 and 申 gives 0 + 1 = 1, and it is skipped.
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，戌月比肩有力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' 劫财 uses the plain flag here, because the month 戌 does not feed the 丑 or 未
                    ' counts.
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，戌月劫财有力。"
                End If

            End If
            ' 亥 month. 亥 is in the water group, so the 财 root test always passes, and the 亥 branch
            ' remark needs a second 亥.
            If monthBranch = "亥" Then
                ' Worked trace: stems with 七杀 and 正财, and branches 亥 (month), 寅, 午 and 申. Wood is
                ' 1 + 0 = 1, so 七杀 gets its rooted sentence. 正财 gets "得令而旺", since the water test
                ' cannot fail. The branch list hides the wood and water remarks. It appends the 午
                ' remark if no 印 god is visible, and the 申 remark if no metal god is visible.
                BaZiPatternDeterminer.YearLabel += "戊日干生亥月，处绝地，不得令，偏财临旺地。"
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    ' The rooted 正官 sentence in the 亥 month matches the 子 block's in shape, with
                    ' the month name and stage changed. Keep the two in step when editing winter
                    ' wording.
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，虽在亥月处死地，但得月令之生，地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在亥月得令有力，且地支有强根而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月得令但不得力，不过地支有强根。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月不得令，虽地支有强根，寒金无力。"
                End If
                ' As in the 子 block, the month 亥 is in the water group. The 财 root test cannot
                ' fail here, and no no-root twin exists for 正财 or 偏财.
                If FourPillarsChart.TenGodInStems(5) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    ' In this block the 正财 and 偏财 rooted sentences are identical apart from the
                    ' name. A chart with both visible gets "得令而旺" twice.
                    BaZiPatternDeterminer.YearLabel += "天干正财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(6) And (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏财透出，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，虽地支有强根，冬火不旺。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在亥月不得令，地支有强根，冬土喜火。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) <> 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在亥月不得令，地支有强根，冬土喜火。"
                End If

                ' The no-root list for 亥 leaves out 正财 and 偏财, because their root test above
                ' cannot fail in this month.
                If FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正官透出，在亥月不得令，且地支无强根，正官无力。"
                End If
                If FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干七杀透出，在亥月得令，但地支无强根，七杀不太旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    ' Example: month 亥 with branches 子, 午 and 辰 gives metal 0 + 0 = 0, so a
                    ' visible 伤官 gets this no-root sentence and skips its rooted twin above.
                    BaZiPatternDeterminer.YearLabel += "天干伤官透出，在亥月得令但不得力，且地支无强根。"
                End If
                If FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干食神透出，在亥月不得令，地支无强根，食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干正印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(8) And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干偏印透出，不得令，且地支无强根，冬火微弱。"
                End If
                If FourPillarsChart.TenGodInStems(9) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干比肩透出帮身，在亥月不得令，且地支无强根，比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0) Then
                    BaZiPatternDeterminer.YearLabel += "天干劫财透出帮身，在亥月不得令，且地支无强根，劫财无力。"
                End If

                ' The 亥 block's branch-only list has the same shape as the 子 block's, except that
                ' the extra-branch test sits on 亥 rather than 子.
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(1) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支卯木正官，亥月得生。"
                End If
                If FourPillarsChart.TenGodInStems(1) = False And FourPillarsChart.TenGodInStems(2) = False And FourPillarsChart.TenGodInBranches(2) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支寅木七杀，虽天干不透，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(3) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支酉金伤官，天干不透，亥月伤官无力。"
                End If
                If FourPillarsChart.TenGodInStems(3) = False And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInBranches(4) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支申金食神，天干不透，亥月食神无力。"
                End If
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TenGodInBranches(5) = True Then
                    ' 子 is not the month here, so TenGodInBranches(5) is read directly. One 子
                    ' anywhere appends this sentence if neither 财 god is visible.
                    BaZiPatternDeterminer.YearLabel += "地支子水正财，得令而旺。"
                End If
                ' 亥 month. TwelveStageCounts(12) includes the month 亥, so >= 2 asks for another 亥.
                ' This mirrors the 子 block: there the 亥 remark uses the flag and the 子 remark uses
                ' the count, and here it is the other way round.
                If FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And FourPillarsChart.TwelveStageCounts(12) >= 2 Then
                    ' Example: a 亥 month plus a 亥 hour branch gives TwelveStageCounts(12) = 2, and
                    ' the sentence is appended. A 亥 month alone gives 1, and nothing is added.
                    BaZiPatternDeterminer.YearLabel += "地支亥水偏财，得令而旺。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(7) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支午火正印，天干不透，亥月正印无力。"
                End If
                If FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False And FourPillarsChart.TenGodInBranches(8) = True Then
                    ' The 巳 remark in the 亥 month says it is clashed by the month, while the 午
                    ' remark above just calls it weak. Both are hidden when either 印 god is
                    ' visible.
                    BaZiPatternDeterminer.YearLabel += "地支巳火偏印，天干不透，受月令冲克，亥月偏印无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(9) = True Then
                    BaZiPatternDeterminer.YearLabel += "地支有比肩，天干不透，亥月比肩无力。"
                End If
                If FourPillarsChart.TenGodInStems(9) = False And FourPillarsChart.TenGodInStems(10) = False And FourPillarsChart.TenGodInBranches(10) = True Then
                    ' This is the last possible append. After the 亥 block the method returns
                    ' without touching YearLabel further, so for a 亥 month the final sentence,
                    ' when present, is a branch-only remark or the last stem remark that fired.
                    BaZiPatternDeterminer.YearLabel += "地支有劫财，天干不透，亥月劫财无力。"
                End If

            End If

        End If


    End Sub

End Module
