' Builds climate-adjustment (调侯) advice for a chart from shared state held in other modules.
' BuildAdvice reads the characters in BaziChart.PillarNames(5) and PillarNames(4), resets
' AnalysisText to a header, and appends the classical passage for the matching pair. When
' BaZiPatternDeterminer.PillarIndex and BaziChart.HasChosenFavouredGods allow, it picks one branch
' from tallies in StemBranchRules or from stem and stage data in FourPillarsChart. That branch
' sets pairs of FourPillarsChart.SpareFlagNN to True and appends a matching note to
' BaZiPatternDeterminer.TimeLabel. The method only reads the tallies, chart arrays and index, so
' they must be filled before it is called.
Partial Module AlmanacNotes
    Public PendingText As String
    Public BaseYear As Short
    ''' <summary>
    ''' Rebuilt by every BuildAdvice call: a header line followed by at most one month passage, with
    ''' no line break after the passage.
    ''' </summary>
    Public AnalysisText As String
    Public ImportantDaysText As String
    ''' <summary>
    ''' Runs 24 separate If blocks, one for each pairing of 甲 or 乙 in PillarNames(5) with each of
    ''' twelve characters in PillarNames(4). All 24 pairs differ, so at most one block matches per
    ''' call, and any other value leaves AnalysisText as the bare header. Flags are only ever set to
    ''' True here, and TimeLabel is only appended to. Whatever an earlier call left in them
    ''' therefore stays, unless other code clears it.
    ''' </summary>
    Public Sub BuildAdvice() '《穷通宝鉴》调候
        ' Plain assignment rather than concatenation, so a passage from an earlier call is
        ' dropped. vbCrLf puts the month passage on the line after the header.
        AnalysisText = "《穷通宝鉴》调侯用神参考：" & vbCrLf
        ' VB's And evaluates both operands, so PillarNames must have an element at index 5 for
        ' every block's test. Index 4 is read on every test as well.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "寅" Then
            ' The passage is added before the gate is checked, so AnalysisText names the month
            ' even when the gate fails and no flag or note changes.
            AnalysisText = AnalysisText & "甲木生于寅月(丙癸)：调和气候为要，丙火为主，癸水为佐。"
            ' The gate needs PillarIndex within -20..20 inclusive and HasChosenFavouredGods off. Outside
            ' it, for example with PillarIndex = 21, the block adds the classical text only.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Splits three ways on two sums. With ElementTally29+ElementTally27 = 3 and
                ' ElementTally24+ElementTally21 = 1, the first branch runs. With 1 and 3, the
                ' second runs. A value of exactly 2 in either sum fails both strict tests and
                ' falls to the Else, as does 3 with 3.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 < 2 Then
                    ' In every branch of this method the flags are set in fixed numbered pairs:
                    ' 13/14, 15/16, 17/18, 19/20 and 21/22. Within this method, setting one of a
                    ' pair always means the other is set too.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    ' Appended with no separator. Only one block can match a call, so notes from
                    ' different months of the same call never run together.
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局食伤旺，以印为用神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月寒气未除，以调侯为主，取火为用神，土为喜神制水。"
                Else
                    ' The Else sets 15/16 from the first branch together with 19/20 from the
                    ' second.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月寒气未除，取火除寒，取水生木。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText = AnalysisText & "甲木生于卯月(庚丙戊)：羊刃架杀，专用庚金，以戊己滋杀为佐，无庚用丙丁泄秀。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Swaps the roles of the sums. ElementTally23+ElementTally22 is tested high
                ' against ElementTally29+ElementTally27 low. Example: 3 and 0 takes the first
                ' branch, 1 and 3 takes the second, and both at 2 falls to the Else.
                If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 > 2 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局官杀多，以食伤制官杀为用神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火旺，取金水为用神。"
                Else
                    ' Catches every remaining mix, for example both sums at 2, or 23+22 = 3 with
                    ' 29+27 = 2. It is the only branch here that sets 21/22.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月木旺，取官杀为用神，土生金为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText = AnalysisText & "甲木生于辰月(庚丁壬)：用庚金必须丁火制之，为伤官制杀，无庚用壬。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Four outcomes. The first two use the same tests as the 卯 block. The third takes
                ' any leftover chart in which ElementTally23+ElementTally22 is not zero. Example:
                ' 23+22 = 2 and 29+27 = 2 fail both strict tests, but 2 is non-zero, so the third
                ' branch runs.
                If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 > 2 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局官杀多，以食伤制官杀为用神，以水生木为喜神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 < 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取金水为用神。"
                ElseIf StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <> 0 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月木旺，取官杀为用神，食伤制官杀为喜神。"
                Else
                    ' Reached only when ElementTally23+ElementTally22 is exactly 0 and neither
                    ' strict test held, which matches the premise of the note.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "柱无官杀或地支本气无官杀，取印为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText = AnalysisText & "甲木生于巳月(癸庚丁)：调和气候，癸水为主。原局气润，庚丁为用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' For whole-number sums the tests "2 or less" and "3 or more" leave no gap, so one
                ' branch always runs.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月火旺，取水为用神，金发水源为喜神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多济火，取金为用神，火为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText = AnalysisText & "甲木生于午月(癸庚丁)：木性虚焦，癸为主要，无癸用丁，亦宜运行北地。木盛先庚，庚盛先丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same split, flags and notes as the 巳 block. Only the passage and the
                ' month word in the notes differ.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月火旺，取水为用神，金发水源为喜神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多济火，取金为用神，火为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText = AnalysisText & "甲木生于未月(癸庚丁)：上半月用癸水，下半月用庚丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 2 Then
                    ' Only on the low side of ElementTally24+ElementTally21 does
                    ' ElementTally26+ElementTally30 matter. At 3 or more it sets 17/18 and the
                    ' note names 木. Otherwise it sets 13/14 and the note names 金. Example: 24+21 =
                    ' 1 with 26+30 = 3 sets 17/18 and 15/16.
                    If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then
                        FourPillarsChart.SpareFlag17 = True
                        FourPillarsChart.SpareFlag18 = True
                        FourPillarsChart.SpareFlag15 = True
                        FourPillarsChart.SpareFlag16 = True
                        BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月火土两旺，取水为用神，木为喜神。"
                    Else
                        FourPillarsChart.SpareFlag13 = True
                        FourPillarsChart.SpareFlag14 = True
                        FourPillarsChart.SpareFlag15 = True
                        FourPillarsChart.SpareFlag16 = True
                        BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月火土两旺，取水为用神，金发水源为喜神。"
                    End If
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    ' Reached when ElementTally24+ElementTally21 is 3 or more, whatever
                    ' ElementTally26+ElementTally30 holds.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多，取金为用神，火为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText = AnalysisText & "甲木生于申月(庚丁壬)：伤官制杀，无丁用壬，富而不贵。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' For whole-number sums one branch always runs. A sum of 2 or less sets only
                ' 19/20, and 3 or more sets only 15/16.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月金旺，取食伤制杀为用。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取印为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText = AnalysisText & "甲木生于酉月(庚丙丁)：用丁制煞，用丙调侯，丁丙并用为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Has the same thresholds and flags as the 申 block above.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月金旺，取食伤制杀为用。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取印为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText = AnalysisText & "甲木生于戌月(庚壬甲)：土旺者用甲木，木旺者用庚金，丁壬癸为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Tests run in order and the first match wins. A chart with
                ' ElementTally26+ElementTally30 = 3 and ElementTally29+ElementTally27 = 4 takes
                ' only the first branch. The two ElementTally24+ElementTally21 tests come last: 4
                ' or more, then exactly 0. Values from 1 to 3 reach the final Else.
                If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月土旺，取木为用神，水为喜神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    ' Reached only when ElementTally26+ElementTally30 is below 3.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取印为用神。"
                ElseIf StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局木多，取金为用神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 Then
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多，取木火为喜用神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 Then
                    ' Exactly zero selects 15/16 with 17/18. The final Else swaps 15/16 for 19/20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "取水木为喜用神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "取木火为喜用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText = AnalysisText & "甲木生于亥月(庚戊丁)：用庚金，取丁火制之，丙火调侯。水旺用戊。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same split on ElementTally29+ElementTally27 as the 申 block. Here the
                ' low side sets two pairs, 19/20 and 21/22, and the high side sets only 13/14.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "亥月水旺，取食伤生财为喜用。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取金为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText = AnalysisText & "甲木生于子月(丁丙庚)：木性生寒，丁先庚后，丙火为佐，支见巳寅，方为贵格。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same logic and flags as the 亥 block. Only the texts differ.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "子月水旺，取食伤生财为喜用。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取金为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText = AnalysisText & "甲木生于丑月(丁丙庚)：丁火必不可少，通根巳寅为佳，甲木为助，用庚劈甲引丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Both sides also set 17/18, so that pair is set whichever branch runs.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "丑月过寒，取食伤为用神，比劫为喜神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局火多，取金为用神，比劫为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "寅" Then
            AnalysisText = AnalysisText & "乙木生于寅月(丙癸)：取丙火解寒，取癸水滋润，不宜困丙。火多用癸。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Tests, flags and notes are the same as in the 甲寅 block. Only the passage
                ' differs.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 < 2 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局食伤旺，以印为用神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月寒气未除，以调侯为主，取火为用神，土为喜神制水。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寅月寒气未除，取火除寒，取水生木。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText = AnalysisText & "乙木生于卯月(丙癸)：以癸滋木，以丙泄秀，不宜见丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same three-way split and flags as the 寅 blocks, with different notes in
                ' the second and third branches.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 < 2 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局食伤旺，以印为用神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局取火为用神，土为喜神制水。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "卯月调侯为主，取火为用，取水生木。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText = AnalysisText & "乙木生于辰月(癸戊丙)：若支成水局，取戊制水。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' The first branch here also sets 13/14. The ElseIf parses as 29+27 < 2 And (24+21
                ' > 2 Or (TwelveStageCounts(9) <> 0 And TwelveStageCounts(1) <> 0)), because VB
                ' binds And tighter than Or. So with 29+27 = 1, it runs when 24+21 = 3, or when
                ' both stage counts are non-zero even if 24+21 = 0.
                If StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 2 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 < 2 Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局食伤旺，以印为用神，官杀为喜神。"
                ElseIf StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 < 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 2 Or
                    FourPillarsChart.TwelveStageCounts(9) <> 0 And
                    FourPillarsChart.TwelveStageCounts(1) <> 0) Then
                    ' Sets 19/20 and 21/22, as the second branch of the 寅 and 卯 blocks does.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局取火为用神，土为喜神制水。"
                Else
                    ' Example: 29+27 = 1, 24+21 = 1 and TwelveStageCounts(9) = 0 fail both earlier
                    ' tests and land here. So does any 29+27 of 2, and any 29+27 above 2 with
                    ' 24+21 of 2 or more.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "辰月调侯为主，取火为用，取水生木。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText = AnalysisText & "乙木生于巳月(癸)：月令丙火得禄，专用癸水，调侯为急。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same split, flags and notes as the 甲巳 block.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "巳月火旺，取水为用神，金发水源为喜神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多济火，取金为用神，火为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText = AnalysisText & "乙木生于午月(癸丙)：上半月专用癸水，下半月癸丙并用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Uses the same split, flags and notes as the 甲午 block.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <= 2 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "午月火旺，取水为用神，金发水源为喜神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局水多济火，取金为用神，火为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText = AnalysisText & "乙木生于未月(癸丙)：喜用癸水，润土滋木，柱多金水，先用丙火。夏月壬癸，切忌戊己杂乱。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' First match wins, so 3 or more in ElementTally24+ElementTally21 takes the first
                ' branch whatever ElementTally23+ElementTally22 holds. The second branch needs
                ' exactly 2 with ElementTally23+ElementTally22 of at least 2. A sum of 2 with 1,
                ' or any sum of 0 or 1, falls to the Else.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 3 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "柱中水多，取火为用神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 2 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 2 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "柱中金水多，取火为用神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "未月火土旺，取水为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText = AnalysisText & "乙木生于申月(丙癸己)：月垣庚金司令，取丙火制之，或癸水化之。不论用丙用癸，皆己土为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Treating the entries as Booleans, the ElseIf test, Not a Or (a And (b Or c)),
                ' reduces to Not a Or b Or c. That is exactly the negation of this test, so one
                ' branch always runs. 19/20 is set when entry 1 is set and entries 7 and 8 are
                ' both clear; otherwise 15/16 is set.
                If FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8) Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "庚金透出，取火为用神制金。"
                ElseIf Not FourPillarsChart.TenGodInStems(1) _
                    Or (FourPillarsChart.TenGodInStems(1) And _
                        (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8))) Then
                    ' Runs when TenGodInStems(1) is clear, or when it is set together with entry 7
                    ' or entry 8.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "申月金旺，取水化金为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText = AnalysisText & "乙木生于酉月(癸丙丁)：上半月癸先丙后，下半月丙先癸后，无癸用壬。支成金局，又宜用丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Because And binds tighter than Or, this reads (TenGodInStems(1) And Not (7) And
                ' Not (8)) Or (TwelveStageCounts(6) <> 0 And TwelveStageCounts(2) <> 0). The
                ' ElseIf negates only the first group. Whenever this test fails, that group is
                ' false and the ElseIf runs. Example: entry 1 clear but both stage counts non-zero
                ' still takes this branch.
                If (FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(7) And Not FourPillarsChart.TenGodInStems(8)) Or
                    FourPillarsChart.TwelveStageCounts(6) <> 0 And _
                    FourPillarsChart.TwelveStageCounts(2) <> 0 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "命局金旺，取火为用神制金。"
                ElseIf Not FourPillarsChart.TenGodInStems(1) Or
                    (FourPillarsChart.TenGodInStems(1) And _
                        (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8))) Then
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "酉月金旺，取水化金为用神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText = AnalysisText & "乙木生于戌月(癸辛)：以金发水之源，见甲，名藤罗系甲。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Thresholds sit one higher than in the 乙未 block. A sum of 4 or more comes first.
                ' Exactly 3 with ElementTally23+ElementTally22 of at least 1 comes second.
                ' Everything else, including 3 with 0, reaches the Else.
                If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "柱中水多，取火为用神，土为喜神。"
                ElseIf StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 3 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 1 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "柱中金水多，取火为用神。"
                Else
                    ' This Else is the only branch in the block that sets 13/14.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "戌月土旺，取水为用神，金发水源为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText = AnalysisText & "乙木生于亥月(丙戊)：乙木向阳，专取丙火。水多以戊为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Chooses on PillarIndex itself rather than on tallies. Inside the gate it lies in
                ' -20..20, so 5..20 sets 21/22 and -20..4 sets 17/18. 19/20 is set either way.
                ' Example: PillarIndex = 5 gives the 土 note, and 4 gives the 木 note.
                If BaZiPatternDeterminer.PillarIndex >= 5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，土为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex < 5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，木为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText = AnalysisText & "乙木生于子月(丙)：寒木向阳，专取丙火，忌见癸水。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Splits at 5 with the same flags and notes as the 亥 block.
                If BaZiPatternDeterminer.PillarIndex >= 5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，土为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex < 5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，木为喜神。"
                End If
            End If
        End If
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText = AnalysisText & "乙木生于丑月(丙)：寒谷回春，专用丙火。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods Then
                ' Has the same shape with the cut moved to 10: 10..20 sets 21/22 and -20..9 sets
                ' 17/18. Example: PillarIndex = 9 takes the second branch here but the first
                ' branch in the 亥 or 子 block.
                If BaZiPatternDeterminer.PillarIndex >= 10 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，土为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex < 10 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel = BaZiPatternDeterminer.TimeLabel & "寒木向阳，取火为用神，木为喜神。"
                End If
            End If
        End If
    End Sub
End Module
