' Builds the career and official-rank part of a chart reading by testing many independent rules
' against one already computed chart and appending a numbered line to PrimaryText for each rule
' that matches. Each rule reads shared state held by BaziChart, FourPillarsChart, StarRules,
' StemBranchRules, PillarRelations and BaZiPatternDeterminer, so those must be filled in before
' this runs. The shared counter _retryCount numbers the lines and continues from whatever value it
' already holds. After the last rule the method calls four more appenders in a fixed order and
' then joins TertiaryText onto the end.
Partial Module CareerReportBuilder

    ''' <summary>
    ''' The rules are tested one after another and none depends on another, so several can match and
    ''' each match adds its own line. The conditions use And and Or rather than AndAlso and OrElse,
    ''' so every operand, including each helper call, is evaluated even when an earlier part has
    ''' already settled the result. The shown strings place the year stem and branch at
    ''' PillarNames(1) and (2), the month at (3) and (4), the day at (5) and (6) and the hour at (7)
    ''' and (8). PillarGanZhi(1) to (4) hold the year, month, day and hour pillars.
    ''' </summary>
    Public Sub AppendFortuneRemarks()
        ' All three parts must hold: the day stem's element is water, the month branch's element
        ' is metal, and entry 4 of ElementTotals is zero.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And (FourPillarsChart.ElementTotals(4) = 0) Then
            ' Every matched rule first increments the Short counter and then uses its new value as
            ' the line number. If the counter is 3 on entry, the first match writes "4、".
            _retryCount = _retryCount + 1S
            ' Each line has the form: two full-width spaces, the number, "、", the remark text,
            ' then CrLf. Every rule below uses this same form, so each remark sits on its own
            ' line.
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中金水相生，登玉殿尽忠言。" & ControlChars.CrLf
        End If
        ' The two stem flags must come from the year row (0) and the month row (1), in either
        ' order. A chart that sets both flags in the same row does not match.
        If (FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.StemTenGodFlags(1, 7)) Or (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(1, 1)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官印生岁月，玉堂之职。" & ControlChars.CrLf
        End If
        ' Each listed day stem is paired with its own TwelveStageCounts entry. A day stem not in
        ' the list (乙, 丁, 戊, 庚) can never satisfy this part. Once the stem part matches,
        ' ProsperityCount must be nonzero and at least one of SlotFlags 1, 2 or 3 must be set.
        If (((BaziChart.PillarNames(5) = "甲") And (FourPillarsChart.TwelveStageCounts(12) <> 0)) Or ((BaziChart.PillarNames(5) = "丙") And (FourPillarsChart.TwelveStageCounts(9) <> 0)) Or ((BaziChart.PillarNames(5) = "己") And (FourPillarsChart.TwelveStageCounts(8) <> 0)) Or ((BaziChart.PillarNames(5) = "辛") And (FourPillarsChart.TwelveStageCounts(5) <> 0)) Or ((BaziChart.PillarNames(5) = "壬") And (FourPillarsChart.TwelveStageCounts(3) <> 0)) Or ((BaziChart.PillarNames(5) = "癸") And (FourPillarsChart.TwelveStageCounts(2) <> 0))) And (StarRules.ProsperityCount <> 0) And (StemBranchRules.SlotFlags(2) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(3)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、得禄与其合禄，居官必高。" & ControlChars.CrLf
        End If
        ' Needs both a nonzero GoldenGodCount and ten-god 7 showing among the stems.
        If (StarRules.GoldenGodCount <> 0) And FourPillarsChart.TenGodInStems(7) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、金神带印，内阁高参。" & ControlChars.CrLf
        End If
        ' Only the month row (1) is read, in both the stem flags and the branch flags. Either flag
        ' 1 or 2 on the stem with flag 7 or 8 on the branch matches, and so does the reverse
        ' arrangement.
        If ((FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And (FourPillarsChart.BranchTenGodFlags(1, 7) Or FourPillarsChart.BranchTenGodFlags(1, 8))) Or ((FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 8)) And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月带官印，慷慨聪明，见识高，智谋佳。" & ControlChars.CrLf
        End If
        ' All three parts must hold: a nonzero GeneralStarCount, a nonzero DeathGodCount, and any
        ' one of the four FirstElementFlags.
        If (StarRules.GeneralStarCount <> 0) And (StarRules.DeathGodCount <> 0) And (PillarRelations.FirstElementFlags(0) Or PillarRelations.FirstElementFlags(1) Or PillarRelations.FirstElementFlags(2) Or PillarRelations.FirstElementFlags(3)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、将星若与亡神临，为国家栋梁。" & ControlChars.CrLf
        End If
        ' The text names the month and hour stems, and the code reads stem row 1 for the month and
        ' stem row 2 for the hour. That shows the stem flags carry no day row, so stem row 2 is
        ' the hour.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.StemTenGodFlags(2, 4) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月上七杀，时上有食神制，日元强，必为将相，有勇有谋。" & ControlChars.CrLf
        End If
        ' All three ten-gods 1, 2 and 8 must show among the stems together. Two of them are not
        ' enough.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(8) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、偏印见官杀混杂，多成多败之命或者谋划多落实少。" & ControlChars.CrLf
        End If
        ' Two or more is the threshold here, so a count of exactly 2 already matches.
        If StarRules.CanopyCount >= 2S Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、无论男女，八字中华盖占了二个或二个以上，并不一定很好，往往抓不住机遇；常常好事落空，平生至少有一次比较好的发展或者进取的机遇错过了。" & ControlChars.CrLf
            ' Of all the rules in this method, only this one sets IsActive. The flag stays True
            ' for whatever reads it later, because nothing here resets it.
            IsActive = True
        End If
        ' Stem and branch rows are paired as 0 with 0, 1 with 1 and 2 with 3, so each test
        ' compares a stem with the branch of the same pillar. Branch row 2 is the day branch and
        ' has no stem partner. The same pairing is used again in later rules.
        If (FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 1)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(1, 1)) Or (FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 1)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神坐正官，富贵。" & ControlChars.CrLf
        End If
        ' Exact two-character matches on the day and hour pillars. This rule involves no other
        ' data.
        If (FourPillarsChart.PillarGanZhi(3) = "癸未") And (FourPillarsChart.PillarGanZhi(4) = "庚申") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日时为癸未庚申，易逢盗贼，或伤身破财。" & ControlChars.CrLf
        End If
        ' The sum of ElementTally24 and ElementTally21 must be at least 3. For example, 2 + 1
        ' passes and 1 + 1 fails. Ten-god 5 or 6 must also show among the stems, and
        ' ElementTally22 must be zero.
        If ((StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 3S) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (StemBranchRules.ElementTally22 = 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中印多财露，太公八十遇文王，晚年可遇贵人，堪负重任。（事业大发）" & ControlChars.CrLf
        End If
        ' Each IsCanopyStar call compares a pillar branch against the year branch (2) or the day
        ' branch (6), and each call is paired with ten-god 7 on that same pillar's branch row. The
        ' year branch is checked only against the day branch, and the day branch only against the
        ' year branch, so no branch is ever tested against itself.
        If (StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And FourPillarsChart.BranchTenGodFlags(0, 7)) Or ((StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And FourPillarsChart.BranchTenGodFlags(1, 7)) Or (StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And FourPillarsChart.BranchTenGodFlags(2, 7)) Or ((StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And FourPillarsChart.BranchTenGodFlags(3, 7)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、华盖与印星共会，管仲佐霸良臣。" & ControlChars.CrLf
        End If
        ' One of SlotFlags 0 to 2 must be set. In addition, a single pillar must carry stem flag 2
        ' and branch flag 10 together, using the same-pillar row pairing as above.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And ((FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 10)) Or (FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.BranchTenGodFlags(1, 10)) Or (FourPillarsChart.StemTenGodFlags(2, 2) And FourPillarsChart.BranchTenGodFlags(3, 10))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日主旺，七杀羊刃同柱，权威显赫，掌生杀之权。" & ControlChars.CrLf
        End If
        ' This rule checks the year, month and hour pillars, matching the three stem-flag rows.
        ' For each one, the stem flag, the pillar's own GetLifeStage2 result equal to "墓" and a
        ' yang stem must all hold on that same pillar.
        If (FourPillarsChart.StemTenGodFlags(0, 2) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓") And (LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳")) Or (FourPillarsChart.StemTenGodFlags(1, 2) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓") And (LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳")) Or (FourPillarsChart.StemTenGodFlags(2, 2) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓") And (LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳")) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀坐墓，易犯官司，且子息艰难。" & ControlChars.CrLf
        End If
        ' Stem ten-gods 2 and 4 must both show, and both YangBladeScore and GeneralStarCount must
        ' be nonzero.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And (StarRules.YangBladeScore <> 0) And (StarRules.GeneralStarCount <> 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、干透食神七杀，带羊刃将星，必任高官要职。" & ControlChars.CrLf
        End If
        ' 甲寅 in the year with 癸丑 in the day or hour matches, and so does the reverse. The month
        ' branch's element must also be fire.
        If (((FourPillarsChart.PillarGanZhi(1) = "甲寅") And ((FourPillarsChart.PillarGanZhi(3) = "癸丑") Or (FourPillarsChart.PillarGanZhi(4) = "癸丑"))) Or ((FourPillarsChart.PillarGanZhi(1) = "癸丑") And ((FourPillarsChart.PillarGanZhi(3) = "甲寅") Or (FourPillarsChart.PillarGanZhi(4) = "甲寅")))) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中甲寅癸丑处休囚，僧道之命。" & ControlChars.CrLf
        End If
        ' The day and hour branches must hold 卯 and 辰 in either order. A year stem or a day stem
        ' of 乙 is enough.
        If ((BaziChart.PillarNames(1) = "乙") Or (BaziChart.PillarNames(5) = "乙")) And (((BaziChart.PillarNames(6) = "卯") And (BaziChart.PillarNames(8) = "辰")) Or ((BaziChart.PillarNames(6) = "辰") And (BaziChart.PillarNames(8) = "卯"))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱或日柱天干为乙，日支和时支为卯辰，家中出媒婆，巫婆，药婆之人。" & ControlChars.CrLf
        End If
        ' The first part requires 甲寅 in one pillar and 乙卯 in a different pillar, and it checks
        ' every ordered pair of distinct pillars. The second part compares the day branch index
        ' with the day stem index, wrapping by 12. For example, a branch index of 2 and a stem
        ' index of 10 give 2 − 10 = −8, and −8 + 12 = 4, so the check passes. A branch index of 9
        ' and a stem index of 5 pass through the first form.
        If (((FourPillarsChart.PillarGanZhi(1) = "甲寅") And ((FourPillarsChart.PillarGanZhi(2) = "乙卯") Or (FourPillarsChart.PillarGanZhi(3) = "乙卯") Or (FourPillarsChart.PillarGanZhi(4) = "乙卯"))) Or ((FourPillarsChart.PillarGanZhi(2) = "甲寅") And ((FourPillarsChart.PillarGanZhi(1) = "乙卯") Or (FourPillarsChart.PillarGanZhi(3) = "乙卯") Or (FourPillarsChart.PillarGanZhi(4) = "乙卯"))) Or ((FourPillarsChart.PillarGanZhi(3) = "甲寅") And ((FourPillarsChart.PillarGanZhi(2) = "乙卯") Or (FourPillarsChart.PillarGanZhi(1) = "乙卯") Or (FourPillarsChart.PillarGanZhi(4) = "乙卯"))) Or ((FourPillarsChart.PillarGanZhi(4) = "甲寅") And ((FourPillarsChart.PillarGanZhi(2) = "乙卯") Or (FourPillarsChart.PillarGanZhi(3) = "乙卯") Or (FourPillarsChart.PillarGanZhi(1) = "乙卯")))) And ((BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) - BaziChart.GetStemIndex(BaziChart.PillarNames(5)) = 4) Or (BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) + 12 - BaziChart.GetStemIndex(BaziChart.PillarNames(5)) = 4)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱中有甲寅乙卯，日柱又为甲辰旬，主门户出长发师姑之人。" & ControlChars.CrLf
        End If
        ' Requires a 癸 year stem and nonzero TwelveStageCounts entries 12, 1 and 9 together.
        If (BaziChart.PillarNames(1) = "癸") And (FourPillarsChart.TwelveStageCounts(12) <> 0) And (FourPillarsChart.TwelveStageCounts(1) <> 0) And (FourPillarsChart.TwelveStageCounts(9) <> 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年干为癸，地支见亥子申，水无土制约，一生奔波不定。" & ControlChars.CrLf
        End If
        ' Each FirstElementFlags index is paired with one fixed year-pillar element: 0 with 木, 1
        ' with 火, 2 with 土 and 3 with 金. Only the matching pair counts.
        If (PillarRelations.FirstElementFlags(0) And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木")) Or (PillarRelations.FirstElementFlags(1) And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火")) Or (PillarRelations.FirstElementFlags(2) And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "土")) Or (PillarRelations.FirstElementFlags(3) And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金")) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、三合局克年柱纳音，多为军人商人之命。" & ControlChars.CrLf
        End If
        ' This is the only rule here that reads Gender2. A male chart with the same pillars never
        ' matches.
        If (BaziChart.Gender2 = "女") And (FourPillarsChart.PillarGanZhi(3) = "丁巳") And (FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、丁巳日丁未时，聪明诗书之女。" & ControlChars.CrLf
        End If
        ' ElementGenerates is read as "first argument generates the second", going by the text.
        ' The chain year→month, month→day and day→hour must hold at all three links. Breaking any
        ' one link fails the rule.
        If LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2))) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、纳音年生月，月生日，日生时，难得富贵。" & ControlChars.CrLf
        End If
        ' The same chain is run in reverse with the arguments swapped. A chart can match this rule
        ' or the one above, and both only if the elements allow generation in both directions.
        If LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2))) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、纳音月生年，日生月，时生日，富贵进发之相。" & ControlChars.CrLf
        End If
        ' Mixes the year pillar's element with the day stem's element. IsStemControlling is given
        ' the month stem and then the day stem, which matches the text's "月干克日干".
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2))) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)), LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))) And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱纳音克月柱纳音，生日干，月干克日干，富贵得官之命。" & ControlChars.CrLf
        End If
        ' Ten-god 5 or 6 must show in the stems, while ten-gods 1 and 2 must both be absent. At
        ' least one of ElementTally23 or ElementTally22 must be nonzero.
        If StarRules.FortuneStar And StarRules.VirtueStar And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And ((StemBranchRules.ElementTally23 <> 0) Or (StemBranchRules.ElementTally22 <> 0)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、福德见财而官隐，居极高之任。" & ControlChars.CrLf
        End If
        ' ElementTally23, ElementTally22 and ElementTally24 must all be nonzero. ElementTally26 or
        ' ElementTally30 must also be nonzero, stem ten-god 3 must show, and stem ten-god 1 must
        ' not.
        If FourPillarsChart.TenGodInStems(3) And Not FourPillarsChart.TenGodInStems(1) And (StemBranchRules.ElementTally23 <> 0) And (StemBranchRules.ElementTally22 <> 0) And (StemBranchRules.ElementTally24 <> 0) And ((StemBranchRules.ElementTally26 <> 0) Or (StemBranchRules.ElementTally30 <> 0)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官透，正官隐，遇杀印财而位重权高。" & ControlChars.CrLf
        End If
        ' Branch row 2 is the day branch, which the text calls "日坐官".
        If FourPillarsChart.TenGodInStems(4) And (StarRules.YangBladeScore <> 0) And FourPillarsChart.BranchTenGodFlags(2, 1) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神带刃日坐官，官居一品。" & ControlChars.CrLf
        End If
        ' ElementTally42 must be strictly greater than 8, so 8 itself fails. The sum of
        ' ElementTally23 and ElementTally33 must also be exactly zero.
        If (StemBranchRules.ElementTally42 > 8S) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally33) = 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱杀旺，身旺为清官。" & ControlChars.CrLf
        End If
        ' The six Clashed flags cover every pair among the four branches 2, 4, 6 and 8, so any
        ' single clash satisfies that part. It is also gated by YangBladeScore, KuiGangCount and
        ' SlotFlags 2 to 4.
        If (StarRules.YangBladeScore <> 0) And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(2)) And (StarRules.KuiGangCount <> 0) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、柱中羊刃三刑自刑魁罡全，边疆发迹。" & ControlChars.CrLf
        End If
        ' IsProsperityBranch is always given the day stem. IsTravelHorse takes the year branch or
        ' the day branch as its reference. The last alternative needs no prosperity test at all:
        ' two travel-horse hits, one on the hour branch and one on the day branch, are enough.
        If (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)))) Or (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) Or ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、日时临马位，为官多清贵。" & ControlChars.CrLf
        End If
        ' Void tests for each branch row use the day pillar, and for the month and hour branches
        ' also the year pillar, as reference. The year branch is tested only against the day
        ' pillar. The day branch row is not tested, because its reference pillar would be its own.
        If ((FourPillarsChart.BranchTenGodFlags(0, 2) Or FourPillarsChart.BranchTenGodFlags(0, 1)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2))) Or ((FourPillarsChart.BranchTenGodFlags(1, 2) Or FourPillarsChart.BranchTenGodFlags(1, 1)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)))) Or ((FourPillarsChart.BranchTenGodFlags(3, 2) Or FourPillarsChart.BranchTenGodFlags(3, 1)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官杀落空亡，易失权位，不宜官场。" & ControlChars.CrLf
        End If
        ' Needs both FirstElementFlags(0) and a metal day stem.
        If PillarRelations.FirstElementFlags(0) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、庚辛局全巳酉丑，位重权高。" & ControlChars.CrLf
        End If
        ' ElementTally45 must exceed 8, the four tallies 23, 22, 33 and 32 must sum to zero, and
        ' ElementTally27 plus ElementTally29 must reach 2. NobleCount is then used directly as a
        ' truth value rather than compared.
        If ((StemBranchRules.ElementTally45 > 8S) And ((((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) + StemBranchRules.ElementTally33) + StemBranchRules.ElementTally32) = 0) And ((StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) >= 2S)) And StarRules.NobleCount Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官见贵者，官高而足。" & ControlChars.CrLf
        End If
        ' Each branch is paired with the travel-horse test from the other reference branches and
        ' with the day stem's prosperity test on that same branch. This is close to the earlier
        ' horse-and-prosperity rule, but it also covers the month branch and the year branch, so
        ' both can add lines for one chart.
        If ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) Or ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、禄马同位，官高位显。" & ControlChars.CrLf
        End If
        ' The hour stem row (2) or the hour branch row (3) must carry flag 1. The ElementTally43
        ' threshold is strictly greater than 8.
        If (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.BranchTenGodFlags(3, 1)) And (StemBranchRules.ElementTally43 > 8S) And (StemBranchRules.ElementTally27 = 0) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、真官时遇，命强，晚岁封官。" & ControlChars.CrLf
        End If
        ' IsPillarFlag16 comes from BaZiPatternDeterminer. The year branch must form no
        ' combination with the month, day or hour branch.
        If BaZiPatternDeterminer.IsPillarFlag16 And Not PillarRelations.Branch2And4Combined And Not PillarRelations.Branch2And6Combined And Not PillarRelations.Branch2And8Combined And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、真马月承时健，晚岁迁升金玉之职。" & ControlChars.CrLf
        End If
        ' Reuses the six pairwise clash flags together with stem ten-god 1 and the same
        ' ElementTally43 > 8 and SlotFlags 0 to 2 gates used above.
        If FourPillarsChart.TenGodInStems(1) And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed) And (StemBranchRules.ElementTally43 > 8S) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、贵压三刑，执法有权。" & ControlChars.CrLf
        End If
        ' Ten-gods 5 and 6 must each be counted at least twice, so a 2-and-1 split fails. The
        ' month branch's element must also be fire.
        If (FourPillarsChart.TenGodCounts(5) >= 2S) And (FourPillarsChart.TenGodCounts(6) >= 2S) And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、戊己多且处相地，主有财富。" & ControlChars.CrLf
        End If
        ' Stem index 5 or less marks the text's "前五位". All four stems must pass, so a single stem
        ' with index 6 rejects the chart. The hour branch must also be the year stem's prosperity
        ' branch.
        If StarRules.IsProsperityBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) And (BaziChart.GetStemIndex(BaziChart.PillarNames(1)) <= 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(3)) <= 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(5)) <= 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(7)) <= 5S) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱天干为前五位，时支为年干之禄，主门出清贵显赫之人。" & ControlChars.CrLf
        End If
        ' This mirrors the rule above with index greater than 5. A chart can satisfy only one of
        ' the two stem conditions. Here any clash or combination among the four branches
        ' qualifies.
        If (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch6And8Clashed Or PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And8Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) And (BaziChart.GetStemIndex(BaziChart.PillarNames(1)) > 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(3)) > 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(5)) > 5S) And (BaziChart.GetStemIndex(BaziChart.PillarNames(7)) > 5S) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱天干为后五位，地支有刑或冲，易遭匪盗横事。" & ControlChars.CrLf
        End If
        ' Exact matches on the month, day and hour pillars. The year pillar is not read.
        If (FourPillarsChart.PillarGanZhi(2) = "癸巳") And (FourPillarsChart.PillarGanZhi(3) = "乙卯") And (FourPillarsChart.PillarGanZhi(4) = "丙戌") Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、癸巳与乙卯，时上丙戌，九流之人。" & ControlChars.CrLf
        End If
        ' ElementTally23 must be nonzero and ElementTally27 must be zero. Then, for one branch, a
        ' travel-horse hit and the day stem's GetLifeStage2 result equal to "帝" must fall on that
        ' same branch.
        If ((StemBranchRules.ElementTally23 <> 0) And (StemBranchRules.ElementTally27 = 0)) And ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "帝")) Or ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "帝")) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "帝")) Or ((StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "帝"))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、马逢帝旺，柱无伤害，加官进职。" & ControlChars.CrLf
        End If
        ' Only the combination flags that include the day branch (6) are read here.
        If FourPillarsChart.TenGodInStems(2) And (StarRules.KuiGangCount <> 0) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、魁罡带杀逢冲战，性高强而掌生杀之权。" & ControlChars.CrLf
        End If
        ' ElementTally29 is taken as a truth value inside the And chain, so any nonzero count
        ' passes. ElementTally21 must be zero.
        If FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally29 And (StemBranchRules.ElementTally21 = 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、杀有食而无枭，不掌生杀之权，必兵刑之任。" & ControlChars.CrLf
        End If
        ' Needs month stem flag 7 together with SpareFlag15.
        If FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.SpareFlag15 Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、正印月逢，官居翰林。" & ControlChars.CrLf
        End If
        ' A flag 5 or 6 stem must sit in the row just before a flag 7 stem: year then month, or
        ' month then hour.
        If ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And FourPillarsChart.StemTenGodFlags(1, 7)) Or ((FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And FourPillarsChart.StemTenGodFlags(2, 7)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、先财后印，官居一岁升。" & ControlChars.CrLf
        End If
        ' Needs a nonzero ElementTally24 and a ProsperityCount of at least 2.
        If (StemBranchRules.ElementTally24 <> 0) And (StarRules.ProsperityCount >= 2) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、禄多有印相扶，职高位显。" & ControlChars.CrLf
        End If
        ' YangBladeScore and ElementTally22 must both be exactly zero, along with stem ten-gods 1
        ' and 7 both showing.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(7) And (StarRules.YangBladeScore = 0) And (StemBranchRules.ElementTally22 = 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、官印无刃无杀，官居高位而清。" & ControlChars.CrLf
        End If
        ' All four pillars must pass IsKuiGang. Three out of four is not enough.
        If StarRules.IsKuiGang(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And StarRules.IsKuiGang(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) And StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsKuiGang(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、魁罡四日最为贤，叠叠重重掌大权。" & ControlChars.CrLf
        End If
        ' HarmonyScore of 2 or more, with stem ten-gods 2 and 4 both showing.
        If FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And (FourPillarsChart.HarmonyScore >= 2S) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、七杀有制，禄丰，干上食神支常合，儿孙个个作官人。" & ControlChars.CrLf
        End If
        ' AllYang together with ElementTally41 greater than 8 and ElementTally29 equal to zero.
        If FourPillarsChart.AllYang And (StemBranchRules.ElementTally41 > 8S) And (StemBranchRules.ElementTally29 = 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、四柱纯阳偏印重，位高身显。" & ControlChars.CrLf
        End If
        ' Flags 2 and 7 must meet inside one pillar, one on the stem and the other on the branch,
        ' in either order. The row pairing is the same as in the earlier same-pillar rules.
        If (FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 7)) Or (FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.BranchTenGodFlags(0, 2)) Or ((FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.BranchTenGodFlags(1, 7)) Or (FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.BranchTenGodFlags(1, 2))) Or ((FourPillarsChart.StemTenGodFlags(2, 2) And FourPillarsChart.BranchTenGodFlags(3, 7)) Or (FourPillarsChart.StemTenGodFlags(2, 7) And FourPillarsChart.BranchTenGodFlags(3, 2))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、杀印同位，心胆粗壮，运亨便有军中职。" & ControlChars.CrLf
        End If
        ' Needs stem ten-god 3, a nonzero ElementTally26 or ElementTally30, and SpareFlag21 or
        ' SpareFlag22.
        If FourPillarsChart.TenGodInStems(3) And ((StemBranchRules.ElementTally26 <> 0) Or (StemBranchRules.ElementTally30 <> 0)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、伤官见财，官高而财足。" & ControlChars.CrLf
        End If
        ' Four gates must all hold: stem ten-god 4, ElementTally48 over 8, a nonzero
        ' TravelHorseCount and a nonzero ProsperityCount.
        If FourPillarsChart.TenGodInStems(4) And (StemBranchRules.ElementTally48 > 8S) And (StarRules.TravelHorseCount <> 0) And (StarRules.ProsperityCount <> 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神生旺带禄马，文为两省之职，武为两省驻军。" & ControlChars.CrLf
        End If
        ' Only day stems 癸 and 甲 qualify, and then stem ten-gods 4 and 7 must both show.
        If ((BaziChart.PillarNames(5) = "癸") Or (BaziChart.PillarNames(5) = "甲")) And FourPillarsChart.TenGodInStems(4) And FourPillarsChart.TenGodInStems(7) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、食神带合，为官当权有印。" & ControlChars.CrLf
        End If
        ' Both measures must reach 2. ElementTally24 of 2 with YangBladeScore of 1 fails.
        If (StemBranchRules.ElementTally24 >= 2S) And (StarRules.YangBladeScore >= 2S) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、刃重逢印，有百计之谋。" & ControlChars.CrLf
        End If
        ' The month stem row (1) and the hour stem row (2) must both carry flag 1, and
        ' YangBladeScore must be nonzero.
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.StemTenGodFlags(2, 1) And (StarRules.YangBladeScore <> 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、支刃干官，时月重逢官必显。" & ControlChars.CrLf
        End If
        ' This rule uses GetLifeStage, not the GetLifeStage2 used elsewhere, and compares the
        ' result with "长". For each branch, IsStudyHall, IsTravelHorse and the day stem's stage on
        ' that branch must all agree on the same pillar.
        If (StarRules.IsStudyHall(BaziChart.PillarNames(5), BaziChart.PillarNames(1), BaziChart.PillarNames(2)) And StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) = "长")) Or ((StarRules.IsStudyHall(BaziChart.PillarNames(1), BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or StarRules.IsStudyHall(BaziChart.PillarNames(5), BaziChart.PillarNames(3), BaziChart.PillarNames(4))) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "长")) Or (StarRules.IsStudyHall(BaziChart.PillarNames(1), BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) = "长")) Or ((StarRules.IsStudyHall(BaziChart.PillarNames(1), BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Or StarRules.IsStudyHall(BaziChart.PillarNames(5), BaziChart.PillarNames(7), BaziChart.PillarNames(8))) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.GetLifeStage(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) = "长")) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、马星学堂居长生，才能之官。" & ControlChars.CrLf
        End If
        ' The day stem's nobleman test is applied to the month branch only.
        If FourPillarsChart.StemTenGodFlags(1, 1) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、登金步玉，贵人头上带官星(月逢天乙贵人)。" & ControlChars.CrLf
        End If
        ' Stem ten-god 2 together with a nonzero GoldenGodCount. This parallels the earlier
        ' GoldenGodCount rule that uses ten-god 7.
        If FourPillarsChart.TenGodInStems(2) And (StarRules.GoldenGodCount <> 0) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、金神带杀，定为官贵。" & ControlChars.CrLf
        End If
        ' Month stem flag 2, month branch flag 7 and hour stem flag 3 must all be set.
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.BranchTenGodFlags(1, 7) And FourPillarsChart.StemTenGodFlags(2, 3) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、月杀印而时伤官，必得高官之任。" & ControlChars.CrLf
        End If
        ' Either the day pillar is 癸巳 with a 巳 month branch, or it is 壬午 with a 午 month branch.
        ' Ten-god 5 or 6 and ten-god 7 or 8 must also show in the stems.
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And (((FourPillarsChart.PillarGanZhi(3) = "癸巳") And (BaziChart.PillarNames(4) = "巳")) Or ((FourPillarsChart.PillarGanZhi(3) = "壬午") And (BaziChart.PillarNames(4) = "午"))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、财官双美，透财印，居省脑之官。" & ControlChars.CrLf
        End If
        ' Needs year stem flag 7 together with month stem flag 1.
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(1, 1) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年正印，月正官，任教育之职。" & ControlChars.CrLf
        End If
        ' The year branch must be 亥 and either the day or the hour branch must be 寅.
        If (BaziChart.PillarNames(2) = "亥") And ((BaziChart.PillarNames(6) = "寅") Or (BaziChart.PillarNames(8) = "寅")) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年支为亥，日支或时支为寅，多能滋养他人。" & ControlChars.CrLf
        End If
        ' Same form as the rule above, with 巳 on the year branch and 申 on the day or hour branch.
        If (BaziChart.PillarNames(2) = "巳") And ((BaziChart.PillarNames(6) = "申") Or (BaziChart.PillarNames(8) = "申")) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年支为巳，日支或时支为申，奔波之象。" & ControlChars.CrLf
        End If
        ' Five year-stem and partner-stem pairs are listed: 己 with 甲, 乙 with 庚, 辛 with 丙, 丁 with
        ' 壬, and 癸 with 戊. The partner may be the day stem or the hour stem. Each pair accepts its
        ' own set of month branches. For example, 乙 with 庚 accepts only 申 or 酉.
        If ((BaziChart.PillarNames(1) = "己") And ((BaziChart.PillarNames(5) = "甲") Or (BaziChart.PillarNames(7) = "甲")) And ((BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(4) = "未"))) Or ((BaziChart.PillarNames(1) = "乙") And ((BaziChart.PillarNames(5) = "庚") Or (BaziChart.PillarNames(7) = "庚")) And ((BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(4) = "酉"))) Or ((BaziChart.PillarNames(1) = "辛") And ((BaziChart.PillarNames(5) = "丙") Or (BaziChart.PillarNames(7) = "丙")) And ((BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(4) = "酉"))) Or ((BaziChart.PillarNames(1) = "丁") And ((BaziChart.PillarNames(5) = "壬") Or (BaziChart.PillarNames(7) = "壬")) And ((BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(4) = "卯"))) Or ((BaziChart.PillarNames(1) = "癸") And ((BaziChart.PillarNames(5) = "戊") Or (BaziChart.PillarNames(7) = "戊")) And ((BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(4) = "卯"))) Then
            _retryCount = _retryCount + 1S
            PrimaryText = PrimaryText & "　　" & _retryCount & "、年柱天干为阴干，日时中有阳干作合，且有气，官贵之兆。" & ControlChars.CrLf
        End If
        ' These four calls always run after the rules above, so anything they add to PrimaryText
        ' follows the numbered list.
        AppendOfficialNotes()
        BuildFortuneText()
        AppendMoreRemarks()
        AppendFinalRemarks()
        ' TertiaryText is joined last, after an extra line break. Calling this method a second
        ' time would append a second set of lines to PrimaryText.
        PrimaryText = PrimaryText & ControlChars.CrLf & TertiaryText
    End Sub

End Module
