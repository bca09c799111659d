' Builds the health section of a Bazi reading as one block of Chinese text. BuildHealthReport
' clears the shared counter FirstShortValue and the shared string PrimaryText, writes a fixed
' heading, then runs a long fixed sequence of independent If tests. The tests read values computed
' elsewhere: BaziChart pillar names and gender, FourPillarsChart counts and flags, StemBranchRules
' tallies and slot flags, StarRules star results and PillarRelations clash flags. Each test that
' passes raises the counter and appends a numbered line indented with two full-width spaces, so
' the numbering follows test order and has no gaps. The module values are read as they stand, so
' they need to hold the current chart before the call, and the result is read from PrimaryText
' afterward.
Partial Module BaziRemarks
    ''' <summary>
    ''' The method overwrites rather than appends, so text left in PrimaryText by an earlier call is
    ''' lost. On a chart where no test passes, the result is only the heading line. The tests do not
    ''' exclude one another, so one chart can collect many entries, including pairs whose conditions
    ''' coincide. VB And and Or do not short-circuit, so every operand of each condition is
    ''' evaluated, including the function calls.
    ''' </summary>
    Public Sub BuildHealthReport()

        ' The counter restarts at zero so the first entry that fires is numbered 1. For example,
        ' if only the second and fifth tests pass, they print as 1 and 2.
        FirstShortValue = 0
        PrimaryText = ""

        ' The heading is written unconditionally and is the only line not produced by a test.
        PrimaryText += "七、五行与病理趋向： （心平气和身自健，神宁无欲体永康）" & vbCrLf

        ' This sums two StemBranchRules tallies. For example, ElementTally25 = 2 and
        ' ElementTally28 = 1 give 3, which meets the threshold and adds entry 1 when it is the
        ' first to fire.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、比劫多，一生少病，体健聪明。" & vbCrLf
        End If

        ' Both virtue flags must be set. The same pair of flags is tested again further down: once
        ' for the female-only childbirth entry, and once with a zero-sum test for the negative
        ' cases.
        If (StarRules.HeavenlyVirtueFlag And StarRules.MonthlyVirtueFlag) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、柱临天月二德，终生少病，且一生无大灾祸。" & vbCrLf
        End If

        ' PillarNames(5) is treated as a stem, through GetStemElement, and PillarNames(4) as a
        ' branch, through GetBranchElement. The messages read them as the day element and the
        ' birth season. This test and the four that follow fire when both map to the same element:
        ' wood here, then fire, earth, metal and water.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、木命春生，体健聪明。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火命夏生，体健聪明。" & vbCrLf
        End If

        ' The earth case is looser than the others. It accepts a branch whose element is fire, or
        ' the branch 未 itself, instead of requiring an earth branch.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or BaziChart.PillarNames(4) = "未") Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、土命夏生，体健聪明。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金命秋生，体健聪明。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、水命冬生，体健聪明。" & vbCrLf
        End If

        ' Both bounds must hold. ElementTally44 must exceed 8 strictly, while ElementTally24 only
        ' needs to reach 2.
        If StemBranchRules.ElementTally44 > 8 And StemBranchRules.ElementTally24 >= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、命中印旺，平生少病。" & vbCrLf
        End If

        ' All six bounds must hold together. For example, ElementTotals(0) = 2, ElementTotals(3) =
        ' 3, ElementTotals(2) = 1 and TwelveStageCounts(2) + TwelveStageCounts(5) = 1 pass.
        ' Raising any one of them by one blocks the entry.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.ElementTotals(0) <= 2 And FourPillarsChart.ElementTotals(3) <= 3 And FourPillarsChart.ElementTotals(2) <= 2 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金弱遇火旺，血疾无疑。" & vbCrLf
        End If

        ' This test shares every bound with the previous one, but it compares the stem text
        ' directly with 辛 instead of going through GetStemElement.
        If BaziChart.PillarNames(5) = "辛" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.ElementTotals(0) <= 2 And FourPillarsChart.ElementTotals(3) <= 3 And FourPillarsChart.ElementTotals(2) <= 2 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金主肺，受火冲克，酒色成疾。" & vbCrLf
        End If

        ' Four element totals are checked at once. ElementTotals(0) must be at least 4, and the
        ' other three must stay at or below their small caps.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.ElementTotals(0) >= 4 And FourPillarsChart.ElementTotals(1) <= 2 And FourPillarsChart.ElementTotals(2) <= 1 And FourPillarsChart.ElementTotals(3) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、木被金伤，筋骨腰肋疼痛，易有肝胆惊悸、肺病、手足麻木等症状。" & vbCrLf
        End If

        ' This uses the combined total of indexes 1 and 3. For example, 1 + 1 = 2 passes, while 2
        ' + 1 = 3 fails even when ElementTotals(2) is large.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And (FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3)) <= 2 And FourPillarsChart.ElementTotals(2) >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火遭水克，眼目昏暗，应预防近视。" & vbCrLf
        End If

        ' The branch passes if its element is water or if it is exactly 丑. Both ElementTotals(3)
        ' and TenGodCounts(3) must be zero.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or BaziChart.PillarNames(4) = "丑") And FourPillarsChart.ElementTotals(3) = 0 And FourPillarsChart.TenGodCounts(3) = 0 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、冬生无火，下肢寒冷。" & vbCrLf
        End If

        ' A high ElementTally21 counts only when the ElementTally25 + ElementTally28 pair stays at
        ' 1 or less. Neither TenGodInBranches entry 9 nor 10 may be set.
        If StemBranchRules.ElementTally21 >= 3 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) <= 1 And FourPillarsChart.TenGodInBranches(9) = False And FourPillarsChart.TenGodInBranches(10) = False Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、枭神重重身又弱，多得肺病。" & vbCrLf
        End If

        ' At least one of the first three SlotFlags must be set. In addition, each of the two
        ' tally pairs needs at least one member reaching 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally43 >= 8 Or StemBranchRules.ElementTally42 >= 8) And (StemBranchRules.ElementTally46 >= 8 Or StemBranchRules.ElementTally50 >= 8) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日旺财官旺，折伤之疾。" & vbCrLf
        End If

        ' Any nonzero YangBladeScore counts here, together with any nonzero ElementTally24. The
        ' score-of-3 entry further down can fire on the same chart.
        If (StarRules.YangBladeScore <> 0) And (StemBranchRules.ElementTally24 <> 0) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、羊刃逢印，终贵有病（身上可能有不大不小的暗疾）。" & vbCrLf
        End If

        ' The outer parentheses close before the last two terms. Every link is And, so all the
        ' conditions must still hold together: stem 癸, one of four branches, a zero
        ' TwelveStageCounts sum, ElementTotals(2) ≤ 2, and a sum of at least 4 with each of its
        ' two parts at least 1.
        If (BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 And FourPillarsChart.ElementTotals(2) <= 2 And (FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4)) >= 4) And FourPillarsChart.ElementTotals(3) >= 1 And FourPillarsChart.ElementTotals(4) >= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火土焦干癸水，眼目之疾。" & vbCrLf
        End If

        ' The stem must be 庚, and either of two TenGodCounts entries must be nonzero.
        ' ElementTotals(3) must be strictly greater than ElementTotals(0).
        If BaziChart.PillarNames(5) = "庚" And (FourPillarsChart.TenGodCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(4) <> 0) And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") And FourPillarsChart.ElementTotals(3) > FourPillarsChart.ElementTotals(0) And FourPillarsChart.ElementTotals(2) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、丙丁火克害庚金，大肠有疾。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And (FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4)) >= 4 And FourPillarsChart.ElementTotals(2) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火土印绶，热则痰，燥则身痒。" & vbCrLf
        End If

        ' Each disjunct pairs a StemTenGodFlags row with a BranchTenGodFlags row. Stem row 0 goes
        ' with branch row 0, stem row 1 with branch row 1, and stem row 2 with branch row 3. In
        ' each pair, stem column 4 must be set together with branch column 8 or 10.
        If (FourPillarsChart.StemTenGodFlags(0, 4) And (FourPillarsChart.BranchTenGodFlags(0, 8) Or FourPillarsChart.BranchTenGodFlags(0, 10))) Or (FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(1, 8) Or FourPillarsChart.BranchTenGodFlags(1, 10))) Or (FourPillarsChart.StemTenGodFlags(2, 4) And (FourPillarsChart.BranchTenGodFlags(3, 8) Or FourPillarsChart.BranchTenGodFlags(3, 10))) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、食神坐劫财或偏印，防寿有损。" & vbCrLf
        End If

        ' This and the later 壬癸 earth test share the bound ElementTotals(0) + ElementTotals(2) ≤
        ' 2. The later test also needs ElementTotals(4) ≥ 4, so it only ever fires alongside this
        ' one.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) <= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金水枯伤，肾必虚。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金水伤官，寒则冷嗽，热则痰火。" & vbCrLf
        End If

        ' Column 1 and column 2 must each be present somewhere among stem row 2, branch row 2 or
        ' branch row 3. They may sit in different rows.
        If (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(3, 1)) And (FourPillarsChart.StemTenGodFlags(2, 2) Or FourPillarsChart.BranchTenGodFlags(2, 2) Or FourPillarsChart.BranchTenGodFlags(3, 2)) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日时官杀杂乱，疾病交加。" & vbCrLf
        End If

        ' The same two TenGodInStems entries are tested again further down for the thin-build
        ' entry, so these two lines always appear together.
        If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(8) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、枭夺食而有病。" & vbCrLf
        End If

        ' Any nonzero GoldenGodCount qualifies, provided the branch at PillarNames(4) has water as
        ' its element.
        If StarRules.GoldenGodCount <> 0 And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金神遇水，贫寒带疾之人。" & vbCrLf
        End If

        ' This overlaps other tests. A chart with ElementTally21 = 4 satisfies this entry and the
        ' later ElementTally21 ≥ 4 entry, so it receives both lines.
        If FourPillarsChart.BranchTenGodFlags(2, 8) Or StemBranchRules.ElementTally21 >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日坐枭或枭重者，因食而疾。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.ElementTotals(4) >= 4 And (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) <= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、壬癸加土旺，下肢虚耗。" & vbCrLf
        End If

        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.ElementTotals(2) >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金遇旺水，伤筋骨之疾。" & vbCrLf
        End If

        ' All four TwelveStageCounts entries must be nonzero. Having only the first pair or only
        ' the second pair is not enough.
        If FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0 And FourPillarsChart.TwelveStageCounts(6) <> 0 And FourPillarsChart.TwelveStageCounts(7) <> 0 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、亥子加巳午，防眼疾。" & vbCrLf
        End If

        ' Columns 8 and 4 must occupy stem rows 1 and 2, in either order.
        If (FourPillarsChart.StemTenGodFlags(1, 8) And FourPillarsChart.StemTenGodFlags(2, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.StemTenGodFlags(2, 8)) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、枭食夹日，易遭伤病或牢役之灾。" & vbCrLf
        End If

        ' SlotFlags 3 or 4 must be set, the two tallies must sum to at least 3, and one of the two
        ' other tallies must reach 8.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 3 And (StemBranchRules.ElementTally48 >= 8 Or StemBranchRules.ElementTally45 >= 8) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日弱食伤重，头昏之疾。" & vbCrLf
        End If

        If BaziChart.PillarNames(5) = "甲" And FourPillarsChart.ElementTotals(3) >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、甲木遇火多，多犯神经之疾。" & vbCrLf
        End If

        ' The two counts are summed. For example, 2 + 1 = 3 fires this entry, while 1 + 1 does
        ' not.
        If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(12)) >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、柱中亥子多者，主疝气。" & vbCrLf
        End If

        ' This test and the next share the branch list and the ElementTotals(3) ≥ 4 bound. They
        ' split on whether the stem is 甲 or 乙, so at most one of them fires.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌") And FourPillarsChart.ElementTotals(3) >= 4 And Not BaziChart.PillarNames(5) = "甲" And Not BaziChart.PillarNames(5) = "乙" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、柱中火多，易得肺炎，鼻炎，必有伤身之苦或火灾。" & vbCrLf
        End If

        ' Beyond the shared bounds, the 甲/乙 case also needs ElementTally24 + ElementTally21 to be
        ' exactly zero.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌") And FourPillarsChart.ElementTotals(3) >= 4 And (BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙") And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 Then
            FirstShortValue += 1
            ' No line break is written here. The line ends only through one of the two gender
            ' branches below: a bare break for 男, or an extra sentence plus break for 女.
            PrimaryText += "　　" & FirstShortValue & "、甲乙日遇柱中火多，无水相济，主痰多气喘，咯血，中风，皮肤干燥。"
            If BaziChart.Gender2 = "男" Then
                PrimaryText += vbCrLf
            End If

            If BaziChart.Gender2 = "女" Then
                PrimaryText += "女人主血气欠调，月经不顺，易流产。" & vbCrLf
            End If
        End If

        ' The first tally sum must be at least 3 and the second must equal exactly 1. The branch
        ' must be 寅 or 卯, TenGodInStems(2) must be set, and the stem must be 乙.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1) And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And FourPillarsChart.TenGodInStems(2) And BaziChart.PillarNames(5) = "乙" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、乙木旺，辛金弱，应预防皮肤过敏。" & vbCrLf
        End If

        ' A zero sum of the two virtue flags is read as neither being set. This is the complement
        ' of the earlier both-flags test, except for the case where exactly one flag is set.
        If FourPillarsChart.TenGodInStems(3) And BaziChart.Gender2 = "女" And (StarRules.HeavenlyVirtueFlag + StarRules.MonthlyVirtueFlag) = 0 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、女犯伤官，产厄带疾。" & vbCrLf
        End If

        If (StarRules.HeavenlyVirtueFlag And StarRules.MonthlyVirtueFlag) And (BaziChart.Gender2 = "女") Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、女命逢天月二德，大多生产顺利。" & vbCrLf
        End If

        ' The test requires a female chart and a zero virtue sum. It also requires IsGouSha or
        ' IsJiaoSha to hold for PillarNames(2) against PillarNames(6), and again against
        ' PillarNames(8). Each call receives the gender code and the parity, 0 or 1, of the branch
        ' index of PillarNames(2). Because the operators do not short-circuit, all four calls run
        ' even when the chart is male.
        If ((StarRules.HeavenlyVirtueFlag + StarRules.MonthlyVirtueFlag) = 0 And BaziChart.Gender2 = "女") And (StarRules.IsGouSha(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) Or StarRules.IsJiaoSha(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2)) And (StarRules.IsGouSha(BaziChart.PillarNames(2), BaziChart.PillarNames(8), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) Or StarRules.IsJiaoSha(BaziChart.PillarNames(2), BaziChart.PillarNames(8), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2)) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日时犯勾绞，多产厄。" & vbCrLf
        End If

        ' Both TwelveStageCounts entries must be nonzero, and the chart must be female.
        If FourPillarsChart.TwelveStageCounts(4) <> 0 And FourPillarsChart.TwelveStageCounts(10) <> 0 And BaziChart.Gender2 = "女" Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、女犯卯酉主坠胎克子，肋疾血刺。" & vbCrLf
        End If

        ' ElementTally27 must be strictly below ElementTally24. When the two are equal, the entry
        ' does not fire.
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodStrengthFlags(7, 0) And StemBranchRules.ElementTally27 < StemBranchRules.ElementTally24 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、伤官制伏太过，防伤残目疾，足跛之疾。" & vbCrLf
        End If

        ' A YangBladeScore of 3 or more adds this entry on top of the earlier nonzero-score test,
        ' when that test's other condition also holds.
        If StarRules.YangBladeScore >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、羊刃重重三四，必防盲聋之疾。" & vbCrLf
        End If

        If StemBranchRules.ElementTally27 >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、伤官重重，防腰脚骨伤病。" & vbCrLf
        End If

        ' All three stem flags must be set together: column 3 in rows 0 and 2, and column 2 in row
        ' 1.
        If FourPillarsChart.StemTenGodFlags(0, 3) And FourPillarsChart.StemTenGodFlags(2, 3) And FourPillarsChart.StemTenGodFlags(1, 2) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、伤官夹杀，易伤残。" & vbCrLf
        End If

        ' TenGodCounts(1) must be nonzero, the stem must be 戊, and at least one of the first three
        ' SlotFlags must be set. These are the same slot flags used by the earlier fractures test.
        If FourPillarsChart.TenGodCounts(1) <> 0 And BaziChart.PillarNames(5) = "戊" And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、身旺甲木为七杀，处衰地，脑瓜不灵活，易受坏人鼓动利用，应预防脑疾。" & vbCrLf
        End If

        ' Either of two TenGodCounts entries suffices. The branch must be 寅 or 卯, with a low
        ' ElementTotals(4) and a high ElementTotals(1).
        If (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6)) <> 0 And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And FourPillarsChart.ElementTotals(4) <= 2 And FourPillarsChart.ElementTotals(1) >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、八字中戊己土被木克，肠胃不好。" & vbCrLf
        End If

        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And FourPillarsChart.ElementTotals(3) >= 4 And FourPillarsChart.ElementTotals(2) = 0 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、戊己日干，柱中火多火旺，应预防皮肤过敏。" & vbCrLf
        End If

        ' SpareFlag19 is used as a plain condition alongside the stem flag and the tally threshold
        ' of 8.
        If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag19 And StemBranchRules.ElementTally48 >= 8 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、食神有力或食神为喜用，胃口好，容易发胖。" & vbCrLf
        End If

        ' ElementTally41 must exceed 8 strictly, while the second tally only needs to reach 3.
        If FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally41 > 8 And StemBranchRules.ElementTally21 >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、偏印有力，体格较瘦。" & vbCrLf
        End If

        If FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally22 >= 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、七杀健旺，体格较瘦。" & vbCrLf
        End If

        ' Both counts only need to be nonzero, so one occurrence of each is enough.
        If FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、支有子未（子未相穿脾胃不佳），体格较瘦。" & vbCrLf
        End If

        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(4) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、食神逢枭，体格较瘦。" & vbCrLf
        End If

        ' The same tally pair as the opening entry is used, but with a higher bar. For example, 3
        ' + 1 = 4 passes here and also fires the opening ≥ 3 test.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 4 And (StemBranchRules.ElementTally47 >= 8 Or StemBranchRules.ElementTally49 >= 8) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、比劫健旺，少食伤，不容易发胖。" & vbCrLf
        End If

        If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And FourPillarsChart.ElementTotals(2) >= 4 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、戊己日干，柱中水多，应预防皮肤过敏。" & vbCrLf
        End If

        ' Any chart that fires this entry also fires the earlier ElementTally21 ≥ 3 entry.
        If StemBranchRules.ElementTally21 >= 4 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、八字中偏印多，肠胃不好。" & vbCrLf
        End If

        ' Every term is an exact equality. A chart with ElementTally22 = 2, or with the first sum
        ' equal to 4, gets no entry.
        If (StemBranchRules.ElementTally22 = 1 And BaziChart.PillarNames(5) = "己" And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 2) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、一杀三财双火主目疾。" & vbCrLf
        End If

        ' The entry needs PillarNames(4) to be 亥, 子 or 丑, and the wood and fire totals together to
        ' be 2 or less.
        If Not BaziChart.PillarNames(4) = "未" And Not BaziChart.PillarNames(4) = "戌" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3)) <= 2 Then
            FirstShortValue += 1
            ' The sentence is left open so that a suffix chosen by stem, and for some stems by
            ' gender, can finish the line.
            PrimaryText += "　　" & FirstShortValue & "、火太弱，应预防心脏病，败血病，关节炎，脚气，眼疾等疾病，年纪轻或正值壮年，主肠胃不好。"

            ' For 甲/乙 and 庚/辛, the suffix ends the line whatever the gender. For 丙/丁, 戊/己 and 壬/癸,
            ' a female chart gets the extra sentence, while a male chart gets only the line break.
            If BaziChart.PillarNames(5) = "甲" Or BaziChart.PillarNames(5) = "乙" Then
                PrimaryText += "容易生胆结石，出雀斑，易患忧郁症。" & vbCrLf
            End If

            If BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁" Then
                If BaziChart.Gender2 = "女" Then
                    PrimaryText += "妇女易患妇女病，如子宫、乳房等部位。也易患内分比泌系统疾病。" & vbCrLf
                End If

                If BaziChart.Gender2 = "男" Then
                    PrimaryText += vbCrLf
                End If
            End If

            If BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己" Then
                If BaziChart.Gender2 = "女" Then
                    PrimaryText += "妇女易患妇女病，如子宫、乳房等部位。也易患内分比泌系统疾病。" & vbCrLf
                End If

                If BaziChart.Gender2 = "男" Then
                    PrimaryText += vbCrLf
                End If
            End If

            If BaziChart.PillarNames(5) = "庚" Or BaziChart.PillarNames(5) = "辛" Then
                PrimaryText += "容易感冒，或患肺炎、肠炎。" & vbCrLf
            End If

            If BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸" Then
                If BaziChart.Gender2 = "女" Then
                    PrimaryText += "妇女易患妇女病，如子宫、乳房等部位。也易患内分比泌系统疾病。" & vbCrLf
                End If

                If BaziChart.Gender2 = "男" Then
                    PrimaryText += vbCrLf
                End If
            End If
        End If

        ' The entry needs PillarNames(4) to be 申 or 酉, and the wood and water totals together to
        ' be 2 or less.
        If BaziChart.PillarNames(4) <> "未" And BaziChart.PillarNames(4) <> "辰" And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "水" And (FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(2)) <= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、木太弱，多有头晕，目眩，气血不调，两鬓消疏而发稀，神经痛的现象，如果严重的话，多有肝胆疾病，腿足损伤等。" & vbCrLf
        End If

        ' The entry needs PillarNames(4) to be 巳, 午 or 未 with a non-metal branch element, and
        ' ElementTotals(0) to be 1 or less.
        If BaziChart.PillarNames(4) <> "丑" And BaziChart.PillarNames(4) <> "戌" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And FourPillarsChart.ElementTotals(0) <= 1 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金太弱，应多注意气虚，咳嗽，皮肤干燥，骨节疼痛，大肠泄痢便血，并常有呼吸不畅，常受感冒之患，如果严重的话，有得肺病的可能。" & vbCrLf
        End If

        ' The entry needs PillarNames(4) to be 寅 or 卯 with a branch element that is neither earth
        ' nor fire, and the fire and earth totals together to be 2 or less.
        If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "火" And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4)) <= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、土太弱，时有面黄，减食，肢体怠惰，喜卧嗜睡，多思足虑，不喜动作的现象，并会有浮肿，脚气，齿痛的毛病，如果严重一点的话，有患消化系统，皮肤病的可能。" & vbCrLf
        End If

        If BaziChart.PillarNames(4) <> "丑" And BaziChart.PillarNames(4) <> "辰" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2) <= 2 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、水太弱，应预防肾脏炎，脑溢血，近视，泌尿系统之疾病。" & vbCrLf
        End If

        ' In VB, And binds tighter than Or, so the bracket means (fire stem and wood branch) or
        ' (wood stem and fire branch). The ElementTotals sum of at least 5 then applies to both
        ' cases. The next three tests follow the same pattern for other element pairs.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(3) >= 5 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、木火相生而太旺，应预防火气上升，目赤，偏头痛，耳鸣，眩晕，注意散漫，心脏有压迫感，呼吸急迫等症状，此外有便秘，下肢麻木，风湿等。" & vbCrLf
        End If

        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And FourPillarsChart.ElementTotals(4) + FourPillarsChart.ElementTotals(3) >= 5 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火土相生而太旺，常觉症状有胃部胀满，食量虽不异常但稍进食即感饱满或重压，咯气，恶心等。" & vbCrLf
        End If

        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2) >= 5 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、金水相生而太旺，应多注意气滞，哮喘，咳嗽，鼻塞，微觉烦躁不安，往往自觉胸下有创伤，并有呼吸急迫，口渴的现象，尤其在寒冷的冬季注意保暖。" & vbCrLf
        End If

        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") And FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(2) >= 5 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、水木相生而太旺，应多注意胃虚，恶心，口臭，咯气，并有食欲减退，身体衰弱，脉沉弱，腹部软弱无力，颜面缺乏血色等疾病。" & vbCrLf
        End If

        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土") And FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(4) >= 5 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、土金相生而太旺，气常多虚，常有腹满，便秘，口渴等症状。" & vbCrLf
        End If

        ' Either net flag must be set, and any one of the six PillarRelations clash flags is
        ' enough.
        If (StarRules.HasHeavenNet Or StarRules.HasEarthNet) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、命中带罗网，刑，宜多防伤病之灾。" & vbCrLf
        End If

        ' This and the next four tests use exact equality with 3. A count of 4 produces no entry.
        If FourPillarsChart.TwelveStageCounts(4) = 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、三卯凶恶多。" & vbCrLf
        End If

        If FourPillarsChart.TwelveStageCounts(5) = 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、三辰好斗伤。" & vbCrLf
        End If

        If FourPillarsChart.TwelveStageCounts(6) = 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、三巳多刑害。" & vbCrLf
        End If

        If FourPillarsChart.TenGodCounts(8) = 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、三辛寿数长。" & vbCrLf
        End If

        If FourPillarsChart.TenGodCounts(4) = 3 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、三丁多恶灾，手足也自伤。" & vbCrLf
        End If

        ' This needs at least 3 in ElementTally24, and IsStemBranchPair must return False for the
        ' stem at PillarNames(5) and the branch at PillarNames(4).
        If StemBranchRules.ElementTally24 >= 3 And Not LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、日干不得令，印多生身，身体好，平生少病。" & vbCrLf
        End If

        If FourPillarsChart.StemTenGodFlags(1, 7) Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、月上印生身，身体好，平生少病。" & vbCrLf
        End If

        ' ElementTotals(3) must be exactly 1, so a chart with zero fire does not fire this entry,
        ' and ElementTotals(4) must be at least 4. This is the last test, so its entry carries the
        ' highest number when it fires.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.ElementTotals(3) = 1 And FourPillarsChart.ElementTotals(4) >= 4 Then
            FirstShortValue += 1
            PrimaryText += "　　" & FirstShortValue & "、火弱土旺或火少土多，视力差，应预防高血压。" & vbCrLf
        End If
    End Sub
End Module
