Partial Module AlmanacNotes
    ''' <summary>
    ''' Appends the classic month advice for a 戊 or 己 day stem to AnalysisText. Only when
    ''' PillarIndex lies within -20..20 and HasChosenFavouredGods is False does it also set SpareFlag13..22
    ''' and append a recommendation to TimeLabel. Any other day stem leaves all state unchanged. The
    ''' method only appends text and only sets flags to True, so a second call on the same chart
    ''' appends the text again, and flags that were True before the call stay True.
    ''' </summary>
    Public Sub ApplyEarthStemSeasonRules()
        ' Index 5 holds the day stem and index 4 the month branch, as the advice text reads.
        ' PillarNames needs at least six elements. A Nothing entry compares unequal to the stem
        ' under VB string equality, so that block is skipped. The blocks are separate Ifs, but
        ' each tests a distinct stem and branch pair, so at most one block runs per call.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "寅" Then
            ' The advice text is appended before the range check, so it is added even when
            ' PillarIndex is outside -20..20 or HasChosenFavouredGods is True.
            AnalysisText = AnalysisText & "戊土生于寅月(丙甲癸)：无丙照暖，戊土不生，无甲疏劈，戊土不灵，无癸滋润，万物不长，先丙次甲次癸。"
            ' Both bounds are inclusive: -20 and 20 qualify, but 21 or -21 add only the advice
            ' text. When HasChosenFavouredGods is True, no flag or TimeLabel text is produced for any
            ' month.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' The branches whose labels say 柱中木多 are exactly those where ElementTally23 +
                ' ElementTally22 is 3 or more. For example, tallies of 2 and 1 sum to 3 and take
                ' this branch when PillarIndex > 0. The four branches cover every sign and tally
                ' combination, so exactly one runs.
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' Across every block, the flags pair up with the elements named in the label
                    ' beside them: 13/14 with wood, 15/16 with fire (or 印), 17/18 with earth,
                    ' 19/20 with metal and 21/22 with water. Keep each pair together when changing
                    ' a branch.
                    FourPillarsChart.SpareFlag19 = True
                    ' Every assignment in this method sets both members of a pair, never one
                    ' alone. So after a call, SpareFlag19 and SpareFlag20 are either both newly
                    ' True or both left as they were.
                    FourPillarsChart.SpareFlag20 = True
                    ' The water pair 21/22 is raised in both positive-side branches of this block.
                    ' Any PillarIndex from 1 to 20 therefore leaves SpareFlag21 and SpareFlag22
                    ' True, whatever the tally sum is.
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' TimeLabel is appended to, not replaced, and each label ends in 。 with no
                    ' other separator. The flags do not record which element is 用神 and which is
                    ' 喜神; only the label text does.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月戊土，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    ' This branch is reached for PillarIndex 1..20 with a tally sum below 3. For
                    ' example, PillarIndex 6 with ElementTally23 = 1 and ElementTally22 = 1 sums
                    ' to 2. That fails the first test and lands here, giving the wood and water
                    ' flags.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    ' The two positive-side branches differ only in the second pair they raise:
                    ' metal (19/20) when the tally sum is 3 or more, wood (13/14) when it is
                    ' lower.
                    FourPillarsChart.SpareFlag22 = True
                    ' In every month, the phrase 柱中木多 appears in a label only on branches that
                    ' required a tally sum of 3 or more. The label text alone therefore shows
                    ' which side of the tally test was taken.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' The 印 branch sets only the 15/16 pair, with no second element.
                    FourPillarsChart.SpareFlag15 = True
                    ' With PillarIndex from -20 to 0 and a tally sum of 3 or more, only two flags
                    ' are raised. For example, PillarIndex -3 with tallies 2 and 2 (sum 4) reaches
                    ' this branch and leaves every flag outside 15/16 as it was.
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月戊土，柱中木多，取印为用神。"
                Else
                    ' Reached when PillarIndex <= 0 and the tally sum is below 3.
                    FourPillarsChart.SpareFlag15 = True
                    ' Fire flags 15/16 are set in both non-positive branches, so any PillarIndex
                    ' from -20 to 0 leaves them True. PillarIndex 0 counts as non-positive. With
                    ' tallies 0 and 2 it skips both > 0 branches, fails the sum test and arrives
                    ' here.
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    ' The label pairs 火 with 木, matching the 15/16 and 13/14 flags just set. It is
                    ' the only TimeLabel suffix this block produces when PillarIndex is not
                    ' positive and the tally sum is below 3.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The 卯, 辰, 巳, 午, 未 and 戌 blocks for 戊 use the same thresholds (0 and a tally sum of 3)
        ' and the same flags as the 寅 block; only the advice and label wording differ. A threshold
        ' change here must be repeated in each of them to keep them in step.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "卯" Then
            ' For a 戊 or 己 stem, each of the twelve branch names tested in this method matches
            ' exactly one block. A call therefore appends exactly one advice sentence to
            ' AnalysisText. A branch name outside those twelve appends nothing and raises no flag.
            AnalysisText = AnalysisText & "戊土生于卯月(丙甲癸)：无丙照暖，戊土不生，无甲疏劈，戊土不灵，无癸滋润，万物不长，先丙次甲次癸。"
            ' VB And does not short-circuit, so all three comparisons run even when the first is
            ' False. For example, PillarIndex 25 fails the <= 20 test, so this month adds only the
            ' advice sentence above. PillarIndex 20 with HasChosenFavouredGods False passes.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月戊土，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The two PillarNames lookups are repeated in every block, and And evaluates both of them
        ' each time. This method never assigns PillarNames, so every block compares against the
        ' same two values.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText = AnalysisText & "戊土生于辰月(甲癸丙)：戊土司令，先用甲疏，次丙次癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' The branch choice reads only PillarIndex and the two tallies, never the advice
                ' string just appended. So 辰 gives the same flags as 寅, even though its advice
                ' ranks 甲 first.
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月戊土，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' For 戊, 巳 uses the full four-way split. The 己 巳 block below instead splits at 4 and skips
        ' the tallies on its positive side. For example, PillarIndex 3 with a tally sum of 1 gives
        ' wood and water here, but fire and earth for 己.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText = AnalysisText & "戊土生于巳月(甲癸丙)：戊土建禄，先用甲疏劈，次取丙癸。"
            ' A PillarIndex of exactly -20 or 20 passes this range check in every block. The check
            ' is repeated in all twenty-four blocks, so changing the range means editing each
            ' copy.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' Wording differs from the other months (临建禄), but the flags match the 寅
                    ' block.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月戊土临建禄，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月戊土临建禄，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    ' This 印 label drops 临建禄, which the two positive-side labels of this block
                    ' carry. Only the text differs; the flags match the other 印 branches.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' For 午 the advice names 壬 first, yet the decision is the 寅 four-way split unchanged. For
        ' example, PillarIndex 12 with tallies 2 and 2 gives the water-and-metal flags 19 to 22.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText = AnalysisText & "戊土生于午月(壬甲丙)：调侯为急，先用壬水，次取甲木，丙火配用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' Wording here adds 临羊刃, while the Else branch below omits it; the flags are
                    ' unaffected.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月戊土临羊刃，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月戊土临羊刃，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月戊土临羊刃，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' 未 follows the 寅 split. For example, PillarIndex 0 with a tally sum of 5 takes the 印
        ' branch, because 0 fails both > 0 tests.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText = AnalysisText & "戊土生于未月(癸丙甲 )：调侯为急，癸不可缺，丙火配用，土重不能无甲。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月戊土，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' PillarIndex 7 with a tally sum of 4 sets 19 to 22 under 未. Under 申 the same values set
        ' 13, 14, 21 and 22, because this block reads the tallies only once PillarIndex is 0 or
        ' below.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "申" Then
            ' For 申 and 酉, the positive side does not test the tallies, so any PillarIndex from 1
            ' to 20 gives wood and water.
            AnalysisText = AnalysisText & "戊土生于申月(丙癸甲)：寒气渐增，先用丙火，水多用甲泄之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' There is no water-and-metal outcome for 申 or 酉 with a 戊 day stem.
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' Once the > 0 test has failed, PillarIndex is already at most 0. The <= 0
                    ' half of the ElseIf above therefore always holds, and the tally sum alone
                    ' decides between this branch and the Else.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月戊土，柱中木多，取印为用神。"
                Else
                    ' For example, PillarIndex -6 with tallies 1 and 0 (sum 1) ends here and
                    ' raises the fire and wood pairs.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The 酉 advice is shorter than 申's, but the two blocks set flags identically in every
        ' case. A change to one decision should be mirrored in the other to keep them in step.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText = AnalysisText & "戊土生于酉月(丙癸)：赖丙照暖，喜水滋润。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' With PillarIndex 0 and a tally sum of exactly 3, this 印 branch runs. A sum
                    ' of 2 goes to the Else instead.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' 戌 returns to the four-way split of 寅. Among the 戊 months from 寅 to 戌, only 申 and 酉 skip
        ' the tallies on the positive side.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText = AnalysisText & "戊土生于戌月(甲丙癸)：戊土当权，先用甲木，次取丙火，见金，先用癸水，后取丙火。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月戊土，柱中木多，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月戊土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月戊土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' 亥, 子 and 丑 are the only 戊 months that never read ElementTally22 or ElementTally23. A
        ' chart in one of these months gets the same flags whatever the tallies hold.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText = AnalysisText & "戊土生于亥月(甲丙)：非甲不灵，非丙不暖。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 亥, 子 and 丑 ignore the tallies and split on PillarIndex alone at 8 and -2. For
                ' example, 9 gives water and metal, 8 or -1 gives water and wood, and -2 gives
                ' fire and wood.
                If BaZiPatternDeterminer.PillarIndex > 8 Then
                    ' PillarIndex 9 to 20, twelve values, reaches this branch. Its label omits
                    ' 柱中木多 because no tally test guards it.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月戊土，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 8 And BaZiPatternDeterminer.PillarIndex > -2 Then
                    ' The middle band covers -1 to 8, ten values. PillarIndex 0 falls inside it,
                    ' so here 0 gives water and wood rather than the 印 or fire outcome it gives in
                    ' the 寅 to 戌 blocks.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月戊土，取水为用神，木为喜神。"
                Else
                    ' PillarIndex -20 through -2, nineteen values, reaches this branch. It is the
                    ' only fire outcome in the 亥, 子 and 丑 blocks, since they have no 印 branch.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The 子 and 丑 advice sentences are identical, so AnalysisText alone does not show which
        ' month matched. When the range check passes, the TimeLabel suffix does show it, because
        ' it begins with the month character.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText = AnalysisText & "戊土生于子月(丙甲)：丙火为主，甲木为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same thresholds and flags as the 亥 block.
                If BaZiPatternDeterminer.PillarIndex > 8 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月戊土，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 8 And BaZiPatternDeterminer.PillarIndex > -2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月戊土，取水为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText = AnalysisText & "戊土生于丑月(丙甲)：丙火为主，甲木为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same thresholds and flags as the 亥 block.
                If BaZiPatternDeterminer.PillarIndex > 8 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月戊土，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 8 And BaZiPatternDeterminer.PillarIndex > -2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月戊土，取水为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月戊土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The 寅 and 卯 blocks for 己 use the 0 threshold and tally test of the 戊 blocks. However,
        ' their Else branch sets 17/18 (earth) instead of 13/14 (wood), matching the 土为喜神 label.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "寅" Then
            ' The 己 blocks are tested after all twelve 戊 blocks. The stem tests are exclusive, so
            ' the order between stems does not affect the result.
            AnalysisText = AnalysisText & "己土生于寅月(丙甲庚)：取丙解寒，忌见壬水，如水多，须以戊土为佐，土多用甲，甲多用庚。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' The flags are the same as for 戊 in this case, yet the label names metal as
                    ' 用神 and water as 喜神, the reverse of the 戊 wording.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' Order inside the label is the only place the 用神 choice is recorded.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月己土，柱中木多，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月己土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    ' Every 己 印 branch needs a tally sum of 3 or more. Which PillarIndex values
                    ' qualify depends on the block's split point: 0 for 寅, 卯 and 辰, and 4 for 巳,
                    ' 午, 未 and 戌.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月己土，柱中木多，取印为用神。"
                Else
                    ' No 戊 block sets SpareFlag17 or SpareFlag18. In this method they are raised
                    ' only by 己 branches whose label reads 土为喜神. For example, PillarIndex -4 with
                    ' tallies 1 and 1 reaches here and sets 15 to 18.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' 卯 for 己 mirrors 寅 for 己 in every branch, including the earth pair in the Else. Only the
        ' month character and the advice text differ.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText = AnalysisText & "己土生于卯月(甲癸丙)：用甲忌与己土合化，次用癸水润之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月己土，柱中木多，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月己土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月己土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' 辰 keeps the 0 threshold. PillarIndex 1 with a tally sum of 3 therefore gives metal and
        ' water here, while under 未 or 戌 for 己 the same values give the 印 branch.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText = AnalysisText & "己土生于辰月(癸丙甲)：先丙后癸，土暖而润，随用甲疏。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月己土，柱中木多，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月己土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月己土，柱中木多，取印为用神。"
                Else
                    ' Unlike 寅 and 卯, the 辰 Else branch sets 13/14 (wood) with fire, in line with
                    ' the 木为喜神 label.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月己土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' Worked cases for 巳: PillarIndex 5 gives metal and water whatever the tallies.
        ' PillarIndex 4 with a tally sum of 3 gives 印, and 4 with a sum of 2 gives fire and earth.
        ' This block never sets the wood pair.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText = AnalysisText & "己土生于巳月(癸丙)：调候不能无癸，土润不能无丙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 巳 and 午 split at 4 instead of 0. Above 4 the tallies are not consulted, so any
                ' PillarIndex from 5 to 20 gives metal and water.
                If BaZiPatternDeterminer.PillarIndex > 4 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' The label names 金 as 用神 and water as 喜神. Unlike the 寅 to 辰 labels for 己, it
                    ' lacks 柱中木多, since this branch does not test the tallies.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月己土临羊刃，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月己土临羊刃，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText = AnalysisText & "己土生于午月(癸丙)：调候不能无癸，土润不能无丙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same thresholds and flags as the 巳 block; only the label says 临建禄.
                If BaZiPatternDeterminer.PillarIndex > 4 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月己土临建禄，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月己土临建禄，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' The 未 advice repeats the 巳 and 午 wording apart from the month character and a space
        ' before the closing parenthesis. The flag logic differs, though: 未 has a wood-and-water
        ' outcome, which 巳 and 午 lack.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText = AnalysisText & "己土生于未月(癸丙 )：调候不能无癸，土润不能无丙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 未 and 戌 keep the four-way split of the 戊 blocks, but with the sign boundary
                ' moved from 0 to 4. For example, PillarIndex 3 with a tally sum of 3 takes the 印
                ' branch, not water and metal.
                If BaZiPatternDeterminer.PillarIndex > 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月己土，柱中木多，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    ' PillarIndex 5 with tallies 1 and 0 reaches here. Under 巳 or 午 the same
                    ' values give metal and water, because those blocks do not read the tallies
                    ' above 4.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月己土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月己土，柱中木多，取印为用神。"
                Else
                    ' PillarIndex 4 with a tally sum of 2 lands here, because 4 is not above 4.
                    ' This Else raises wood with fire, like the 辰 block for 己 and unlike the earth
                    ' pair used by 寅, 卯, 巳 and 午.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月己土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' 申 and 酉 for 己 are the only blocks whose upper branch raises just the water pair. For
        ' example, PillarIndex 0 and PillarIndex 20 both set SpareFlag21 and SpareFlag22 alone.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText = AnalysisText & "己土生于申月(丙癸)：丙火温土，癸水润土，七月庚金司权，丙能制金，癸以泄金。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 申 and 酉 split at -5 and never consult the tallies. For example, -4 gives water
                ' alone, and -5 gives fire with earth.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    ' Only the water pair is set; the label leaves metal or wood to judgement, so
                    ' neither of their flags is raised.
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月己土，取水为用神，金或木酌用。"
                Else
                    ' PillarIndex -5 to -20, sixteen values, reaches this fire-and-earth branch.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' The 酉 block repeats 申 in both branches. Beyond the month character, only the advice text
        ' differs.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText = AnalysisText & "己土生于酉月(丙癸)：丙火温土，癸水润土，取辛辅癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same threshold and flags as the 申 block.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月己土，取水为用神，金或木酌用。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' Worked cases for 戌: PillarIndex 10 with tallies 2 and 1 gives metal and water, and 10
        ' with a sum of 2 gives wood and water. PillarIndex 4 with a sum of 3 gives 印, and -20
        ' with a sum of 0 gives fire and wood.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText = AnalysisText & "己土生于戌月(甲丙癸)：九月土盛，宜甲木疏之，次用丙癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same four-way split at 4 as the 未 block, with identical flags.
                If BaZiPatternDeterminer.PillarIndex > 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月己土，柱中木多，取金为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月己土，取木为用神，水为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 4 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月己土，柱中木多，取印为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月己土，取火为用神，木为喜神。"
                End If
            End If
        End If
        ' The three winter months for 己 share one advice pattern, yet 亥 and 子 split at -5 while 丑
        ' splits at 0. For example, PillarIndex -3 gives wood under 亥 or 子 but fire under 丑.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText = AnalysisText & "己土生于亥月(丙甲戊)：三冬己土，非丙暖不生，初冬壬旺，取戊土制之，土多，取甲木疏之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 亥 and 子 split at -5 without the tallies. Above -5 only the wood pair is set,
                ' because the label leaves water to judgement.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月己土，取木为用神，水酌用。"
                Else
                    ' PillarIndex -20 to -5, sixteen values, reaches this branch.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' 子 differs from 亥 only in the month character and the advice wording (壬水太旺 versus 初冬壬旺).
        ' The flag logic is the same.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText = AnalysisText & "己土生于子月(丙甲戊)：三冬己土，非丙暖不生，壬水太旺，取戊土制之，土多，取甲木疏之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Same threshold and flags as the 亥 block.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月己土，取木为用神，水酌用。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月己土，取火为用神，土为喜神。"
                End If
            End If
        End If
        ' 丑 is the only 己 block where each branch sets a single pair, so it has no fire-and-earth
        ' or water outcome.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText = AnalysisText & "己土生于丑月(丙甲戊)：三冬己土，非丙暖不生，壬水太旺，取戊土制之，土多，取甲木疏之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' 丑 splits at 0, not -5, and ignores the tallies. For example, 1 gives wood alone,
                ' and 0 gives fire alone.
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    ' PillarIndex 1 to 20, twenty values, reaches this branch. Its label is the
                    ' only one in the method that leaves both metal and water to judgement.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月己土，取木为用神，金或水酌用。"
                Else
                    ' Only the fire pair is set. The label leaves wood or earth to judgement, so
                    ' neither 13/14 nor 17/18 is raised.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月己土，取火为用神，木或土酌用。"
                End If
            End If
        End If
    End Sub
End Module
