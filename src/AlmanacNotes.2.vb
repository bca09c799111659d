' Builds the seasonal notes for a chart whose stem at PillarNames(5) is 丙 or 丁, choosing the note
' by the branch at PillarNames(4). BuildSeasonalAnalysis reads shared state from BaziChart,
' BaZiPatternDeterminer and StemBranchRules, and writes to AnalysisText, to
' BaZiPatternDeterminer.TimeLabel and to the SpareFlag fields of FourPillarsChart. Each of the 24
' blocks tests a different stem–branch pair, so one call runs at most one block, and any other
' stem leaves all three outputs unchanged. Inside a block, the choice depends on PillarIndex and
' on sums of ElementTally fields. These are read as they stand, so they need current values before
' this runs.
Partial Module AlmanacNotes
    ''' <summary>
    ''' Changes state only by appending strings and setting flags to True. Nothing here clears a
    ''' flag or resets AnalysisText or TimeLabel, so calling it twice on the same chart doubles the
    ''' text, and flags left True from an earlier chart stay True unless something else resets them.
    ''' </summary>
    Public Sub BuildSeasonalAnalysis()
        ' Pairs the stem at index 5 with the branch at index 4. No block changes PillarNames, so
        ' the pair stays fixed for the whole call and no two blocks can both match.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "寅" Then
            ' Appended before the gate, so this line is added even when the score is out of range
            ' or HasChosenFavouredGods is True.
            AnalysisText += "丙火生于寅月(壬庚)：壬水为用，庚金发水之源为佐。"
            ' Every block repeats this gate: PillarIndex from -20 to 20 inclusive and
            ' HasChosenFavouredGods False. Outside it only the classic line reaches AnalysisText, with no
            ' flags and no TimeLabel text. VB's And evaluates all three operands, not stopping at
            ' the first False. Changing the range means editing all 24 copies.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' These are four separate If statements, not an ElseIf chain. They still select
                ' exactly one case, because the sum of ElementTally23 and ElementTally22 falls
                ' into only one of four bands: 4 or more; exactly 3 with a negative index; exactly
                ' 3 with an index of zero or more; or below 3. For example, a sum of 3 with
                ' PillarIndex -2 takes the second case, and the same sum with PillarIndex 0 takes
                ' the third.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "命局水多，取土为用神。"
                End If
                ' Here the sign of PillarIndex matters only when the sum is exactly 3. A sum of 4
                ' or more ignores the index entirely.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 3 And BaZiPatternDeterminer.PillarIndex < 0 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel += "官杀太旺，取印化杀生身，比劫帮身。"
                End If
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 3 And BaZiPatternDeterminer.PillarIndex >= 0 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "官杀多，取食伤为用神，财为喜神。"
                End If
                ' A sum of zero, as when neither tally counts anything, lands in this case and
                ' sets flags 13, 14, 21 and 22.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "丙火是太阳之火，喜壬水为用，金发水源为喜神。"
                End If
            End If
        End If
        ' Uses the same tally sum as the 寅 block, but its threshold is 3 rather than 4, and it
        ' uses a single ElseIf chain, so the first matching branch wins.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText += "丙火生于卯月(壬己)：专用壬水，水多用戊制之，身弱用印化之，无壬用己。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Splits on the sign of PillarIndex only when the sum reaches 3, with zero going
                ' to the second branch. For example, a sum of 5 with PillarIndex 0 sets flags 15
                ' and 16; the same sum with PillarIndex 1 sets flags 19 and 20.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 And BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "命局水多，取土为用神。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 And BaZiPatternDeterminer.PillarIndex <= 0 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "命局水多，取印化杀为用神。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "丙火是太阳之火，喜壬水为用，金发水源为喜神。"
                End If
            End If
        End If
        ' Switches to a different tally pair, ElementTally29 plus ElementTally27, with a threshold
        ' of 4.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText += "丙火生于辰月(壬甲)：专用壬水，土重以甲为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' The first two branches set the same four flags and differ only in the label. In
                ' flag terms, either a sum of 4 or more or a negative index raises 13 through 16.
                ' For example, a sum of 2 with PillarIndex 3 falls to the last branch and raises
                ' only 13 and 14.
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "命局土多，取木为用神，水为喜神。"
                ElseIf (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) < 4 And BaZiPatternDeterminer.PillarIndex < 0 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月丙火，取木为用神，水为喜神。"
                ElseIf (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) < 4 And BaZiPatternDeterminer.PillarIndex >= 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月丙火，取水为用神。"
                End If
            End If
        End If
        ' Ignores the tallies and splits on PillarIndex alone. Within the gate, both branches
        ' always raise 13 and 14; the split decides whether 21 and 22 or 15 and 16 join them.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText += "丙火生于巳月(壬庚癸)：壬水为用，以庚为佐，忌戊制壬，无壬用癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' The cut is at -5, and -5 itself goes to the second branch. For example,
                ' PillarIndex -4 raises 21, 22, 13 and 14, while -5 raises 15, 16, 13 and 14.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月丙火，取水为用神，金发水源为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -5 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月丙火，取印为用神，水为喜神。"
                End If
            End If
        End If
        ' Same shape as the 巳 block, but the cut moves down to -10. So a PillarIndex of -7 takes
        ' the first branch here, while in the 巳 block it would take the second.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText += "丙火生于午月(壬庚)：壬庚以通根申宫为妙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -10 Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "午月丙火，取水为用神，金发水源为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -10 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "午月丙火，取印为用神，水为喜神。"
                End If
            End If
        End If
        ' Uses the same -10 cut as 午, but its second branch raises only 15 and 16, leaving 13 and
        ' 14 unset.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText += "丙火生于未月(壬庚)：壬水为用，以庚为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -10 Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "未月火土两旺，取水为用神，金发水源为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -10 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "未月丙火，取印为用神。"
                End If
            End If
        End If
        ' Uses the ElementTally29 plus ElementTally27 sum with a threshold of 3, and never reads
        ' PillarIndex beyond the gate. Both branches raise 13 and 14, and a sum of 3 or more adds
        ' 15 and 16.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText += "丙火生于申月(壬戊)：壬水通根申宫，壬多必取戊制。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "申月丙火，喜壬水调侯为用，柱中土多，喜木疏土。"
                ElseIf (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "申月丙火，喜壬水调侯为用，有壬水辅阳，方能得贵。"
                End If
            End If
        End If
        ' Applies exactly the flag logic of the 申 block. Only the two label strings and the
        ' classic line differ, so a change to one block's rule usually needs matching in the
        ' other.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText += "丙火生于酉月(壬癸)：四柱多丙，一壬高透为奇，无壬用癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月丙火，喜壬水调侯为用，柱中土多，喜木疏土。"
                ElseIf (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月丙火，喜壬水调侯为用，有壬水辅阳，方能得贵。"
                End If
            End If
        End If
        ' Goes back to the ElementTally23 plus ElementTally22 sum. The ElseIf order means the
        ' tally test is decided first: a sum of 3 or more raises only 15 and 16, whatever the
        ' index.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText += "丙火生于戌月(甲壬)：忌土晦光，先取甲疏土，次用壬水。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月丙火，柱中水多，喜木泄水疏土。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) < 3 And BaZiPatternDeterminer.PillarIndex > 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月丙火，喜水调侯，喜金发水源。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) < 3 And BaZiPatternDeterminer.PillarIndex <= 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月丙火，喜水调侯，喜木疏土。"
                End If
            End If
        End If
        ' Tests two different tally sums in order, then falls back to the sign of PillarIndex.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText += "丙火生于亥月(甲戊壬庚)：月垣壬水秉令，水旺用甲木化之，身杀两旺，用戊制之，火旺用壬，水旺用甲。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Order decides ties: if both the 23+22 sum and the 25+28 sum reach 3, only this
                ' first branch runs, raising 15 and 16 and appending its label. The 25+28 branch
                ' is skipped.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "柱中水多，喜木泄水。"
                ElseIf (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "柱中火多，喜水为用神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月丙火，以水木为喜用。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月丙火，以金水为喜用。"
                End If
            End If
        End If
        ' Mirrors the 亥 block branch for branch, with the same tests in the same order. The only
        ' flag difference is in the zero-or-negative index case.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText += "丙火生于子月(壬戊己)：气进二阳，丙火弱中复强，用壬水，水多用戊，无戊用己。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "柱中水多，喜木泄水。"
                ElseIf (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "柱中火多，喜水为用神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "子月丙火，以壬水为用神，土为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月丙火，以金水为喜用。"
                End If
            End If
        End If
        ' Unlike 亥 and 子, it has no ElementTally23 plus ElementTally22 test. A 25+28 sum of 3 or
        ' more wins first, raising only 13 and 14; otherwise the sign of PillarIndex decides.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText += "丙火生于丑月(壬甲)：喜壬为用，土多不可少甲。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel += "柱中火多，喜水为用神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月丙火，以壬水为用神，木为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月丙火，以金水为喜用。"
                End If
            End If
        End If
        ' Each 丁 block uses one shape: an index above a per-month cut raises 13, 14, 21 and 22,
        ' and anything else raises 21, 22, 15 and 16. So 21 and 22 are raised whenever the gate
        ' passes. None of the 丁 blocks reads any ElementTally field.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "寅" Then
            AnalysisText += "丁火生于寅月(甲庚)：用庚金劈甲引丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' The cut here is 5. For example, PillarIndex 6 takes the first branch, while 5 or
                ' -20 take the second.
                If BaZiPatternDeterminer.PillarIndex > 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Uses the same cut of 5 and the same flags as the 寅 block. Only the month character in
        ' the strings differs.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText += "丁火生于卯月(庚甲)：以庚去乙，以甲引丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Uses the same cut of 5 again. The classic line mentions further cases, but the flag
        ' choice still depends on PillarIndex alone.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText += "丁火生于辰月(甲庚)：用甲木引丁、制土，次看庚金，木盛用庚，水盛用戊。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' The cut is 0, so a PillarIndex of exactly 0 takes the second branch and raises 15 and 16
        ' rather than 13 and 14.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText += "丁火生于巳月(甲庚)：取甲引丁，甲多又取庚为先。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 0 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' The cut drops to -5, so only indexes from -20 to -5 take the second branch.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText += "丁火生于午月(壬癸庚)：火多以庚壬两透为贵，无壬用癸，为独杀当权。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "午月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "午月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Returns to a cut of 5, the same as 寅, 卯 and 辰.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText += "丁火生于未月(甲庚壬)：以甲木化壬引丁为用，用甲不能无庚，取庚为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > 5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "未月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= 5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "未月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Uses a cut of -5. Its classic line matches the 酉 block's except for the month character,
        ' and its flag logic is the same.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText += "丁火生于申月(甲庚丙戊)：取庚劈甲，无甲用乙，用丙暖金晒甲，无庚甲而用乙者，见丙为枯草引灯。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "申月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "申月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Same cut and flags as the 申 block. For example, PillarIndex -5 raises 21, 22, 15 and 16
        ' here exactly as it does there.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText += "丁火生于酉月(甲庚丙戊)：取庚劈甲，无甲用乙，用丙暖金晒甲，无庚甲而用乙者，见丙为枯草引灯。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Also uses a cut of -5, so 午, 申, 酉 and 戌 all share the same split. A change to that cut
        ' must be repeated in each of them.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText += "丁火生于戌月(甲庚戊)：甲为主，庚为佐。一派戊土无甲，为伤官伤尽。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -5 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' The cut is -8, the lowest among the 丁 blocks. For example, PillarIndex -7 takes the
        ' first branch, while -8 takes the second.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText += "丁火生于亥月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -8 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -8 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' Identical to the 亥 block apart from the month character, with the same -8 cut and the
        ' same flags.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText += "丁火生于子月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -8 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -8 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "子月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
        ' This is the last block. It also uses the -8 cut, so 亥, 子 and 丑 must be kept in step if
        ' that cut changes.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText += "丁火生于丑月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -8 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月丁火，取水为用神，金为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex <= -8 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月丁火，取木为用神，庚金劈木为喜神。"
                End If
            End If
        End If
    End Sub
End Module
