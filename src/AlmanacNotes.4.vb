' Picks a month-specific note and a set of favoured-element flags for a chart whose stem at
' BaziChart.PillarNames(5) is 庚 or 辛, keyed on the branch at PillarNames(4), which the labels call
' the month. ApplyMonthlyRules runs twenty-four independent blocks, one per stem-and-branch pair.
' Each matching block appends a classical note to AnalysisText. When
' BaZiPatternDeterminer.PillarIndex lies in −20..20 and BaziChart.HasChosenFavouredGods is False,
' the block also chooses one branch from PillarIndex and sums of StemBranchRules element tallies.
' That branch sets pairs of FourPillarsChart spare flags and appends a matching sentence to
' BaZiPatternDeterminer.TimeLabel. Every output is shared state that this code only appends to or
' sets True, never clears.
Partial Module AlmanacNotes

    ''' <summary>
    ''' Neither PillarNames entry is assigned inside this method, and each block tests a different
    ''' stem-and-branch pair, so at most one block matches per call. A chart with any other stem or
    ''' branch leaves every output untouched. Calling it twice for the same chart appends the note
    ''' and the label twice and re-sets the same flags.
    ''' </summary>
    Public Sub ApplyMonthlyRules()
        ' The one flag variable is reused throughout. Each block reassigns it from its own pair
        ' test at its head, so a value left by an earlier block never reaches a later one. VB's
        ' And evaluates both operands; here they are plain reads, so that has no side effect.
        Dim flag As Boolean = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "寅")
        If flag Then
            ' The note is appended before the strength gate, so a chart outside the PillarIndex
            ' range, or one whose favoured gods are already chosen, still receives the classical
            ' text but no flags or label.
            AnalysisText &= "庚金生于寅月(戊丙甲壬)：用丙暖庚，虑土厚埋金，须甲疏泄，火多用土，支成火局用壬。"
            ' Gate repeated in every block: PillarIndex from −20 to 20 inclusive and no favoured
            ' gods chosen yet. Example: PillarIndex = 21, or HasChosenFavouredGods = True, stops
            ' here after the note. PillarIndex = −20 or 20 passes.
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = 3 with ElementTally24 + ElementTally21 = 4 takes this
                ' branch. The same index with a sum of 2 falls to the ElseIf. Any PillarIndex of
                ' −5 or lower reaches Else whatever the sums, because both earlier tests need more
                ' than −5.
                flag = (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4)
                If flag Then
                    ' In every branch of this method the flag pairs match the elements named in
                    ' the label: 13/14 fire, 15/16 earth, 17/18 metal, 19/20 water, 21/22 wood.
                    ' The flags only say which elements were chosen. Which one is 用神 and which is
                    ' 喜神 exists only in the TimeLabel wording.
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    ' TimeLabel is appended to, not replaced, so any text already in it before
                    ' this call stays in front of the new sentence.
                    BaZiPatternDeterminer.TimeLabel &= "寅月庚金，取木为用神，水为喜神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 4) Then
                    ' Reached only with PillarIndex above −5 and a tally sum below 4. The ElseIf's
                    ' own index test repeats what the failed first test leaves open. Example:
                    ' PillarIndex = 0 with a sum of 3 lands here and selects fire and wood.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "寅月庚金，取火为用神，木为喜神。"
                Else
                    ' Everything with PillarIndex of −5 or lower lands here, e.g. PillarIndex =
                    ' −12, giving metal and earth without looking at any tally.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "寅月庚金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "卯")
        If flag Then
            ' The 卯 block uses exactly the same thresholds and flag sets as 寅. Only the note and
            ' the month word in each label differ.
            AnalysisText &= "庚金生于卯月(丁丙甲庚)：卯金暗强，专用丁火，借甲引丁，用庚劈甲，无丁用丙。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                flag = (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月庚金，取木为用神，水为喜神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 4) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月庚金，取火为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月庚金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "辰")
        If flag Then
            ' The 辰 block keeps the 寅 branch structure but uses different cut-offs.
            AnalysisText &= "庚金生于辰月(甲丁壬癸)：顽金宜丁，旺土用甲，不用庚劈，支火宜癸，干火宜壬。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' PillarIndex must exceed 4 here, and the tally sum only needs to reach 3.
                ' Example: PillarIndex = 4 with a sum of 6 goes to Else (metal and earth), while
                ' PillarIndex = 5 with the same sum picks wood and water. PillarIndex = 5 with a
                ' sum of 2 picks fire and wood.
                flag = (BaZiPatternDeterminer.PillarIndex > 4 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月庚金，取木为用神，水为喜神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > 4 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月庚金，取火为用神，木为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月庚金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "巳")
        If flag Then
            AnalysisText &= "庚金生于巳月(壬戊丙丁)：丙不熔金，惟喜壬制，次取戊土，丙火为佐，支成金局，变弱为强，须用丁火。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' The 巳 block splits at zero. Any positive PillarIndex picks water, whatever the
                ' other tallies.
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    ' Metal is added to water only when ElementTally25 + ElementTally28 is exactly
                    ' 0. Example: PillarIndex = 2 with both tallies 0 sets 19/20 and 17/18. With a
                    ' sum of 1 it sets only 19/20.
                    If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 Then
                        FourPillarsChart.SpareFlag19 = True
                        FourPillarsChart.SpareFlag20 = True
                        FourPillarsChart.SpareFlag17 = True
                        FourPillarsChart.SpareFlag18 = True
                        BaZiPatternDeterminer.TimeLabel &= "巳月庚金，取水为用神，金为喜神。"
                    Else
                        FourPillarsChart.SpareFlag19 = True
                        FourPillarsChart.SpareFlag20 = True
                        BaZiPatternDeterminer.TimeLabel &= "巳月庚金，取水为用神。"
                    End If
                ElseIf (BaZiPatternDeterminer.PillarIndex <= 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    ' The ElseIf's PillarIndex <= 0 test is already implied by the failed > 0
                    ' test, so this branch depends only on ElementTally23 + ElementTally22
                    ' reaching 3. Example: PillarIndex = −6 with a sum of 3 picks water and earth.
                    ' With a sum of 2 the Else picks earth and metal.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月庚金，取水为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月庚金，取土为用神，金为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "午")
        If flag Then
            ' The 午 block follows the 巳 shape, but its positive branch consults no tally.
            AnalysisText &= "庚金生于午月(壬癸)：专用壬水，癸次之，须支见庚辛为助，无壬癸，用戊己泄火之气。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = 1 sets only the water pair 19/20. PillarIndex = 0 with
                ' ElementTally23 + ElementTally22 = 3 adds earth. Below 3 it falls to earth and
                ' metal.
                If BaZiPatternDeterminer.PillarIndex > 0 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月庚金，取水为用神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex <= 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    ' Water is kept alongside earth, so 19/20 is set in both branches that see
                    ' that tally sum at 3 or more.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月庚金，取水为用神，土为喜神。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月庚金，取土为用神，金为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "未")
        If flag Then
            ' In the 未 block the first two labels set only one pair each, unlike the 寅 to 辰
            ' blocks, which set two.
            AnalysisText &= "庚金生于未月(丁甲 )：若支会土局，甲先丁后。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' The labels here describe ElementTally24 + ElementTally21 reaching 3 as much
                ' earth in the pillars, and ElementTally23 + ElementTally22 reaching 3 as much
                ' fire.
                flag = (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月庚金，柱中土多，取木为用神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3) Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月庚金，取火为用神。"
                ElseIf (BaZiPatternDeterminer.PillarIndex <= 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    ' The two branches before this cover every PillarIndex above −5, so this one
                    ' needs PillarIndex of −5 or lower and the fire-side sum of 3 or more. Its own
                    ' <= 0 test adds nothing. Example: PillarIndex = −3 never gets here; −6 with a
                    ' sum of 3 does.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月庚金，柱中火多，取水为用神，金为喜神。"
                Else
                    ' PillarIndex of −5 or lower with the fire-side sum below 3, e.g. −8 with 2,
                    ' giving metal and earth.
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月庚金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "申")
        If flag Then
            ' The 申 block has no PillarIndex threshold beyond the shared gate. The tally sum alone
            ' decides its branch.
            AnalysisText &= "庚金生于申月(丁甲)：专用丁火，甲木引丁。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' ElementTally26 + ElementTally30 decides only whether wood joins fire. Example: a
                ' sum of 4 or more sets just 13/14. A sum of 3 sets 13/14 and 21/22.
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "申月庚金临建禄，取火为用神，尤喜丁火。"
                Else
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    BaZiPatternDeterminer.TimeLabel &= "申月庚金临建禄，取火为用神，尤喜丁火，木为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "酉")
        If flag Then
            ' The 酉 block makes the same decision as 申, with the same threshold of 4 and the same
            ' flag sets. Only the texts differ.
            AnalysisText &= "庚金生于酉月(丁甲丙)：用丁甲炼金，兼用丙火调侯。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Fire 13/14 is set in both branches here, so a chart passing the gate always gets
                ' the fire pair.
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "酉月庚金临羊刃，取火为用神。"
                Else
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    BaZiPatternDeterminer.TimeLabel &= "酉月庚金临羊刃，取火为用神，木为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "戌")
        If flag Then
            ' The 戌 block decides on PillarIndex alone and consults no tally.
            AnalysisText &= "庚金生于戌月(甲壬)：土厚先用甲疏，次用壬洗，忌见己土浊壬。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = −9 picks wood and water. −10 or lower picks metal and
                ' earth.
                If BaZiPatternDeterminer.PillarIndex > -10 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag21 = True
                    BaZiPatternDeterminer.TimeLabel &= "戌月庚金，取木为用神，水为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "戌月庚金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "亥")
        If flag Then
            ' For 亥, once past the gate there is no further test.
            AnalysisText &= "庚金生于亥月(丁丙)：水冷金寒爱丙丁，甲木辅丁。"
            ' Every chart passing the gate gets the same four flags, fire and wood, and the same
            ' label.
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
                BaZiPatternDeterminer.TimeLabel &= "亥月庚金，水冷金寒，取火为用神，木为喜神。"
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "子")
        If flag Then
            ' The 子 block mirrors 亥 exactly after the gate: fire and wood, with no index or tally
            ' split.
            AnalysisText &= "庚金生于子月(丁丙甲)：取丁甲，次取丙火照暖，一派金水，不入火暖之乡，孤贫。丙丁须临寅巳午未戌支，方为有力。"
            ' Same gate as the other blocks. Passing it leads straight to the fixed fire-and-wood
            ' choice below.
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                FourPillarsChart.SpareFlag21 = True
                FourPillarsChart.SpareFlag22 = True
                FourPillarsChart.SpareFlag13 = True
                FourPillarsChart.SpareFlag14 = True
                BaZiPatternDeterminer.TimeLabel &= "子月庚金，水冷金寒，取火为用神，木为喜神。"
            End If
        End If


        flag = (BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(4) = "丑")
        If flag Then
            AnalysisText &= "庚金生于丑月(丁丙甲)：取丁甲，次取丙火照暖，一派金水，不入火暖之乡，孤贫。丙丁须临寅巳午未戌支，方为有力。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Threshold −8. PillarIndex = −7 keeps fire and wood, while −8 switches to earth
                ' and fire. The fire pair 13/14 is set on both sides.
                If BaZiPatternDeterminer.PillarIndex > -8 Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "丑月庚金，水冻金寒，取火为用神，木为喜神。"
                Else
                    ' Reached for PillarIndex of −8 down to −20, since the gate already excluded
                    ' anything lower.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "丑月庚金，取土为用神，火为喜神。"
                End If
            End If
        End If

        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "寅")
        If flag Then
            ' The 辛 blocks for 寅, 卯 and 辰 compare two tally sums against each other instead of
            ' against a fixed number.
            AnalysisText &= "辛金生于寅月(己壬庚)：辛金失令，取己土为生身之本，欲得辛金发用，全赖壬水之功，壬己并用，以庚为助。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' The comparison ElementTally24 + ElementTally21 >= ElementTally25 +
                ' ElementTally28 + 1 means strictly greater. Example: sums 3 and 2 give 3 >= 3, so
                ' wood is named first. Sums 2 and 2 give 2 < 3, so water is named first. Both
                ' branches set the same four flags, so above −5 only the label wording depends on
                ' the tallies.
                flag = (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "寅月辛金，取木为用神，为水喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1) Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "寅月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                Else
                    ' PillarIndex of −5 or lower, whatever the tallies, picks earth and metal.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "寅月辛金，取土为用神，金为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "卯")
        If flag Then
            ' The 卯 block for 辛 is the same as 寅 in note, thresholds and flags; only the month
            ' word in the labels changes.
            AnalysisText &= "辛金生于卯月(己壬庚)：辛金失令，取己土为生身之本，欲得辛金发用，全赖壬水之功，壬己并用，以庚为助。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Same strictly-greater comparison as in the 寅 block, with the same −5 cut-off.
                flag = (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月辛金，取木为用神，为水喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -5 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1) Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "卯月辛金，取土为用神，金为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "辰")
        If flag Then
            ' The 辰 block for 辛 keeps the tally comparison but raises the index cut-off to zero.
            AnalysisText &= "辛金生于辰月(壬甲)：若见丙合辛，须有癸制丙，支见亥子申，为贵。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' With PillarIndex > 0 required, an index of exactly 0 goes to Else and gets earth
                ' and metal, while 1 gets water and wood in either order.
                flag = (BaZiPatternDeterminer.PillarIndex > 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月辛金，取木为用神，为水喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) + 1) Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "辰月辛金，取土为用神，金为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "巳")
        If flag Then
            ' The 巳 block for 辛 uses a four-way split. The water pair 19/20 is set in all four
            ' branches.
            AnalysisText &= "辛金生于巳月(壬甲癸)：壬水洗淘，兼有调侯之用，更有甲木制戊，一清彻底。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = −9 with ElementTally24 + ElementTally21 = 3 takes this
                ' branch and sets water and wood.
                flag = (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Or BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    ' VB's And binds tighter than Or, so the ElseIf reads (index > −10 And
                    ' wood-side sum < 3) Or (index > −10 And fire-side sum >= 3). Once the first
                    ' test has failed with an index above −10, the sum must be below 3. So this
                    ' branch catches every remaining PillarIndex above −10 and sets water only.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月辛金，取水为用神，辛金尤喜壬水。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 And BaZiPatternDeterminer.PillarIndex <= -10 Then
                    ' Reached only with PillarIndex of −10 or lower. A fire-side sum of 3 or more
                    ' adds metal to water. Example: PillarIndex = −12 with a sum of 4 sets 19/20
                    ' and 17/18.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月辛金，取水为用神，金为喜神。"
                Else
                    ' PillarIndex of −10 or lower with the fire-side sum below 3, e.g. −12 with 2,
                    ' setting 19/20 and 15/16.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "巳月辛金，取土为用神，水为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "午")
        If flag Then
            ' The 午 block for 辛 repeats the four-way split of 巳 with identical conditions and
            ' flags. Only the texts differ.
            AnalysisText &= "辛金生于午月(壬己癸)：己无壬不湿，辛无己不生，故壬己并用，无壬用癸。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' First branch needs PillarIndex above −10 and the wood-side sum of 3 or more, and
                ' adds wood to water.
                flag = (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Or BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    ' As in 巳, this catches every PillarIndex above −10 that the first test
                    ' rejected, so the fire-side clause of the Or changes nothing here.
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月辛金，取水为用神，辛金尤喜壬水。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 And BaZiPatternDeterminer.PillarIndex <= -10 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月辛金，取水为用神，金为喜神。"
                Else
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "午月辛金，取土为用神，水为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "未")
        If flag Then
            ' The 未 block for 辛 is a third copy of the 巳 four-way split with the same thresholds.
            AnalysisText &= "辛金生于未月(壬庚甲 )：先用壬水，取庚为佐，忌戊出，得甲制之，方吉。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = −15 with the fire-side sum at 3 skips the first two
                ' branches and selects water and metal.
                flag = (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3)
                If flag Then
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月辛金，取水为用神，木为喜神，辛金尤喜壬水。"
                ElseIf (BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Or BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3) Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月辛金，取水为用神，辛金尤喜壬水。"
                ElseIf (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 And BaZiPatternDeterminer.PillarIndex <= -10 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月辛金，取水为用神，金为喜神。"
                Else
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "未月辛金，取土为用神，水为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "申")
        If flag Then
            ' The 申 block for 辛 has a single cut-off and consults no tallies.
            AnalysisText &= "辛金生于申月(壬甲戊)：壬水为尊，甲戊酌用，不可用癸水。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = −4 sets the water pair only, and −5 sets the earth pair
                ' only.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "申月辛金，取水为用神，辛金尤喜壬水。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "申月辛金，取土为用神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "酉")
        If flag Then
            ' The 酉 block for 辛 makes the same −5 split as 申, choosing water above and earth at or
            ' below.
            AnalysisText &= "辛金生于酉月(壬甲)：壬水洗淘，如见戊己，须甲制土，支成金局无壬须用丁火。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Only one pair is set in either branch, unlike most blocks, which set two.
                If BaZiPatternDeterminer.PillarIndex > -5 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    BaZiPatternDeterminer.TimeLabel &= "酉月辛金，取水为用神，辛金尤喜壬水。"
                Else
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "酉月辛金，取土为用神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "戌")
        If flag Then
            ' The 戌 block for 辛 uses a single cut-off of −8 and consults no tallies.
            AnalysisText &= "辛金生于戌月(壬甲)：九月辛金，火土为病，水木为药。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = −7 picks wood and water, while −8 picks only metal.
                If BaZiPatternDeterminer.PillarIndex > -8 Then
                    FourPillarsChart.SpareFlag19 = True
                    FourPillarsChart.SpareFlag20 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "戌月辛金，取木为用神，水为喜神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    BaZiPatternDeterminer.TimeLabel &= "戌月辛金，取金为用神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "亥")
        If flag Then
            ' The 亥, 子 and 丑 blocks for 辛 choose fire for any index above −10 and differ only in
            ' the low-index branch.
            AnalysisText &= "辛金生于亥月(壬丙)：先壬后丙，名金白水清，余皆酌用。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Fire is chosen for PillarIndex above −10, with wood added when ElementTally24 +
                ' ElementTally21 reaches 3. Example: PillarIndex = −9 with a sum of 3 sets 13/14
                ' and 21/22.
                If BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "亥月辛金，取火为用神，木为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Then
                    ' Same index range as the branch above, but the sum is below 3, so only the
                    ' fire pair is set.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "亥月辛金，取火为用神。"
                Else
                    ' At −10 or lower the tallies are ignored, and metal with earth are chosen.
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "亥月辛金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "子")
        If flag Then
            ' The 子 block for 辛 mirrors 亥 in every condition and flag set.
            AnalysisText &= "辛金生于子月(丙戊壬甲)：冬月辛金，不能缺丙火温暖，余皆酌用。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Example: PillarIndex = 0 with a wood-side sum of 1 goes to the ElseIf and sets
                ' only fire. −10 goes to Else.
                If BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "子月辛金，取火为用神，木为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "子月辛金，取火为用神。"
                Else
                    FourPillarsChart.SpareFlag17 = True
                    FourPillarsChart.SpareFlag18 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "子月辛金，取金为用神，土为喜神。"
                End If
            End If
        End If
        flag = (BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(4) = "丑")
        If flag Then
            ' The 丑 block for 辛 repeats the 亥 and 子 tests but changes the flags in its last
            ' branch.
            AnalysisText &= "辛金生于丑月(丙戊壬己)：冬月辛金，不能缺丙火温暖，丙先壬后，戊己次之，总之，丙火不可少也。"
            flag = (BaZiPatternDeterminer.PillarIndex <= 20 And BaZiPatternDeterminer.PillarIndex >= -20 And Not BaziChart.HasChosenFavouredGods)
            If flag Then
                ' Fire 13/14 is set in all three branches of this block, so the index and tally
                ' only decide whether wood or earth joins it.
                If BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag21 = True
                    FourPillarsChart.SpareFlag22 = True
                    BaZiPatternDeterminer.TimeLabel &= "丑月辛金，取火为用神，木为喜神。"
                ElseIf BaZiPatternDeterminer.PillarIndex > -10 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Then
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    BaZiPatternDeterminer.TimeLabel &= "丑月辛金，取火为用神。"
                Else
                    ' Unlike 亥 and 子, the low-index branch keeps the fire pair alongside earth
                    ' rather than choosing metal. Example: PillarIndex = −14 sets 13/14 and 15/16.
                    FourPillarsChart.SpareFlag13 = True
                    FourPillarsChart.SpareFlag14 = True
                    FourPillarsChart.SpareFlag15 = True
                    FourPillarsChart.SpareFlag16 = True
                    BaZiPatternDeterminer.TimeLabel &= "丑月辛金，取土为用神，火为喜神。"
                End If
            End If
        End If
    End Sub
End Module
