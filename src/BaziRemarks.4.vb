Partial Module BaziRemarks

    ''' <summary>
    ''' Conditions use VB's And and Or, which do not short-circuit, so every operand is evaluated
    ''' even when the result is already settled. Where no parentheses group them, And binds tighter
    ''' than Or. The recurring form X = 0 = False parses as (X = 0) = False, meaning X is nonzero: a
    ''' count of 2 gives (2 = 0) = False, then False = False, which is True. As the remark texts
    ''' show, PillarNames 1/2, 3/4, 5/6 and 7/8 are the stem and branch of the year, month, day and
    ''' hour pillars, and PillarGanZhi 1 to 4 are those pillars as two-character strings.
    ''' </summary>
    Public Sub AppendHealthWarnings()
        ' Polarity is read from the day stem (PillarNames(5)) only, and both TenGodInStems flags
        ' must also be set.
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" And FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(2) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、伤官合杀，有伤灾或残疾在身。" & vbCrLf
        End If

        ' TenGodCounts is indexed in stem order from 甲 = 1 to 癸 = 10, as the remark texts here
        ' show (1, 2, 5 and 6 are 甲, 乙, 戊 and 己). This rule therefore needs all four of those
        ' stems present at least once.
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(2) <> 0 And FourPillarsChart.TenGodCounts(5) <> 0 And FourPillarsChart.TenGodCounts(6) <> 0 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、戊己甲乙，头面有伤，或中风。" & vbCrLf
        End If

        ' Index 7 is 庚 in that stem order, so any counted 庚 together with a 甲 day stem is enough.
        If FourPillarsChart.TenGodCounts(7) = 0 = False And BaziChart.PillarNames(5) = "甲" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日干甲木见庚，易伤头。" & vbCrLf
        End If

        ' Each IsOvercomingPair call passes the day stem with three of the four branch names (2,
        ' 4, 6, 8). The four calls cover every choice of three branches, and any one true call
        ' suffices. A nonzero YangBladeScore is required, which makes this rule and the next
        ' mutually exclusive.
        If FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore = 0 = False And (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = True Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = True Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = True Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = True) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、羊刃七杀，财旺居三合，主伤残。" & vbCrLf
        End If


        ' This uses the same stem flag as the rule above but needs YangBladeScore to be exactly
        ' zero, so at most one of the two blade rules is appended.
        If FourPillarsChart.TenGodInStems(2) And StarRules.YangBladeScore = 0 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、有杀无刃必伤身。" & vbCrLf
        End If

        ' Both thresholds are inclusive. The SlotFlags alternative is parenthesised so it is
        ' required together with both tallies instead of standing alone as an Or branch.
        If StemBranchRules.ElementTally22 >= 3 And StemBranchRules.ElementTally42 >= 8 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、身弱杀多杀旺，防伤残之灾。" & vbCrLf
        End If

        ' With no parentheses, And binds first, so this is twelve flag-and-combination pairs
        ' joined by Or. Rows 0 and 1 of BranchTenGodFlags pair with Branch2And4Combined, rows 1
        ' and 2 with Branch4And6Combined, and rows 2 and 3 with Branch6And8Combined. Each pairing
        ' is checked at columns 9 and 10.
        If FourPillarsChart.BranchTenGodFlags(0, 9) = True And PillarRelations.Branch2And4Combined = True Or FourPillarsChart.BranchTenGodFlags(0, 10) = True And PillarRelations.Branch2And4Combined = True Or FourPillarsChart.BranchTenGodFlags(1, 9) = True And PillarRelations.Branch2And4Combined = True Or FourPillarsChart.BranchTenGodFlags(1, 10) = True And PillarRelations.Branch2And4Combined = True Or FourPillarsChart.BranchTenGodFlags(1, 9) = True And PillarRelations.Branch4And6Combined = True Or FourPillarsChart.BranchTenGodFlags(1, 10) = True And PillarRelations.Branch4And6Combined = True Or FourPillarsChart.BranchTenGodFlags(2, 9) = True And PillarRelations.Branch4And6Combined = True Or FourPillarsChart.BranchTenGodFlags(2, 10) = True And PillarRelations.Branch4And6Combined = True Or FourPillarsChart.BranchTenGodFlags(2, 9) = True And PillarRelations.Branch6And8Combined = True Or FourPillarsChart.BranchTenGodFlags(2, 10) = True And PillarRelations.Branch6And8Combined = True Or FourPillarsChart.BranchTenGodFlags(3, 9) = True And PillarRelations.Branch6And8Combined = True Or FourPillarsChart.BranchTenGodFlags(3, 10) = True And PillarRelations.Branch6And8Combined = True Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、比劫被冲克，伤手足兄弟。" & vbCrLf
        End If

        ' This uses the same tallies and thresholds as the next rule plus a SlotFlags requirement.
        ' Whenever it fires, the next rule fires too, and the chart gets two consecutive numbered
        ' entries.
        If StemBranchRules.ElementTally21 >= 3 And StemBranchRules.ElementTally41 >= 8 And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、枭重者而身弱，容易肺部上的毛病！" & vbCrLf
        End If

        If StemBranchRules.ElementTally21 >= 3 And StemBranchRules.ElementTally41 >= 8 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、枭多枭旺，必主伤残。" & vbCrLf
        End If

        ' And binds before Or, so any one of the three stem-flag and branch-flag pairs is enough.
        ' Each pair needs column 8 on the stem side and column 2 on the branch side.
        If FourPillarsChart.StemTenGodFlags(0, 8) = True And FourPillarsChart.BranchTenGodFlags(0, 2) = True Or FourPillarsChart.StemTenGodFlags(1, 8) = True And FourPillarsChart.BranchTenGodFlags(1, 2) = True Or FourPillarsChart.StemTenGodFlags(2, 8) = True And FourPillarsChart.BranchTenGodFlags(3, 2) = True Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、枭坐七杀，防止有伤身之苦。" & vbCrLf
        End If

        ' & binds tighter than =, so the fetal stem and branch are joined before the comparison.
        ' The month pillar is read at index 2, so this rule does not imply the day or hour rule below.
        If (BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) = "戊寅" Or BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) = "己卯") And (FourPillarsChart.PillarGanZhi(2) = "戊寅" Or FourPillarsChart.PillarGanZhi(2) = "己卯") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、胎元和月柱逢戊寅或己卯，家中长辈有人有大疾。" & vbCrLf
        End If

        ' A match in either the day or the hour pillar (GanZhi 3 or 4) fires this rule. It can
        ' fire alongside the fetal-pillar rules around it, giving separate numbered entries.
        If FourPillarsChart.PillarGanZhi(3) = "戊寅" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "戊寅" Or FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱或时柱逢戊寅或己卯，自己或配偶有暗疾。" & vbCrLf
        End If

        ' And binds before Or. A 戊寅 fetal pillar needs 己卯 in one of the four pillars, and a 己卯
        ' fetal pillar needs 戊寅. For example, fetal 戊寅 with a 己卯 hour pillar fires, but fetal 戊寅
        ' with a 戊寅 day pillar does not.
        If BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) = "戊寅" And (FourPillarsChart.PillarGanZhi(1) = "己卯" Or FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") Or BaziChart.FetalPillars(0) & BaziChart.FetalPillars(1) = "己卯" And (FourPillarsChart.PillarGanZhi(1) = "戊寅" Or FourPillarsChart.PillarGanZhi(2) = "戊寅" Or FourPillarsChart.PillarGanZhi(3) = "戊寅" Or FourPillarsChart.PillarGanZhi(4) = "戊寅") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、四柱和胎元戊寅己卯全见，家中必出大风疾之人。" & vbCrLf
        End If

        ' A 辛 day stem is excluded. Otherwise 丙子 in either the day or the hour pillar is enough.
        If BaziChart.PillarNames(5) <> "辛" And (FourPillarsChart.PillarGanZhi(3) = "丙子" Or FourPillarsChart.PillarGanZhi(4) = "丙子") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱或时柱为丙子，防水厄。" & vbCrLf
        End If

        ' This is the same shape as the rule above, with 壬 excluded and 丁亥 as the pillar string.
        If BaziChart.PillarNames(5) <> "壬" And (FourPillarsChart.PillarGanZhi(3) = "丁亥" Or FourPillarsChart.PillarGanZhi(4) = "丁亥") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱或时柱为丁亥，防水厄。" & vbCrLf
        End If

        ' Both pillars must match at once, with 庚午 in the day slot and 辛巳 in the hour slot. The
        ' reverse placement does not fire.
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱庚午，时柱辛巳，多有心血之症。" & vbCrLf
        End If

        ' This adds a condition on TrueSolarYear. The comparison is strict, so the year 1990
        ' itself does not qualify.
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "甲申" And BaziChart.TrueSolarYear > 1990 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱乙酉，时柱甲申，小儿时多有肝风。" & vbCrLf
        End If

        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日柱辛卯，时柱庚寅，易染肺病。" & vbCrLf
        End If

        ' No single pillar string can equal both 己卯 and 己酉, so this needs the two in different
        ' pillars. Their order among the four pillars does not matter.
        If (FourPillarsChart.PillarGanZhi(1) = "己卯" Or FourPillarsChart.PillarGanZhi(2) = "己卯" Or FourPillarsChart.PillarGanZhi(3) = "己卯" Or FourPillarsChart.PillarGanZhi(4) = "己卯") And (FourPillarsChart.PillarGanZhi(1) = "己酉" Or FourPillarsChart.PillarGanZhi(2) = "己酉" Or FourPillarsChart.PillarGanZhi(3) = "己酉" Or FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、柱中己卯己酉相见，自己或家中人有腰病或跛脚之患。" & vbCrLf
        End If

        ' The year branch is PillarNames(2). 巳 in either the day branch (6) or the hour branch (8)
        ' completes the rule.
        If BaziChart.PillarNames(2) = "申" And (BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(8) = "巳") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为申，日支或时支为巳，肢体易受伤。" & vbCrLf
        End If

        ' This compares elements, not names. GetStemElement maps the year, day and hour stems (1,
        ' 5, 7) to element strings, so any wood year stem with a metal day or hour stem fires it.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "金") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年干为木，日或时干为金，头面易伤。" & vbCrLf
        End If

        ' Inside the first parentheses, And binds before Or, which accepts 寅 and 卯 in either order
        ' across the day and hour branches. PillarElementCounts slots 0, 1 and 3 must sum to zero,
        ' while slots 2 and 4 each need at least one. For example, counts (0,0,2,0,2) fire, but
        ' (0,0,4,0,0) does not.
        If (BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "卯" Or BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) = "寅") And FourPillarsChart.PillarElementCounts(0) + FourPillarsChart.PillarElementCounts(1) + FourPillarsChart.PillarElementCounts(3) = 0 And FourPillarsChart.PillarElementCounts(2) >= 1 And FourPillarsChart.PillarElementCounts(4) >= 1 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、四柱纳音全为水土，日时地支为寅卯，一生患有咳嗽风痰之疾。" & vbCrLf
        End If

        ' GetPillarElement takes a whole GanZhi string and returns its nayin element. Each
        ' alternative ties one pillar's water nayin to that same pillar's branch being 辰: month
        ' GanZhi(2) with PillarNames(4), day (3) with (6), and hour (4) with (8). A water day
        ' pillar with a 辰 hour branch does not fire.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "土" And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(2)) = "水" And BaziChart.PillarNames(4) = "辰" Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "水" And BaziChart.PillarNames(6) = "辰" Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "水" And BaziChart.PillarNames(8) = "辰") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱纳音为土，其它三柱纳音有水，且此三柱中有辰，谓之水土同见辰位，主男子有小肠腹急之病，女子血海有病。" & vbCrLf
        End If

        ' ElementTotals runs metal, wood, water, fire, earth, as the texts of the clash rules
        ' below show. This rule needs an earth day stem and a metal total of at least 3.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.ElementTotals(0) >= 3 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、旺金泄土多伤残。" & vbCrLf
        End If

        ' This needs a metal nayin for the year pillar plus the exact pillar 辛亥 on the day or
        ' hour.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (FourPillarsChart.PillarGanZhi(3) = "辛亥" Or FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱纳音为金，日柱或时柱为辛亥，防瘫患之疾。" & vbCrLf
        End If

        ' The line continuation keeps the day and hour alternatives inside the outer parentheses.
        ' Each alternative ties that pillar's water nayin to its own branch being 申 or 酉, and a
        ' metal year nayin is required in either case.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "金" And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "水" And (BaziChart.PillarNames(6) = "申" Or BaziChart.PillarNames(6) = "酉") _
        Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "水" And (BaziChart.PillarNames(8) = "申" Or BaziChart.PillarNames(8) = "酉")) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱纳音为金，日柱或时柱纳音为水，且地支是申或酉，主生阴病。" & vbCrLf
        End If

        ' TwelveStageCounts is indexed in branch order from 子 = 1 to 亥 = 12, as the texts show (寅
        ' 3, 巳 6, 申 9), so this rule needs all three branches present. It implies the next rule,
        ' so such a chart receives both entries.
        If FourPillarsChart.TwelveStageCounts(3) = 0 = False And FourPillarsChart.TwelveStageCounts(6) = 0 = False And FourPillarsChart.TwelveStageCounts(9) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、寅巳申三刑全，易受外伤，防官灾牢役。" & vbCrLf
        End If

        ' Only 巳 (6) and 申 (9) are needed here.
        If FourPillarsChart.TwelveStageCounts(6) = 0 = False And FourPillarsChart.TwelveStageCounts(9) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、支有申巳，四肢易受伤或手脚有病，如关节炎、肩周炎之类。" & vbCrLf
        End If

        ' The five clash rules share one form. The month branch (PillarNames(4)) must belong to
        ' one of the two clashing elements, and each of those elements must total at least 2.
        ' Several can fire together: a metal month branch with metal 2, wood 3 and fire 2 fires
        ' both this rule and the next. These rules also set IsActive.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And FourPillarsChart.ElementTotals(0) >= 2 And FourPillarsChart.ElementTotals(1) >= 2 Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、金木相战，应预防腰痛和肝胆之疾。" & vbCrLf
        End If

        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And FourPillarsChart.ElementTotals(0) >= 2 And FourPillarsChart.ElementTotals(3) >= 2 Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、火金相战，应预防心肺之疾。" & vbCrLf
        End If

        ' Indices 2 and 3 are water and fire in the ElementTotals order.
        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水") And FourPillarsChart.ElementTotals(2) >= 2 And FourPillarsChart.ElementTotals(3) >= 2 Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、水火相战，应预防心脏、血液系统之疾或视力不佳。" & vbCrLf
        End If

        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土") And FourPillarsChart.ElementTotals(2) >= 2 And FourPillarsChart.ElementTotals(4) >= 2 Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、土水相战，应预防肾脏及泌尿系统之疾。" & vbCrLf
        End If

        If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土") And FourPillarsChart.ElementTotals(1) >= 2 And FourPillarsChart.ElementTotals(4) >= 2 Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、木土相战，应预防脾胃之疾或皮肤病。" & vbCrLf
        End If

        ' BranchTally uses 1 metal, 2 wood, 3 water, 4 fire, 5 earth, as the texts of these five
        ' rules line up. Each rule needs its element's stems present, its own tally at most 10,
        ' one controlling tally above 15, and the two controlling tallies together above 45. For
        ' example, water stems with tallies of water 8, fire 30 and earth 20 give 8 ≤ 10, 20 > 15
        ' and 50 > 45, so the rule fires.
        If (FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) = 0) = False And BaZiPatternDeterminer.BranchTally(3) <= 10 And BaZiPatternDeterminer.BranchTally(5) > 15 And (BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(5) > 45) Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、天干水太弱，在土、火旺之岁运易引发肾脏系统的疾病。" & vbCrLf
        End If

        ' Fire version: 丙 or 丁 present (3, 4), a fire tally of at most 10, water above 15, and
        ' metal plus water above 45.
        If (FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) = 0) = False And BaZiPatternDeterminer.BranchTally(4) <= 10 And BaZiPatternDeterminer.BranchTally(3) > 15 And (BaZiPatternDeterminer.BranchTally(1) + BaZiPatternDeterminer.BranchTally(3) > 45) Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、天干火太弱，在水、金旺之岁运易引发心血管系统的疾病或精神方面疾病。" & vbCrLf
        End If

        ' Metal version: 庚 or 辛 present (7, 8), a metal tally of at most 10, fire above 15, and
        ' fire plus wood above 45.
        If (FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) = 0) = False And BaZiPatternDeterminer.BranchTally(1) <= 10 And BaZiPatternDeterminer.BranchTally(4) > 15 And (BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(2) > 45) Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、天干金太弱，在火、木旺之岁运易引发心肺系统的疾病或易受外伤。" & vbCrLf
        End If

        ' Wood version: 甲 or 乙 present, a wood tally of at most 10, metal above 15, and metal plus
        ' earth above 45.
        If (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2) = 0) = False And BaZiPatternDeterminer.BranchTally(2) <= 10 And BaZiPatternDeterminer.BranchTally(1) > 15 And (BaZiPatternDeterminer.BranchTally(1) + BaZiPatternDeterminer.BranchTally(5) > 45) Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、天干木太弱，在金、土旺之岁运易引发肝胆系统的疾病或易受外伤。" & vbCrLf
        End If

        ' Earth version: 戊 or 己 present, an earth tally of at most 10, wood above 15, and wood
        ' plus water above 45.
        If (FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6) = 0) = False And BaZiPatternDeterminer.BranchTally(5) <= 10 And BaZiPatternDeterminer.BranchTally(2) > 15 And (BaZiPatternDeterminer.BranchTally(2) + BaZiPatternDeterminer.BranchTally(3) > 45) Then
            FirstShortValue += 1
            IsActive = True
            PrimaryText &= "　　" & FirstShortValue & "、天干土太弱，在木、水旺之岁运易引发脾胃系统的疾病或易受外伤。" & vbCrLf
        End If

        ' This needs a 壬 or 癸 day stem and excludes four month branches. Both tally sums are
        ' inclusive: tallies 22 and 23 totalling 4 pass, while 25 and 28 totalling 2 fail.
        If (BaziChart.PillarNames(5) = "壬" Or BaziChart.PillarNames(5) = "癸") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4 And (BaziChart.PillarNames(4) <> "亥" And BaziChart.PillarNames(4) <> "子" And BaziChart.PillarNames(4) <> "申" And BaziChart.PillarNames(4) <> "酉") And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 <= 1 Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、壬癸水弱戊己土重，应预防腰痛。" & vbCrLf
        End If

        ' Both Or groups are parenthesised, so at least one of 庚/辛 and at least one of 丙/丁 are
        ' required together.
        If (FourPillarsChart.TenGodCounts(7) = 0 = False Or FourPillarsChart.TenGodCounts(8) = 0 = False) And (FourPillarsChart.TenGodCounts(3) = 0 = False Or FourPillarsChart.TenGodCounts(4) = 0 = False) Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、天干有庚或辛，同时又有丙或丁，应预防近视。" & vbCrLf
        End If

        ' All four counts must be nonzero: 申 (9) and 酉 (10) among the branches, and 庚 (7) and 辛
        ' (8) among the stems.
        If FourPillarsChart.TwelveStageCounts(9) = 0 = False And FourPillarsChart.TwelveStageCounts(10) = 0 = False And FourPillarsChart.TenGodCounts(7) = 0 = False And FourPillarsChart.TenGodCounts(8) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、柱有庚辛申酉四字，防有血光杀伤或肢体伤残之灾。" & vbCrLf
        End If

        ' Indices 2, 8 and 11 are 丑, 未 and 戌 in branch order.
        If FourPillarsChart.TwelveStageCounts(2) = 0 = False And FourPillarsChart.TwelveStageCounts(8) = 0 = False And FourPillarsChart.TwelveStageCounts(11) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、丑戌未三刑全，防肢体病难痊。" & vbCrLf
        End If

        ' In branch order, 卯 is 4 and 辰 is 5.
        If FourPillarsChart.TwelveStageCounts(4) = 0 = False And FourPillarsChart.TwelveStageCounts(5) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、辰卯相加，防牢狱之灾或腰脚之病。" & vbCrLf
        End If

        ' These five rules test the year branch against the day or hour branch. The 未/子 rule also
        ' requires Gender2 to be 女.
        If BaziChart.PillarNames(2) = "巳" And (BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(8) = "寅") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为巳，日支或时支为寅，主有灾患。" & vbCrLf
        End If

        If BaziChart.PillarNames(2) = "午" And (BaziChart.PillarNames(6) = "丑" Or BaziChart.PillarNames(8) = "丑") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为午，日支或时支为丑，主心肺内气之病。" & vbCrLf
        End If

        If BaziChart.PillarNames(2) = "丑" And (BaziChart.PillarNames(6) = "午" Or BaziChart.PillarNames(8) = "午") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为丑，日支或时支为午，主肢体有病。" & vbCrLf
        End If

        If BaziChart.PillarNames(2) = "子" And (BaziChart.PillarNames(6) = "未" Or BaziChart.PillarNames(8) = "未") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为子，日支或时支为未，主脾胃之病。" & vbCrLf
        End If

        If BaziChart.PillarNames(2) = "未" And (BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(8) = "子") And BaziChart.Gender2 = "女" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年支为未，日支或时支为子，多防灾厄。" & vbCrLf
        End If

        ' 申 is 9 and 亥 is 12.
        If FourPillarsChart.TwelveStageCounts(9) = 0 = False And FourPillarsChart.TwelveStageCounts(12) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、柱有申亥，防道路失散。" & vbCrLf
        End If

        ' 酉 is 10 and 戌 is 11.
        If FourPillarsChart.TwelveStageCounts(10) = 0 = False And FourPillarsChart.TwelveStageCounts(11) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、柱有酉戌，防小人相害。" & vbCrLf
        End If


        ' Three parts must hold together. First, the day and hour branches must be the same
        ' character, one of 辰, 午, 亥 or 酉. Second, the day or hour stem element must overcome the
        ' year or day nayin, tested through ElementOvercomes on element strings. Third, outside
        ' the parentheses, the hour nayin must overcome the year nayin.
        If (BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "辰" Or BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) = "午" _
            Or BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(8) = "亥" Or BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) = "酉") And (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) = True _
           Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) = True Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) = True Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3))) = True) _
            And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) = True Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、日时自刑，日干或时干克年柱纳音或日柱纳音，时柱纳音克年柱纳音，防破耗凶灾。" & vbCrLf
        End If

        ' This can fire together with the earlier day 辛卯 and hour 庚寅 rule, giving two entries.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" Or FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、辛卯日或时，头面有缺损。" & vbCrLf
        End If

        ' Each continuation line puts 戊申 in one pillar and looks for 己未 in the other three, so the
        ' pair can sit in any two pillars in either order. Although this remark is favourable, it
        ' still uses up a number from FirstShortValue.
        If FourPillarsChart.PillarGanZhi(1) = "戊申" And (FourPillarsChart.PillarGanZhi(2) = "己未" Or FourPillarsChart.PillarGanZhi(3) = "己未" Or FourPillarsChart.PillarGanZhi(4) = "己未") _
            Or FourPillarsChart.PillarGanZhi(2) = "戊申" And (FourPillarsChart.PillarGanZhi(1) = "己未" Or FourPillarsChart.PillarGanZhi(3) = "己未" Or FourPillarsChart.PillarGanZhi(4) = "己未") _
            Or FourPillarsChart.PillarGanZhi(3) = "戊申" And (FourPillarsChart.PillarGanZhi(2) = "己未" Or FourPillarsChart.PillarGanZhi(1) = "己未" Or FourPillarsChart.PillarGanZhi(4) = "己未") _
            Or FourPillarsChart.PillarGanZhi(4) = "戊申" And (FourPillarsChart.PillarGanZhi(2) = "己未" Or FourPillarsChart.PillarGanZhi(3) = "己未" Or FourPillarsChart.PillarGanZhi(1) = "己未") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、柱有戊申己未，体健寿长。" & vbCrLf
        End If

        ' Index 4 of TwelveStageCounts is 卯, so at least one 卯 branch is required.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "木" And (LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)) = "土" Or LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(4)) = "土") And FourPillarsChart.TwelveStageCounts(4) = 0 = False Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱纳音为木，日柱或时柱纳音为土，地支有卯，主门户惊恐，多怪异之事。" & vbCrLf
        End If

        ' This uses GetBranchElement on the day and hour branches, not their nayin.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = "火" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "水") Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱纳音为火，日柱或时柱地支为水，应预防疾病。" & vbCrLf
        End If

        ' The parentheses keep each Or group separate, so a listed year stem, a 戌 or 亥 day or hour
        ' branch, and Gender2 of 男 must all hold.
        If (BaziChart.PillarNames(1) = "戊" Or BaziChart.PillarNames(1) = "己" Or BaziChart.PillarNames(1) = "丙" Or BaziChart.PillarNames(1) = "丁") And (BaziChart.PillarNames(6) = "戌" Or BaziChart.PillarNames(8) = "戌" Or BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(8) = "亥") And BaziChart.Gender2 = "男" Then
            FirstShortValue += 1
            PrimaryText &= "　　" & FirstShortValue & "、年柱天干为戊己丙丁，日支或时支中有戌亥，男子多有劳伤。" & vbCrLf
        End If

    End Sub
End Module
