' Builds a text report of notable years for the chart held in BaziChart and leaves it in the
' module-level PendingText. A first loop works out three things for each year offset from 0 to 79
' plus the start age: the flowing year's stem and branch, the luck pillar in force, and ten-god
' labels measured against pillar index 5. A second loop tests each offset against a fixed set of
' rules built from LifeStageCalculator, StarRules, FourPillarsChart and PillarRelations, and gives
' each match its own text slot. Slots 1 to 19 are then joined between a fixed heading and a
' closing note, skipping a slot whose leading four characters repeat the slot before it.
Partial Module AlmanacNotes
    Public Sub BuildReport()
        ' Every per-year array has indices 0 to 91 and is indexed by year offset, so the offset
        ' range 0 to 79 plus startAge fits only while startAge is at most 12.
        Dim decadeStems(91) As String
        Dim decadeBranches(91) As String
        Dim luckStems(91) As String
        Dim luckBranches(91) As String
        Dim yearBranchGods(91) As String
        Dim yearStems(91) As String
        Dim yearBranches(91) As String
        Dim yearStemGods(91) As String
        Dim luckBranchGods(91) As String
        Dim luckStemGods(91) As String
        ' Slots 1 to 60 each hold the text of one matched rule; slot 0 is not used.
        Dim eventLines(60) As String
        Dim yearIndex As Short
        Dim lineIndex As Short
        Dim yearOffset As Short
        Dim startAge As Short
        ' Clearing is needed because matches are appended with &, so each slot must start empty.
        For lineIndex = 1 To 60
            eventLines(lineIndex) = ""
        Next lineIndex
        ' Resetting the shared PendingText makes the report replace earlier output instead of
        ' extending it.
        PendingText = ""
        PendingText = PendingText & "一生重大关口：   （君子问祸不问福，不走正道丢衣禄；损德毁誉事莫做，诚信仁义子孙足！）" & vbCrLf
        '是否超过命主生日
        If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or (BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay) Then
            ' The start age is one more than YearsToLuckStart when the luck change date falls
            ' earlier in the year than the lunar birthday. For example, change month 3, birth
            ' month 5 and YearsToLuckStart 4 give startAge 5, while change month 5 day 10 with a
            ' birthday on month 5 day 8 keeps 4.
            startAge = BaziChart.YearsToLuckStart + 1
        Else
            startAge = BaziChart.YearsToLuckStart
        End If

        yearOffset = 0
        ' Only the decade boundary offsets get a value below; every other slot stays empty.
        For lineIndex = 0 To 91
            decadeStems(lineIndex) = ""
            decadeBranches(lineIndex) = ""
        Next lineIndex

        ' The loop covers offsets 0 through 79 + startAge, the same range the rule loop reads;
        ' with startAge 5 that is 0 to 84.
        Do While yearOffset <> 80 + startAge
            ' Offsets up to and including startAge use the stem and branch at pillar indices 3 and
            ' 4 in place of a luck pillar.
            If yearOffset <= startAge Then '小于等于开运年之前
                luckStems(yearOffset) = BaziChart.PillarNames(3)
                luckBranches(yearOffset) = BaziChart.PillarNames(4)
            End If
            ' Each later block covers ten offsets and takes a luck pillar's first character as
            ' stem and its second as branch. With startAge 5, offsets 6 to 15 use LuckPillars(0),
            ' offsets 16 to 25 use LuckPillars(1), and offsets 76 to 84 use LuckPillars(7).
            If yearOffset > startAge And yearOffset <= startAge + 10 Then '找出大运起始年的大运
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(0), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If yearOffset > startAge + 10 And yearOffset <= startAge + 20 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(1), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If yearOffset > startAge + 20 And yearOffset <= startAge + 30 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(2), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If yearOffset > startAge + 30 And yearOffset <= startAge + 40 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(3), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If yearOffset > startAge + 40 And yearOffset <= startAge + 50 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(4), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If yearOffset > startAge + 50 And yearOffset <= startAge + 60 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(5), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If yearOffset > startAge + 60 And yearOffset <= startAge + 70 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(6), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If yearOffset > startAge + 70 And yearOffset <= startAge + 80 Then
                luckStems(yearOffset) = Mid(BaziChart.LuckPillars(7), 1, 1)
                luckBranches(yearOffset) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If

            ' The decade arrays mark each boundary offset startAge + 10k with LuckPillars(k). At
            ' startAge itself they therefore hold LuckPillars(0), while luckStems at that offset
            ' holds pillar index 3.
            If yearOffset = startAge Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(0), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If

            If yearOffset = startAge + 10 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(1), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If yearOffset = startAge + 20 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(2), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If yearOffset = startAge + 30 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(3), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If yearOffset = startAge + 40 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(4), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If yearOffset = startAge + 50 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(5), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If

            If yearOffset = startAge + 60 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(6), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If yearOffset = startAge + 70 Then
                decadeStems(yearOffset) = Mid(BaziChart.LuckPillars(7), 1, 1)
                decadeBranches(yearOffset) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If

            Dim branchNo As Short
            Dim stemNo As Short
            ' The year stem advances one step per offset from the stem of pillar index 1 and wraps
            ' into 1..10. For example, index 7 plus offset 13 gives 20, and 20 Mod 10 is 0, which
            ' becomes 10; index 7 plus offset 5 gives 12, which becomes 2.
            stemNo = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + yearOffset
            If stemNo > 10 Then
                stemNo = stemNo Mod 10
            End If
            If stemNo = 0 Then
                stemNo = 10
            End If
            ' The branch wraps the same way over 1..12: index 11 plus offset 3 gives 14, which
            ' becomes 2.
            branchNo = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + yearOffset
            If branchNo > 12 Then
                branchNo = branchNo Mod 12
            End If
            If branchNo = 0 Then
                branchNo = 12
            End If
            yearBranches(yearOffset) = BaziChart.EarthlyBranches(branchNo)
            yearStems(yearOffset) = BaziChart.HeavenlyStems(stemNo)
            ' All labels compare against the stem at pillar index 5, and a branch is labelled
            ' through HiddenStems(branch index, 1), its first hidden stem. Luck labels follow
            ' luckStems, so up to the start age they reflect pillar index 3.
            luckStemGods(yearOffset) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), luckStems(yearOffset))
            luckBranchGods(yearOffset) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(luckBranches(yearOffset)), 1))
            yearStemGods(yearOffset) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), yearStems(yearOffset))
            yearBranchGods(yearOffset) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(yearOffset)), 1))
            yearOffset = yearOffset + 1
        Loop

        ' lineIndex starts at 1 and advances after each match, so a year that matches several
        ' rules fills several consecutive slots with the same text.
        lineIndex = 1
        ' Each rule appends BaseYear + yearIndex, summed first because + binds tighter than &,
        ' followed by the year's stem and branch in parentheses. VB And and Or evaluate both
        ' sides, so every call in a condition runs at every offset.
        For yearIndex = 0 To 79 + startAge
            ' This rule matches the offset whose stem and branch equal pillar indices 7 and 8. It
            ' applies only when pillar 7's stem controls pillar 1's, pillars 8 and 2 pass
            ' IsBranchCompoundSetReversed, and PillarRelations.Branch2And8Combined is set.
            If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And LifeStageCalculator.IsBranchCompoundSetReversed(BaziChart.PillarNames(8), BaziChart.PillarNames(2)) And PillarRelations.Branch2And8Combined And BaziChart.PillarNames(7) = yearStems(yearIndex) And BaziChart.PillarNames(8) = yearBranches(yearIndex) Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' This rule matches offsets below 50 where the year stem controls pillar 1's stem and
            ' GetElementPhase, for pillar 2's branch element at the year branch, returns "墓".
            If LifeStageCalculator.IsStemControlling(yearStems(yearIndex), BaziChart.PillarNames(1)) And yearIndex < 50 And LifeStageCalculator.GetElementPhase(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), yearBranches(yearIndex)) = "墓" Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            '增加冲 to loop
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), yearStems(yearIndex)) Or LifeStageCalculator.IsStemControlling(yearStems(yearIndex), BaziChart.PillarNames(1))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), yearBranches(yearIndex)) And (yearIndex > 4 And yearIndex < 8 Or yearIndex > 50 And yearIndex < 58) Then
                ' Reached when pillar 1's stem and the year stem control each other in either
                ' direction, pillar 2's branch clashes with the year branch, and the offset is 5
                ' to 7 or 51 to 57. And binds tighter than Or, so the two windows stay separate.
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' The same control-and-clash test is applied to pillar pairs 3/4, 5/6 and 7/8, each
            ' with its own window: offsets 11 to 69, 5 to 59 and 29 to 75.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), yearStems(yearIndex)) Or LifeStageCalculator.IsStemControlling(yearStems(yearIndex), BaziChart.PillarNames(3))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), yearBranches(yearIndex)) And yearIndex > 10 And yearIndex < 70 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), yearStems(yearIndex)) Or LifeStageCalculator.IsStemControlling(yearStems(yearIndex), BaziChart.PillarNames(5))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(yearIndex)) And yearIndex > 4 And yearIndex < 60 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), yearStems(yearIndex)) Or LifeStageCalculator.IsStemControlling(yearStems(yearIndex), BaziChart.PillarNames(7))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(yearIndex)) And yearIndex > 28 And yearIndex < 76 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' From offset 2 on, this rule matches a year whose pillar repeats the luck pillar in
            ' force.
            If luckStems(yearIndex) = yearStems(yearIndex) And luckBranches(yearIndex) = yearBranches(yearIndex) And yearIndex > 1 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' From offset 3 on, the year stem must combine with pillar 3's stem and the year
            ' branch must six-combine with pillar 4's branch.
            If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), yearStems(yearIndex)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), yearBranches(yearIndex)) And yearIndex > 2 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' From offset 4 on, the luck and year stems control each other in either direction
            ' while their branches clash.
            If (LifeStageCalculator.IsStemControlling(luckStems(yearIndex), yearStems(yearIndex)) Or LifeStageCalculator.IsStemControlling(yearStems(yearIndex), luckStems(yearIndex))) And LifeStageCalculator.IsBranchClash(luckBranches(yearIndex), yearBranches(yearIndex)) And yearIndex > 3 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            '吉凶关系
            If FourPillarsChart.TenGodInStems(8) And StarRules.YangBladeScore <> 0 And luckStemGods(yearIndex) = "枭" And StarRules.IsYangBlade(BaziChart.PillarNames(5), luckBranches(yearIndex)) And yearIndex > 1 And yearIndex < 70 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' Pillar 8's text must differ from pillars 2, 4 and 6. After offset 28, the year
            ' branch must then equal the luck branch and clash with pillar 8.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(6) <> BaziChart.PillarNames(8) And _
                yearBranches(yearIndex) = luckBranches(yearIndex) And LifeStageCalculator.IsBranchClash(yearBranches(yearIndex), BaziChart.PillarNames(8)) And yearIndex > 28 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' Gender2 is compared as text. The female rule needs both stem labels to be "伤" in
            ' offsets 26 to 67, and the male rule below needs both to be "劫" in offsets 31 to 67.
            If yearStemGods(yearIndex) = "伤" And BaziChart.Gender2 = "女" And luckStemGods(yearIndex) = "伤" And yearIndex > 25 And yearIndex < 68 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            If yearStemGods(yearIndex) = "劫" And BaziChart.Gender2 = "男" And luckStemGods(yearIndex) = "劫" And yearIndex > 30 And yearIndex < 68 Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            ' Either order of the two labels counts, and the 17 to 59 window applies to both
            ' pairings, gated by TenGodInStems(1) or (3). The next rule has the same shape with
            ' TenGodInStems(4) or (8) and the labels "枭" and "食".
            If (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(3)) And ((yearStemGods(yearIndex) = "伤" And luckStemGods(yearIndex) = "官" Or yearStemGods(yearIndex) = "官" And luckStemGods(yearIndex) = "伤") And yearIndex > 16 And yearIndex < 60) Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
            If (FourPillarsChart.TenGodInStems(4) Or FourPillarsChart.TenGodInStems(8)) And ((yearStemGods(yearIndex) = "枭" And luckStemGods(yearIndex) = "食" Or yearStemGods(yearIndex) = "食" And luckStemGods(yearIndex) = "枭") And yearIndex > 16 And yearIndex < 60) Then
                eventLines(lineIndex) = eventLines(lineIndex) & BaseYear + yearIndex & "(" & yearStems(yearIndex) & yearBranches(yearIndex) & ")" & vbCrLf
                lineIndex = lineIndex + 1
            End If
        Next yearIndex

        ' Slot 1 is added unconditionally and adds nothing when no rule matched. Only slots up to
        ' 19 are read, so any match beyond the nineteenth slot never reaches the report.
        PendingText = PendingText & eventLines(1)
        For lineIndex = 2 To 19
            ' Mid(..., 1, 4) takes the first four characters, which is the year when it has four
            ' digits. Each slot is compared only with the slot just before it, and is added only
            ' when the two differ. Slots stay as filled, so a run of one year is added once.
            If Mid(eventLines(lineIndex - 1), 1, 4) <> Mid(eventLines(lineIndex), 1, 4) Then
                PendingText = PendingText & eventLines(lineIndex)
            End If
        Next lineIndex

        ' The closing note follows a blank line after the listed years.
        PendingText = PendingText & vbCrLf & "以上列出来的年份，命主或亲人一般有重大变化，也许是喜事，也许有凶灾。在这些年份最好做些走动、旅游、慈善事情等。" & vbCrLf
    End Sub

End Module
