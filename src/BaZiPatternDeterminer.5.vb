' Classifies a chart into a named pattern from the stem in PillarNames(5), the branch in
' PillarNames(4), the element tallies in StemBranchRules, the count arrays and branch flags in
' FourPillarsChart, and PillarWeights. It then writes a Chinese explanation to TimeLabel and
' raises favourable-element flags. Each matching rule block calls ResetPatternFlags, sets
' BaziChart.IsCalendarLoaded and one IsPillarFlag, and picks among SpareFlag23–27 by the element
' GetStemElement returns for the stem. The blocks are plain Ifs run top to bottom, so a later
' match replaces an earlier label. A closing pass turns the set element flags into the paired
' flags SpareFlag13–22, so it must stay after every pattern block.
Partial Module BaZiPatternDeterminer
    ''' <summary>
    ''' Returns nothing; its result is the shared fields it writes. It only reads its inputs, so
    ''' they must already hold the current chart. In every condition below, And binds tighter than
    ''' Or, so each condition reads as an Or of And-groups. Because And/Or are not AndAlso/OrElse,
    ''' every operand, including each function call, is evaluated even when the outcome is already
    ''' settled.
    ''' </summary>
    Public Sub DeterminePattern()
        ' Entry test for the 建禄格 cases: each stem must sit with one specific branch. 甲 qualifies
        ' only with 寅 and 乙 only with 卯, while 丙 and 戊 share 巳 and 丁 and 己 share 午; that is how
        ' earth stems can enter. A 甲 stem with 卯 fails here and is caught by the 月刃 test further
        ' down instead. The two pair lists share no pair, so a chart enters at most one of the two
        ' blocks.
        If (BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(4) = "卯" Or (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "戊") And BaziChart.PillarNames(4) = "巳" Or (BaziChart.PillarNames(5) = "丁" Or BaziChart.PillarNames(5) = "己") And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "子") Then
            ' 财多身弱 case: the 26+30 tally sum, the one the labels treat as 财, must reach 4, and the
            ' 25+28 比劫 sum must be exactly 1. With 26=3, 30=1, 25=1 and 28=0 it fires. With
            ' 25+28=0, neither this case nor the 身强 case after it fires, since that one needs more
            ' than 1.
            If ((StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 1) Then
                ' Each matching case resets before it writes, so when several later cases also
                ' hold, the last one's TimeLabel is the one that remains.
                ResetPatternFlags()
                ' Every matching block in the method sets this flag. When no block matches, the
                ' method leaves both this flag and TimeLabel exactly as they were before the call.
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，财多身弱，取比劫为用神。"
                ' The five element tests are separate Ifs, but a single returned element can equal
                ' only one literal, so only one branch runs. Throughout the method SpareFlag23
                ' goes with 金, 24 with 木, 25 with 水, 26 with 火 and 27 with 土. This case takes the
                ' stem's own element (比劫), so a 土 stem sets 27 and a 金 stem sets 23. A stem whose
                ' element matches none of the five literals gets no element flag.
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
            End If
            ' 财多身强 variant: it uses the same 财 threshold, but the 比劫 sum must exceed 1. Two flags
            ' are raised, the stem's 官杀 and 伤食 elements; for a 金 stem that is 26 (火) and 25 (水).
            ' With 25+28=3, this case fires and then the 比劫多 case further down, which needs more
            ' than 2, fires as well and replaces the label.
            If ((StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，财多身强，取官杀为用神，伤食亦可。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag24 = True
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag27 = True
                End If
            End If
            ' 官杀多 with 比劫 exactly 1: the 23+22 sum must reach 4. The single flag is the element
            ' that produces the stem (印): 土 takes 26 (火), 金 takes 27 (土), 木 takes 25, 水 takes 23
            ' and 火 takes 24. A chart can satisfy both this test and the 财多 test above; this case
            ' runs later, so its label is kept.
            If ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，官杀多，取印为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
            End If
            ' Same 官杀 threshold but with 比劫 above 1, so the flag switches to the element the stem
            ' overcomes (财). For example, a 土 stem sets 25 (水) and a 金 stem sets 24 (木). The 身弱
            ' and 身强 variants split on =1 versus >1, so at most one of the pair fires.
            If ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，官杀多且身强，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 伤食多 with 比劫 exactly 1 uses the 29+27 sum. Its flag choices repeat the 印 mapping of
            ' the 官杀多 身弱 case, so a 水 stem sets 23 (金).
            If ((StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，伤食多，身弱，取印为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
            End If
            ' 伤食多 with 比劫 above 1 reuses the 财 mapping of the 官杀多 身强 case: 土→25, 金→24, 木→27, 水→26,
            ' 火→23.
            If ((StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，伤食多且身强，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 比劫多 case: it fires whenever the 25+28 sum exceeds 2, whatever the other tallies are,
            ' so it overrides any earlier 建禄 label it coincides with. It raises three element
            ' flags, for the 官杀, 食伤 and 财 elements. A 土 stem, for example, sets 24 (木), 23 (金) and
            ' 25 (水).
            If ((StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 2) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                ' PillarWeights(1) only chooses the wording. A value of 55 gives the label with 食伤
                ' and 财 as 用神, while 54 or less gives the one with 官杀 as 用神. The flags set below
                ' are the same in both branches.
                If (BaZiPatternDeterminer.PillarWeights(1) > 54) Then
                    BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，比劫多，食伤和财为用神，取官杀为喜神。"
                Else
                    BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，比劫多，取官杀为用神，食伤和财为喜神。"
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag24 = True
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 印多 case: the 24+21 sum must reach 4, with no 比劫 condition. It is the last 建禄 case,
            ' so when it holds its label wins over every earlier one. Its single flag is the 财
            ' element; a 火 stem, for example, sets 23 (金).
            If ((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag0 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为建禄格，印多，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
        End If
        ' Entry test for 月刃格: only 甲 with 卯, 庚 with 酉 and 壬 with 子 qualify. As with the 建禄 cases,
        ' the cases inside are independent and the last one that holds keeps its label. Each of
        ' them sets IsPillarFlag1 instead of IsPillarFlag0.
        If (BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "子") Then
            ' 财多 with 比劫 exactly 1 takes the 官杀 element: 土→24, 金→26, 木→23, 水→27, 火→25. This block
            ' has no 比劫-above-1 form of the 财多 test, so a 月刃 chart with 财 at 4 and 比劫 at 2 gets no
            ' label from this case.
            If ((StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 1) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag1 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，财多，取官杀为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
            End If
            ' 官杀多 here has no 比劫 condition. Any 23+22 sum of 4 or more selects the 财 element,
            ' using the same mapping as the 建禄 身强 cases (土→25, 金→24, 木→27, 水→26, 火→23).
            If ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag1 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，官杀多，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 伤食多 likewise ignores 比劫 and uses the same 财 mapping. If both this test and the 官杀
            ' test hold, this one runs later and its label stays.
            If ((StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 4) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag1 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，伤食多，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 比劫 above 2 repeats the 建禄 比劫多 logic with 月刃 labels. The same threshold of 54 on
            ' PillarWeights(1) picks the wording, and the same three element flags are raised.
            If ((StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 2) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag1 = True
                If (BaZiPatternDeterminer.PillarWeights(1) > 54) Then
                    BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，比劫多，食伤和财为用神，取官杀为喜神。"
                Else
                    BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，比劫多，取官杀为用神，食伤和财为喜神。"
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag24 = True
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
            ' 印多 closes the 月刃 cases, so a 24+21 sum of 4 or more overrides every other 月刃 label
            ' and selects the 财 element.
            If ((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4) Then
                ResetPatternFlags()
                BaziChart.IsCalendarLoaded = True
                BaZiPatternDeterminer.IsPillarFlag1 = True
                BaZiPatternDeterminer.TimeLabel = "本命局为月刃格，印多，取财为用神。"
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
            End If
        End If
        ' 曲直格 test: a 甲 or 乙 stem with a 寅 or 卯 branch is required. On top of that, either
        ' TwelveStageCounts entries 3, 4 and 5 must all be nonzero, or entries 12, 4 and 8 must
        ' all be nonzero. Finally, TenGodCounts 7 and 8 plus TwelveStageCounts 9 and 10 must total
        ' zero. Counts 3=1, 4=2 and 5=1 with every excluded entry at 0 pass, while any single
        ' nonzero excluded entry blocks the match. This runs after the 建禄 and 月刃 blocks, so a
        ' chart that also met one of those ends with this label.
        If ((BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.TwelveStageCounts(3) > 0 And FourPillarsChart.TwelveStageCounts(4) > 0 And FourPillarsChart.TwelveStageCounts(5) > 0 Or FourPillarsChart.TwelveStageCounts(12) > 0 And FourPillarsChart.TwelveStageCounts(4) > 0 And FourPillarsChart.TwelveStageCounts(8) > 0) And (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) + FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0)) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag2 = True
            BaZiPatternDeterminer.TimeLabel = "本命局为曲直格，其秀气完全萃聚於日干之木，以木为用神。忌金克伐，喜水木相助，见火吐秀亦善，逢土为财有火则不妨。"
            ' These flags are fixed and do not consult GetStemElement, since the stem is already
            ' limited to 甲 or 乙. They are the pairs 15/16, 17/18 and 19/20, plus the element flags
            ' 24 (木), 25 (水) and 26 (火), the three elements the label welcomes.
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            FourPillarsChart.SpareFlag24 = True
            FourPillarsChart.SpareFlag25 = True
            FourPillarsChart.SpareFlag26 = True
        End If
        ' 炎上格 has the same shape as the 曲直 test. It requires 丙 or 丁 with 巳 or 午, and either
        ' TwelveStageCounts 6, 7, 8 all nonzero or 3, 7, 11 all nonzero. TenGodCounts 9 and 10
        ' plus TwelveStageCounts 1 and 12 must total zero.
        If ((BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.TwelveStageCounts(6) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(8) > 0 Or FourPillarsChart.TwelveStageCounts(3) > 0 And FourPillarsChart.TwelveStageCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(11) > 0) And (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) + FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12) = 0)) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag3 = True
            BaZiPatternDeterminer.TimeLabel = "本命局为炎上格，其秀气完全萃聚於日干之火，以火为用神，忌水克灭，喜木火相助，见土吐秀亦善。逢金为财，有土财不妨。"
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            ' The element flags are 26 (火), 24 (木) and 27 (土), following the label's 木火相助 and
            ' 见土吐秀.
            FourPillarsChart.SpareFlag26 = True
            FourPillarsChart.SpareFlag24 = True
            FourPillarsChart.SpareFlag27 = True
        End If
        ' 稼穑格 has no group that must be present, only exclusions. It needs a 戊 or 己 stem with one
        ' of 辰, 戌, 丑 or 未. TwelveStageCounts 6, 7, 9, 10, 12 and 1 must total zero, and so must
        ' TenGodCounts 1 and 2 with TwelveStageCounts 3 and 4. A 戊 stem with 辰 and all those
        ' entries at 0 passes with nothing else required.
        If ((BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TwelveStageCounts(1) = 0) And (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0)) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag4 = True
            BaZiPatternDeterminer.TimeLabel = "本命局为稼穑格，其秀气完全萃聚于日干之土，以土为用神，忌木克，喜火土相助，见金秀亦妙。逢水为财，有金则不妨。"
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            ' The element flags are 26 (火), 23 (金) and 27 (土), following the label's 火土相助 and 见金.
            FourPillarsChart.SpareFlag26 = True
            FourPillarsChart.SpareFlag23 = True
            FourPillarsChart.SpareFlag27 = True
        End If
        ' 从革格 requires 庚 or 辛 with 申 or 酉. It also needs either TwelveStageCounts 9, 10 and 11
        ' nonzero with entry 6 at zero, or entries 6, 9 and 2 all nonzero. TenGodCounts 3 and 4
        ' plus TwelveStageCounts 7 must then total zero. This block sets IsPillarFlag6, while the
        ' 润下 block after it sets IsPillarFlag5.
        If ((BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.TwelveStageCounts(9) > 0 And FourPillarsChart.TwelveStageCounts(10) > 0 And FourPillarsChart.TwelveStageCounts(11) > 0 And FourPillarsChart.TwelveStageCounts(6) = 0 Or FourPillarsChart.TwelveStageCounts(6) > 0 And FourPillarsChart.TwelveStageCounts(9) > 0 And FourPillarsChart.TwelveStageCounts(2) > 0) And (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(7) = 0)) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag6 = True
            BaZiPatternDeterminer.TimeLabel = "本命局为从革格，其秀气完全萃聚於日干之金，以金为神，忌火克，喜土金相助，见水吐秀亦妙。逢木为财，有水财不妨。"
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            ' The element flags 25 (水), 23 (金) and 27 (土) match the label's 土金相助 and 见水.
            FourPillarsChart.SpareFlag25 = True
            FourPillarsChart.SpareFlag23 = True
            FourPillarsChart.SpareFlag27 = True
        End If
        ' 润下格 requires 壬 or 癸 with 亥 or 子. It also needs either TwelveStageCounts 12, 1 and 2 all
        ' nonzero, or 9, 1 and 5 all nonzero. TenGodCounts 5 and 6 plus TwelveStageCounts 8 and 11
        ' must total zero. The five special-pattern tests each require a different pair of stems,
        ' so at most one of them can match a chart.
        If ((BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.TwelveStageCounts(12) > 0 And FourPillarsChart.TwelveStageCounts(1) > 0 And FourPillarsChart.TwelveStageCounts(2) > 0 Or FourPillarsChart.TwelveStageCounts(9) > 0 And FourPillarsChart.TwelveStageCounts(1) > 0 And FourPillarsChart.TwelveStageCounts(5) > 0) And (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0)) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag5 = True
            BaZiPatternDeterminer.TimeLabel = "本命局为润下格，其秀气完全萃聚於日干之水，以水为用神。忌土克，喜金水相助，见木吐秀亦妙。逢火为财，有木财不妨。"
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            ' The element flags 25 (水), 23 (金) and 24 (木) follow the label's 金水相助 and 见木.
            FourPillarsChart.SpareFlag25 = True
            FourPillarsChart.SpareFlag23 = True
            FourPillarsChart.SpareFlag24 = True
        End If
        ' 从财格 needs PillarWeights(1) plus (2) under 15, BranchTenGodFlags(1, 5) or (1, 6) true,
        ' and at least one of TenGodInStems(3) to (6) true. It also needs one of two things.
        ' Either one of eight helper calls succeeds, each passing the stem and three of
        ' PillarNames 2, 4, 6 and 8 to IsOvercomingPair or its reversed form, or rows 0, 2 and 3
        ' of BranchTenGodFlags each have column 5 or 6 set. All eight calls always run. Weights of
        ' 10 and 4 sum to 14 and pass; 10 and 5 fail.
        If (BaZiPatternDeterminer.PillarWeights(1) + BaZiPatternDeterminer.PillarWeights(2) < 15 And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6))) And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4) Or FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6))) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag7 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成从财格，其秀气完全萃聚於所从之财，以财为用神。喜伤食财之帮扶，忌比劫剥夺。亦忌印之助身，逢官不妨。"
            ' Flags 21, 22, 20 and 19 are fixed. The two element flags are the stem's 食伤 and 财
            ' elements: 土 sets 23 (金) and 25 (水), and 木 sets 26 (火) and 27 (土).
            FourPillarsChart.SpareFlag21 = True
            FourPillarsChart.SpareFlag22 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag24 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag23 = True
            End If
        End If
        ' 假从财格 needs PillarWeights(4) above 60, PillarWeights(2) exactly 0, the same
        ' BranchTenGodFlags(1, 5 or 6) test, and IsPillarFlag7 false. That last check reads the
        ' flag the 从财 block just above may have set in this same call. This block must therefore
        ' stay after it, and a chart that already matched 从财 is not relabelled 假从财. Its flags
        ' repeat the 从财 choices.
        If (BaZiPatternDeterminer.PillarWeights(4) > 60 And BaZiPatternDeterminer.PillarWeights(2) = 0 And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And Not BaZiPatternDeterminer.IsPillarFlag7) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag8 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成假从财格，其秀气完全萃聚於所从之财，以财为用神。喜伤食财之帮扶，忌比劫剥夺。亦忌印之助身，逢官不妨。"
            FourPillarsChart.SpareFlag21 = True
            FourPillarsChart.SpareFlag22 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag24 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag23 = True
            End If
        End If
        ' 从杀格 needs PillarWeights(1) below 18 (17 passes, 18 fails), PillarWeights(2) exactly 0,
        ' BranchTenGodFlags(1, 2) true, and ElementTally22 alone at 4 or more. The 建禄 官杀 test adds
        ' tallies 23 and 22 together, but this test uses the single tally.
        If (BaZiPatternDeterminer.PillarWeights(1) < 18 And BaZiPatternDeterminer.PillarWeights(2) = 0 And FourPillarsChart.BranchTenGodFlags(1, 2) And StemBranchRules.ElementTally22 >= 4) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag9 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成从杀格，其势力完全在于杀，即以杀为用神，喜财杀滋生，忌印之泄杀生身，劫比抗杀亦非宜。"
            ' Flags 21, 22, 14 and 13 are fixed, plus the stem's 官杀 and 财 elements. 土 sets 24 (木)
            ' and 25 (水), and 金 sets 26 (火) and 24 (木).
            FourPillarsChart.SpareFlag21 = True
            FourPillarsChart.SpareFlag22 = True
            FourPillarsChart.SpareFlag14 = True
            FourPillarsChart.SpareFlag13 = True
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag24 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag23 = True
            End If
        End If
        ' 从官格 differs from 从杀 only in testing BranchTenGodFlags(1, 1) and ElementTally23; the
        ' flags it sets are identical. Both tests run in order, so a chart meeting both ends with
        ' the 从官 label.
        If (BaZiPatternDeterminer.PillarWeights(1) < 18 And BaZiPatternDeterminer.PillarWeights(2) = 0 And FourPillarsChart.BranchTenGodFlags(1, 1) And StemBranchRules.ElementTally23 >= 4) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag10 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成从官格，其势力完全在于官，即以官为用神，喜财官滋生，忌印之泄官生身，劫比抗官亦非宜。"
            FourPillarsChart.SpareFlag21 = True
            FourPillarsChart.SpareFlag22 = True
            FourPillarsChart.SpareFlag14 = True
            FourPillarsChart.SpareFlag13 = True
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag24 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag23 = True
            End If
        End If
        ' 从儿格 needs PillarWeights(1) under 18, (2) exactly 0, (5) above 47, and
        ' BranchTenGodFlags(1, 3) or (1, 4). It also needs one of eight IsDrainingPair or
        ' IsDrainingPairReversed calls over the stem and three of PillarNames 2, 4, 6 and 8 to
        ' succeed, or else rows 0, 2 and 3 must each have column 3 or 4 set. The structure mirrors
        ' the 从财 test, with the draining helpers in place of the overcoming ones.
        If (BaZiPatternDeterminer.PillarWeights(1) < 18 And BaZiPatternDeterminer.PillarWeights(2) = 0 And BaZiPatternDeterminer.PillarWeights(5) > 47 And (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And (FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsDrainingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsDrainingPairReversed(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or (FourPillarsChart.BranchTenGodFlags(0, 3) Or FourPillarsChart.BranchTenGodFlags(0, 4)) And (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(2, 4)) And (FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.BranchTenGodFlags(3, 4)))) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag11 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成从儿格，以伤食为秀气，为用神，不怕比劫。因比劫仍去生助伤食。喜逢财星，谓之儿又生儿，仍得转辗生育，秀气流行矣。逢官杀不利，盖官杀克身，势必为己这害耳。况官杀与伤食，又属冰炭不容乎。最忌印绶，因印能克制伤食也。逢伤食为助用，自亦可爱。"
            FourPillarsChart.SpareFlag21 = True
            FourPillarsChart.SpareFlag22 = True
            FourPillarsChart.SpareFlag20 = True
            FourPillarsChart.SpareFlag19 = True
            ' The element flags are 食伤 and 财, the same choices as in 从财; a 水 stem, for example,
            ' sets 24 (木) and 26 (火).
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag24 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag23 = True
            End If
        End If
        ' First 从旺 route: it needs PillarWeights(1) above 60, (3) under 5, (4) under 10,
        ' BranchTenGodFlags(1, 9) or (1, 10), and the 比劫 sum 25+28 at 5 or more. Both outcomes
        ' inside this block set IsPillarFlag12.
        If (BaZiPatternDeterminer.PillarWeights(1) > 60 And BaZiPatternDeterminer.PillarWeights(3) < 5 And BaZiPatternDeterminer.PillarWeights(4) < 10 And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 5) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag12 = True
            ' PillarWeights(5) splits the outcome. A value of 14 keeps the 从旺 reading with 比劫 and
            ' 印 flags. A value of 15 or more gives the 比劫多而旺 label with only 食伤 flags, even though
            ' IsPillarFlag12 is already set.
            If (BaZiPatternDeterminer.PillarWeights(5) < 15) Then
                BaZiPatternDeterminer.TimeLabel = "本命局构成从旺格，以比劫为用神，喜印绶比劫之生助。逢官杀谓之犯旺。凶祸立至。遇财星众利相争，九死一生。若局中印轻，逢伤食不妨。"
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
                ' The element flags are the stem's own element and the element producing it: 土
                ' sets 27 and 26, 金 sets 23 and 27, and 木 sets 24 and 25.
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag27 = True
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag23 = True
                    FourPillarsChart.SpareFlag27 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag24 = True
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag25 = True
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag26 = True
                    FourPillarsChart.SpareFlag24 = True
                End If
            Else
                BaZiPatternDeterminer.TimeLabel = "本命局比劫多而旺，取食伤为用神，见财为祸。"
                FourPillarsChart.SpareFlag19 = True
                FourPillarsChart.SpareFlag20 = True
                ' One flag is raised, the 食伤 element: 土→23 (金), 金→25 (水), 木→26 (火), 水→24 (木), 火→27
                ' (土).
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                    FourPillarsChart.SpareFlag23 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                    FourPillarsChart.SpareFlag25 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                    FourPillarsChart.SpareFlag26 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                    FourPillarsChart.SpareFlag24 = True
                End If
                If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                    FourPillarsChart.SpareFlag27 = True
                End If
            End If
        End If
        ' Second 从旺 route, with its own thresholds. It needs PillarWeights(5) under 14, (3) and
        ' (4) each under 5, and any of BranchTenGodFlags(1, 7) to (1, 10). Both the 比劫 sum 25+28
        ' and the 印 sum 24+21 must be 2 or more. It runs after the first route and sets the same
        ' IsPillarFlag12, so a chart meeting both ends with this label.
        If (BaZiPatternDeterminer.PillarWeights(5) < 14 And BaZiPatternDeterminer.PillarWeights(3) < 5 And BaZiPatternDeterminer.PillarWeights(4) < 5 And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10) Or FourPillarsChart.BranchTenGodFlags(1, 7) Or FourPillarsChart.BranchTenGodFlags(1, 8)) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 2) Then
            ResetPatternFlags()
            BaziChart.IsCalendarLoaded = True
            BaZiPatternDeterminer.IsPillarFlag12 = True
            BaZiPatternDeterminer.TimeLabel = "本命局构成从旺格，以强神为用神（可以印绶与比劫并用）。逢比劫印绶顺其强神，最为吉利。食伤以有印绶冲克而必凶，一见财星官杀，谓之触怒强神，势尤殆矣。"
            FourPillarsChart.SpareFlag17 = True
            FourPillarsChart.SpareFlag18 = True
            FourPillarsChart.SpareFlag15 = True
            FourPillarsChart.SpareFlag16 = True
            ' These are the same 比劫 and 印 element flags as in the first route's 从旺 branch.
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
                FourPillarsChart.SpareFlag27 = True
                FourPillarsChart.SpareFlag26 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
                FourPillarsChart.SpareFlag23 = True
                FourPillarsChart.SpareFlag27 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
                FourPillarsChart.SpareFlag24 = True
                FourPillarsChart.SpareFlag25 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
                FourPillarsChart.SpareFlag25 = True
                FourPillarsChart.SpareFlag23 = True
            End If
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
                FourPillarsChart.SpareFlag26 = True
                FourPillarsChart.SpareFlag24 = True
            End If
        End If
        ' Closing pass, one block per stem element, in which each set element flag turns on the
        ' pair for its relation to the stem. Across the five blocks, 13/14 go with the element
        ' overcoming the stem, 15/16 with the element producing it, 17/18 with its own element,
        ' 19/20 with the element it produces, and 21/22 with the element it overcomes. For a 金
        ' stem in 建禄 财多身强, flags 26 and 25 yield 13/14 and 20/19. The pass only sets flags and
        ' never clears them.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
            If FourPillarsChart.SpareFlag26 Then
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
            End If
            If FourPillarsChart.SpareFlag25 Then
                FourPillarsChart.SpareFlag20 = True
                FourPillarsChart.SpareFlag19 = True
            End If
            If FourPillarsChart.SpareFlag24 Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
            End If
            If FourPillarsChart.SpareFlag27 Then
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
            End If
            If FourPillarsChart.SpareFlag23 Then
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
            End If
        End If
        ' For a 木 stem, 23 (金) overcomes it and gives 13/14, 25 (水) produces it and gives 15/16,
        ' and 24 (木) gives 17/18. A 曲直 chart arrives here with 24, 25 and 26 set, so this adds
        ' 17/18, 15/16 and 19/20, which that block had already set.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木") Then
            If FourPillarsChart.SpareFlag23 Then
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
            End If
            If FourPillarsChart.SpareFlag26 Then
                FourPillarsChart.SpareFlag20 = True
                FourPillarsChart.SpareFlag19 = True
            End If
            If FourPillarsChart.SpareFlag27 Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
            End If
            If FourPillarsChart.SpareFlag25 Then
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
            End If
            If FourPillarsChart.SpareFlag24 Then
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
            End If
        End If
        ' For a 水 stem, 27 (土) maps to 13/14 and 23 (金) to 15/16. A 水 stem in the 建禄 官杀多 身弱 case,
        ' for example, sets 23, which becomes 15/16 here.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") Then
            If FourPillarsChart.SpareFlag27 Then
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
            End If
            If FourPillarsChart.SpareFlag24 Then
                FourPillarsChart.SpareFlag20 = True
                FourPillarsChart.SpareFlag19 = True
            End If
            If FourPillarsChart.SpareFlag26 Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
            End If
            If FourPillarsChart.SpareFlag23 Then
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
            End If
            If FourPillarsChart.SpareFlag25 Then
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
            End If
        End If
        ' For a 火 stem, 25 (水) maps to 13/14, 24 (木) to 15/16, 26 (火) to 17/18, 27 (土) to 19/20
        ' and 23 (金) to 21/22.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火") Then
            If FourPillarsChart.SpareFlag25 Then
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
            End If
            If FourPillarsChart.SpareFlag27 Then
                FourPillarsChart.SpareFlag20 = True
                FourPillarsChart.SpareFlag19 = True
            End If
            If FourPillarsChart.SpareFlag23 Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
            End If
            If FourPillarsChart.SpareFlag24 Then
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
            End If
            If FourPillarsChart.SpareFlag26 Then
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
            End If
        End If
        ' For a 土 stem, 24 (木) maps to 13/14, 26 (火) to 15/16, 27 (土) to 17/18, 23 (金) to 19/20
        ' and 25 (水) to 21/22. If GetStemElement returns none of the five literals, no closing
        ' block runs and no pair flag is derived.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土") Then
            If FourPillarsChart.SpareFlag24 Then
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
            End If
            If FourPillarsChart.SpareFlag23 Then
                FourPillarsChart.SpareFlag20 = True
                FourPillarsChart.SpareFlag19 = True
            End If
            If FourPillarsChart.SpareFlag25 Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
            End If
            If FourPillarsChart.SpareFlag26 Then
                FourPillarsChart.SpareFlag15 = True
                FourPillarsChart.SpareFlag16 = True
            End If
            If FourPillarsChart.SpareFlag27 Then
                FourPillarsChart.SpareFlag17 = True
                FourPillarsChart.SpareFlag18 = True
            End If
        End If
    End Sub

End Module
