' Appends rule text to the shared AnalysisText and, when the entry at index 5 of PillarNames is 壬
' or 癸, picks element flags and a TimeLabel sentence based on the entry at index 4. There are
' twenty-four blocks, and each one matches a single stem and a single branch. Since one entry
' cannot equal two different strings, at most one block acts per call. A matching block always
' appends its note. Only while the gate holds does it then set two or four SpareFlag fields on
' FourPillarsChart and append one sentence to BaZiPatternDeterminer.TimeLabel. The choice compares
' PillarIndex with a threshold set per block, and compares ElementTally25 plus ElementTally28 with
' ElementTally24 plus ElementTally21. Flags are only set to True and text is only appended, so
' results from earlier calls or other rules remain, and a repeated call adds the same text again.
Partial Module AlmanacNotes
    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads PillarNames, PillarIndex,
    ''' HasChosenFavouredGods and four ElementTally fields, which must already hold this chart's
    ''' values. It writes only AnalysisText, TimeLabel and SpareFlag fields, and never writes
    ''' HasChosenFavouredGods.
    ''' </summary>
    Public Sub ApplyMonthlyRules2()
        ' First of twelve 壬 blocks, one per branch in the order 寅 卯 辰 巳 午 未 申 酉 戌 亥 子 丑. The
        ' twelve 癸 blocks further down use the same order. Every block shares this three-way shape
        ' and differs only in its texts, its PillarIndex threshold and its flag groups.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "寅" Then
            ' The note is appended before the gate is tested. A chart whose HasChosenFavouredGods
            ' is already True, or whose PillarIndex is outside the gate range, still receives this
            ' note.
            AnalysisText += "壬水生于寅月(庚丙戊)：无比劫者，不必用戊，专用庚金，以丙为佐。如比劫多，又宜制之，一戊出干，名一将当关，群邪自伏。"
            ' Gate: PillarIndex must lie in -20..20 inclusive and HasChosenFavouredGods must be False.
            ' Otherwise only the note above is added. For example, PillarIndex 21 or -21 gets the
            ' note but no flags and no TimeLabel text.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex above -10 reaches the tally comparison. Values from -10 down to -20
                ' fall to the Else. Because >= and < together cover every pair of sums, the tally
                ' test never sends a chart to the Else; only PillarIndex does. Example:
                ' PillarIndex -9 with sums 4 and 4 takes this branch, since ties go here.
                ' PillarIndex -10 takes the Else whatever the sums are.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' This branch and the next set the same four flags, 13, 14, 21 and 22. The two
                    ' differ only in the TimeLabel sentence, which swaps the elements named as 用神
                    ' and 喜神.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' TimeLabel is appended to, not replaced, so text written earlier by other
                    ' rules stays in front of this sentence.
                    BaZiPatternDeterminer.TimeLabel += "寅月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' Reached when PillarIndex is above -10 and ElementTally24 plus ElementTally21
                    ' is larger, for example 5 against ElementTally25 plus ElementTally28 of 2.
                    ' The flags match the branch above.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月壬水，取火为用神，土为喜神。"
                Else
                    ' The Else group is flags 15, 16, 17 and 18, which share no member with 13,
                    ' 14, 21 and 22. Within one call this block therefore sets one group or the
                    ' other, never both.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    ' The Else sentence names 金 as 用神 and 水 as 喜神, whatever the tallies are.
                    BaZiPatternDeterminer.TimeLabel += "寅月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 卯 block: same -10 threshold and same flag groups as the 寅 block. Only the note and the
        ' three TimeLabel sentences name a different branch.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText += "壬水生于卯月(戊庚辛)：三春壬水绝地，取庚辛发水之源。水多用戊。"
            ' VB's And evaluates every operand, so all three gate conditions are read even after
            ' the first one fails. The outcome equals the short-circuit reading.
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 0 with sums 6 against 3 gives the 土/火 sentence. PillarIndex
                ' -15 skips the tallies and gives the 金/水 sentence.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                     (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' Same four flags as the branch above. Only the label differs, naming 火 first
                    ' and 土 second.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月壬水，取火为用神，土为喜神。"
                Else
                    ' Else path for PillarIndex -10 to -20. It sets the 15 to 18 group as in every
                    ' other Else of the twelve-per-stem layout.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 辰 block: a tighter threshold of -6, and its first two branches use the 19/20/21/22 group
        ' instead of 13/14/21/22.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "辰" Then
            ' The note for this branch is appended even when no flags end up set.
            AnalysisText += "壬水生于辰月(甲庚)：甲疏季土，次取庚金发水源，金多须丙制之为妙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex -5 passes. PillarIndex -6 down to -20 go to the Else. With sums 3
                ' against 1, the >= test holds and the 木/火 sentence is chosen.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' The flags are written in the order 22, 21, 19, 20. The order has no effect,
                    ' because each assignment only stores True.
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月壬水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' Same flags as the branch above. The label swaps 木 and 火 between 用神 and 喜神.
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月壬水，取火为用神，木为喜神。"
                Else
                    ' The Else group is again 15 to 18, identical to the 寅 and 卯 blocks.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 巳 block: threshold -8, with the 13/14/21/22 group for the first two branches.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText += "壬水生于巳月(壬辛庚癸)：壬水弱极，取庚辛为源，壬癸比助。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex -7 passes. Values from -8 to -20 take the Else. Equal sums, for
                ' example 3 and 3, satisfy >= and yield the 土/火 sentence.
                If BaZiPatternDeterminer.PillarIndex > -8 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -8 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' Chosen when PillarIndex is above -8 and the 24 plus 21 sum is strictly
                    ' larger. It sets the same flags as the line above.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月壬水，取火为用神，土为喜神。"
                Else
                    ' Else for PillarIndex -8 to -20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 午 block repeats the 巳 logic exactly: threshold -8, the same flags and the same pattern
        ' of sentences, with 午 in the text.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText += "壬水生于午月(癸庚辛)：取庚为源，取癸为佐。无庚用辛。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 10 with sums 2 against 7 fails >=, so the ElseIf picks the
                ' 火/土 sentence.
                If BaZiPatternDeterminer.PillarIndex > -8 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "午月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -8 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "午月壬水，取火为用神，土为喜神。"
                Else
                    ' Reached for PillarIndex -8 to -20, regardless of tallies.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "午月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 未 block: threshold -10 with the 19/20/21/22 group. 寅 and 卯 share the -10 threshold but
        ' use 13/14/21/22.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText += "壬水生于未月(辛甲 )：以辛发水源，甲木疏土。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex -9 with sums 5 against 5 takes the 木/火 sentence.
                ' PillarIndex -12 takes the Else.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "未月壬水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    ' Same flags as above. Reached only when the 24 plus 21 sum is strictly
                    ' larger.
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "未月壬水，取火为用神，木为喜神。"
                Else
                    ' Else for PillarIndex -10 to -20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "未月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 申 block: threshold 2, so PillarIndex must be 3 or more to reach the tally test. Values
        ' of 2 and below, including every negative value in range, take the Else.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText += "壬水生于申月(戊丁)：取丁火佐戊制庚，戊土通根辰戌，丁火通根午戌，方可为用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 3 with sums 1 against 4 fails >=, so the next branch gives
                ' the 火/土 sentence. PillarIndex 2 goes straight to the Else.
                If BaZiPatternDeterminer.PillarIndex > 2 And _
                     (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "申月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 2 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "申月壬水，取火为用神，土为喜神。"
                Else
                    ' Covers PillarIndex 2 down to -20, the widest Else range among the 壬 blocks.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "申月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 酉 block copies 申: threshold 2 with the 13/14/21/22 group.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText += "壬水生于酉月(甲庚)：无甲，用辛金发水源，名独水犯庚辛，体全之仪。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex 3 to 20 reach the tally test. 2 to -20 fall through to the 金/水 Else.
                If BaZiPatternDeterminer.PillarIndex > 2 And _
                     (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月壬水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 2 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月壬水，取火为用神，土为喜神。"
                Else
                    ' Else for PillarIndex 2 down to -20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 戌 block: threshold -10 with the 19/20/21/22 group, as in 未.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText += "壬水生于戌月(甲丙)：以甲制戌中戊土，丙火为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex -9 with sums 0 and 0 satisfies >= and gives the 木/火
                ' sentence.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                   (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月壬水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月壬水，取火为用神，木为喜神。"
                Else
                    ' Else for PillarIndex -10 to -20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 亥 block: threshold 0, so only PillarIndex 1 to 20 reach the tally test. 0 itself goes to
        ' the Else.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText += "壬水生于亥月(戊丙庚)：如甲出制戊，须以庚辛为救。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 1 with sums 4 against 2 gives the 土/火 sentence. PillarIndex
                ' 0 gives the 金/水 sentence.
                If BaZiPatternDeterminer.PillarIndex > 0 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' The first two sentences here add 临建禄 after the stem, but the Else sentence
                    ' does not. The wording therefore depends on which branch ran, not only on the
                    ' elements named.
                    BaZiPatternDeterminer.TimeLabel += "亥月壬水临建禄，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And _
               (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月壬水临建禄，取火为用神，土为喜神。"
                Else
                    ' Else for PillarIndex 0 down to -20. Its sentence omits the 临建禄 wording used
                    ' above.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 子 block: threshold 0 like 亥. Its first two sentences carry 临羊刃 instead of 临建禄.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText += "壬水生于子月(戊丙)：水旺宜戊，调候宜丙，丙戊必须兼用。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex 1 to 20 compare the tallies. 0 and every negative value in the gate
                ' range take the Else.
                If BaZiPatternDeterminer.PillarIndex > 0 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月壬水临羊刃，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > 0 And _
                (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月壬水临羊刃，取火为用神，土为喜神。"
                Else
                    ' Else sentence without the 临羊刃 wording.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "子月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 丑 block: threshold -6 with the 19/20/21/22 group, like 辰.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText += "壬水生于丑月(丙丁甲)：上半月专用丙火，下半月用丙，甲木为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex -5 passes. -6 to -20 go to the Else. Example: sums 2 against 3 fail
                ' >=, so the next branch yields the 火/木 sentence.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                     (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月壬水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月壬水，取火为用神，木为喜神。"
                Else
                    ' Else for PillarIndex -6 to -20.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月壬水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' First 癸 block. From 寅 through 未, thresholds and flag groups match the 壬 block for the
        ' same branch; only the stem in the texts changes.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "寅" Then
            AnalysisText += "癸水生于寅月(辛丙)：以辛发水源，无辛用庚，丙不可少。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Threshold -10 as in the 壬 寅 block. Example: PillarIndex 5 with sums 3 against 1
                ' gives the 土/火 sentence.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月癸水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                 (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月癸水，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "寅月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 卯 block for 癸: threshold -10, flags 13/14/21/22.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "卯" Then
            AnalysisText += "癸水生于卯月(庚辛)：乙木司令，专用庚金，辛金次之。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                 (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月癸水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月癸水，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "卯月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 辰 block for 癸: threshold -6, flags 19/20/21/22, matching 壬 辰.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "辰" Then
            AnalysisText += "癸水生于辰月(丙辛甲)：上半月专用丙火，下半月虽用丙，辛甲为佐。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex -5 reaches the tallies. PillarIndex -6 gives the 金/水 sentence.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月癸水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月癸水，取火为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "辰月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 巳 block for 癸: threshold -8, flags 13/14/21/22.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "巳" Then
            AnalysisText += "癸水生于巳月(辛)：无辛用庚。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -8 And _
                 (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月癸水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -8 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月癸水，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "巳月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 午 block for 癸: threshold -8, flags 13/14/21/22.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "午" Then
            AnalysisText += "癸水生于午月(庚辛壬癸)：庚辛为生身之本，但丁火司权，金难敌火，宜兼用比劫，方得庚辛之用辛。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                If BaZiPatternDeterminer.PillarIndex > -8 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "午月癸水，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -8 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "午月癸水，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "午月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' The note appended here is identical to the one in the 午 block above, apart from naming
        ' 未.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "未" Then
            AnalysisText += "癸水生于未月(庚辛壬癸)：庚辛为生身之本，但丁火司权，金难敌火，宜兼用比劫，方得庚辛之用辛。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Threshold -10 with the 19/20/21/22 group, as in 壬 未.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "未月癸水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "未月癸水，取火为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "未月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 申 block for 癸 has no tally test. PillarIndex alone decides, with a threshold of 3 that
        ' no 壬 block uses.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "申" Then
            AnalysisText += "癸水生于申月(丁)：庚金得禄，必丁火制金为用，丁火以通根午戌未为妙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex 4 to 20 set only flags 21 and 22 and name a single element. 3 down
                ' to -20 take the Else with four flags. Flags 13, 14, 19 and 20 are never set by
                ' this block.
                If BaZiPatternDeterminer.PillarIndex > 3 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    ' Only in this branch does the sentence add 临长生.
                    BaZiPatternDeterminer.TimeLabel += "申月癸水临长生，取火为用神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    ' The Else sentence names 水 as 用神 and 金 as 喜神, the reverse of the 壬 Else
                    ' sentences, yet it sets the same flags 15 to 18.
                    BaZiPatternDeterminer.TimeLabel += "申月癸水，取水为用神，金为喜神。"
                End If
            End If
        End If
        ' 酉 block for 癸 repeats the two-way split at threshold 3, with no tally test.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "酉" Then
            AnalysisText += "癸水生于酉月(辛丙)：辛金为用，丙火佐之，名水暖金温，须隔位同透，为妙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 4 sets flags 21 and 22 with the single-element 火 sentence.
                ' PillarIndex 3 takes the four-flag Else.
                If BaZiPatternDeterminer.PillarIndex > 3 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月癸水，取火为用神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "酉月癸水，取水为用神，金为喜神。"
                End If
            End If
        End If
        ' 戌 block for 癸: threshold -10 with the 19/20/21/22 group. Its Else sentence names 水
        ' first, like 申 and 酉.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "戌" Then
            AnalysisText += "癸水生于戌月(辛甲壬癸)：专用辛金，忌戊土，要比劫滋甲，制戊为妙。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex -3 with sums 6 against 6 satisfies >= and gives the 木/火
                ' sentence.
                If BaZiPatternDeterminer.PillarIndex > -10 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月癸水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And _
                    (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月癸水，取火为用神，木为喜神。"
                Else
                    ' Same 15 to 18 flags as other Else paths, although the sentence names 水 as
                    ' 用神.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "戌月癸水，取水为用神，金为喜神。"
                End If
            End If
        End If
        ' 亥 block for 癸: threshold -6 instead of the 0 used for 壬 亥. The flags are 13/14/21/22,
        ' and the first two sentences add 临羊刃.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "亥" Then
            AnalysisText += "癸水生于亥月(庚辛戊丁)：亥中甲木长生，泄散元神，宜用庚辛，水多用戊，金多用丁。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' PillarIndex -5 to 20 compare the tallies. -6 to -20 take the Else, whose
                ' sentence lacks 临羊刃.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                 (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月癸水临羊刃，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月癸水临羊刃，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "亥月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 子 block for 癸: threshold -6. The first two sentences add 临建禄, the reverse of the pairing
        ' in the 壬 亥 and 子 blocks.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "子" Then
            AnalysisText += "癸水生于子月(丙辛)：丙火解冻，辛金滋扶。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex -6 goes to the Else. PillarIndex -5 with sums 1 against 2
                ' picks the 火/土 sentence.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                  (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月癸水临建禄，取土为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                 (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel += "子月癸水临建禄，取火为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "子月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
        ' 丑 block for 癸: threshold -6 with the 19/20/21/22 group, matching 壬 丑.
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(4) = "丑" Then
            AnalysisText += "癸水生于丑月(丙丁)：丙火解冻，通根寅巳午未戌，方妙，癸巳会党，年透丁火，名雪后灯光，夜生者贵，支成火局，又宜用庚辛。"
            If BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And BaziChart.HasChosenFavouredGods = False Then
                ' Example: PillarIndex 0 with sums 4 against 1 gives the 木/火 sentence. PillarIndex
                ' -20 gives the 金/水 sentence.
                If BaZiPatternDeterminer.PillarIndex > -6 And _
                (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月癸水，取木为用神，火为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -6 And _
                (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) < (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) Then
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月癸水，取火为用神，木为喜神。"
                Else
                    ' Last Else in the method. After it the Sub ends, having changed at most one
                    ' block's outputs.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel += "丑月癸水，取金为用神，水为喜神。"
                End If
            End If
        End If
    End Sub
End Module
