''' <summary>
''' Builds a numbered Chinese wealth reading for one chart. It tests a long series of conditions
''' over values held in other modules, such as pillar weights, ten-god flags, element tallies,
''' branch names and star lookups, and appends one numbered sentence to a shared string for each
''' condition that holds. BuildWealthText clears the string and the counter, writes the section
''' heading and runs the first set of checks. AppendWealthLines runs the rest and keeps counting
''' from where the first stopped, so it has to be called after BuildWealthText for the heading and
''' numbering to come out right. The checks assign only WealthText and ItemNumber, and each is
''' independent, so any number of items, including none, can follow the heading.
''' </summary>
Module WealthFortune
    ''' <summary>
    ''' Holds the accumulated result that callers read after both routines have run. A matched item
    ''' is written as two ideographic spaces, the current ItemNumber, a 、 separator and the
    ''' sentence. Most items then end with vbNewLine. A few are built in pieces, with clauses added
    ''' before the closing vbNewLine.
    ''' </summary>
    Public WealthText As String
    ''' <summary>
    ''' Running count of matched items, shared by both routines. It is incremented just before each
    ''' item is written, so the first match shows 1 and the numbers stay consecutive however many
    ''' checks fail in between. The &amp; operator turns it into text; for example, a count of 12
    ''' becomes "12".
    ''' </summary>
    Private ItemNumber As Short
    ''' <summary>
    ''' Resets the shared text and counter, so a second call for a new chart replaces the earlier
    ''' reading instead of extending it. The checks run top to bottom, and that order fixes the
    ''' order of the numbered items. VB's And and Or do not short-circuit, so every lookup call
    ''' inside a condition runs even when an earlier operand already decides the result.
    ''' </summary>
    Public Sub BuildWealthText() '财运分析
        ItemNumber = 0
        WealthText = ""
        ' The heading is written before any check, so it appears even when nothing matches.
        ' AppendWealthLines does not write it again.
        WealthText = WealthText & "五、财运：（世人都晓神仙好，惟有金银忘不了。终朝只恨聚无多，及到多时眼闭了）" & vbNewLine
        ' The test is strict for PillarWeights(1) but inclusive for (4) and (5). Weights of 36, 20
        ' and 20 pass, while 35 in the first slot fails.
        If BaZiPatternDeterminer.PillarWeights(1) > 35 And BaZiPatternDeterminer.PillarWeights(4) >= 20 And BaZiPatternDeterminer.PillarWeights(5) >= 20 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺、食伤旺、财旺，大富之命。" & vbNewLine
        End If
        ' Needs either TenGodInStems(5) or (6) plus three weight thresholds. For example, weights
        ' (1) = 29, (2) = 15 and (5) = 30, with (5) present in the stems, pass. A weight (2) of
        ' exactly 14 fails because that comparison is strict.
        If BaZiPatternDeterminer.PillarWeights(1) > 28 And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And BaZiPatternDeterminer.PillarWeights(5) >= 30 And BaZiPatternDeterminer.PillarWeights(2) > 14 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺、食伤旺，财透出，大富之命。" & vbNewLine
        End If
        ' Joins nine requirements with And. The last group ORs three CycleFlags/BranchElementFlags
        ' pairs for indices 3, 4 and 5. Because And binds tighter than Or, one index must have
        ' both of its flags set, and any single such index is enough. The next two checks reuse
        ' the same three-index group.
        If BaZiPatternDeterminer.PillarWeights(1) > 13 And BaZiPatternDeterminer.PillarWeights(2) > 13 And FourPillarsChart.SpareFlag15 And FourPillarsChart.SpareFlag17 And (FourPillarsChart.StemTenGodFlags(0, 3) Or FourPillarsChart.StemTenGodFlags(0, 4)) And (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And BaZiPatternDeterminer.PillarWeights(4) > 20 And BaZiPatternDeterminer.PillarWeights(5) > 20 And (LifeStageCalculator.CycleFlags(3) And LifeStageCalculator.BranchElementFlags(3) Or LifeStageCalculator.CycleFlags(4) And LifeStageCalculator.BranchElementFlags(4) Or LifeStageCalculator.CycleFlags(5) And LifeStageCalculator.BranchElementFlags(5)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食伤生财，中晚年有好大运，大富之命。" & vbNewLine
        End If
        ' The first group passes on PillarWeights(1) of at least 20, or on TenGodInStems-free
        ' branch flags TenGodInBranches(9) or (10), so a chart with a low weight can still qualify
        ' through those flags. It then needs PillarWeights(4) above 25 and one of the index 3 to 5
        ' cycle flag pairs.
        If (BaZiPatternDeterminer.PillarWeights(1) >= 20 Or FourPillarsChart.TenGodInBranches(9) Or FourPillarsChart.TenGodInBranches(10)) And BaZiPatternDeterminer.PillarWeights(4) > 25 And (LifeStageCalculator.CycleFlags(3) And LifeStageCalculator.BranchElementFlags(3) Or LifeStageCalculator.CycleFlags(4) And LifeStageCalculator.BranchElementFlags(4) Or LifeStageCalculator.CycleFlags(5) And LifeStageCalculator.BranchElementFlags(5)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺财旺，中晚年有好大运，大富之命。" & vbNewLine
        End If
        ' Needs all three of TenGodInStems(1), (5) and (7). No weight or tally test applies, so
        ' this item depends only on those stem flags.
        If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TenGodInStems(7) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财官印俱全，功名显达，事业成功，无论从正从商，皆可获大成就。" & vbNewLine
        End If
        ' Uses the same opening group as the check two above. It also needs PillarWeights(3) and
        ' (4) to be at least 20, both SpareFlag15 and SpareFlag17, and one of the index 3 to 5
        ' cycle flag pairs.
        If (BaZiPatternDeterminer.PillarWeights(1) >= 20 Or FourPillarsChart.TenGodInBranches(9) Or FourPillarsChart.TenGodInBranches(10)) And BaZiPatternDeterminer.PillarWeights(4) >= 20 And BaZiPatternDeterminer.PillarWeights(3) >= 20 And FourPillarsChart.SpareFlag15 And FourPillarsChart.SpareFlag17 And (LifeStageCalculator.CycleFlags(3) And LifeStageCalculator.BranchElementFlags(3) Or LifeStageCalculator.CycleFlags(4) And LifeStageCalculator.BranchElementFlags(4) Or LifeStageCalculator.CycleFlags(5) And LifeStageCalculator.BranchElementFlags(5)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺、财旺、官杀旺，命喜生助，中晚年有好大运，大富之命。" & vbNewLine
        End If
        ' Has two alternatives. The first is strength flag TenGodStrengthFlags(4, 0) with neither
        ' TenGodInStems(7) nor (8). The second is PillarStems(1, 1) equal to 食 with none of the
        ' three listed branch combinations set. The next three checks have the same shape, each
        ' with its own strength row, excluded stems and PillarStems literal, so a change to the
        ' combination test normally has to be made in all four.
        If (FourPillarsChart.TenGodStrengthFlags(4, 0) And FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False) Or (LifeStageCalculator.PillarStems(1, 1) = "食" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And8Combined = False) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食神条件好，在经营方面，能关照顾客点滴，让顾客有'宾至如归'之感，并且其和气、良好的表达，都容易使钱财滚滚而入。" & vbNewLine
        End If
        ' Same shape as the check above, with strength row 3 and the literal 伤.
        If (FourPillarsChart.TenGodStrengthFlags(3, 0) And FourPillarsChart.TenGodInStems(7) = False And FourPillarsChart.TenGodInStems(8) = False) Or (LifeStageCalculator.PillarStems(1, 1) = "伤" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And8Combined = False) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、伤官条件好，能运思各种谋略，并能有良好的应变能力、生动的表达，更善于自我表达，积极性地发挥自己的工作能力，增大经营层面，且敢投资、敢创立大局面，这些心性容易赚大钱。" & vbNewLine
        End If
        ' Differs from its neighbours in two ways. Only TenGodInStems(10) is excluded, and the
        ' strength row is 6 with the literal 财.
        If (FourPillarsChart.TenGodStrengthFlags(6, 0) And FourPillarsChart.TenGodInStems(10) = False) Or (LifeStageCalculator.PillarStems(1, 1) = "财" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And8Combined = False) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财条件好，对现实事物善于安排、控制、管理、处理，这个会使得工作井然有序，有实质成果，容易赚钱。" & vbNewLine
        End If
        ' The first alternative needs strength flag row 2 plus a 杀 label in ColumnLabels(0) or
        ' (1), while the other column is neither 食 nor 伤. For example, labels 杀 and 财 pass, but 杀
        ' and 伤 fail. The second alternative is the PillarStems(1, 1) form used in the checks
        ' above, here with 杀.
        If (FourPillarsChart.TenGodStrengthFlags(2, 0) And ((LifeStageCalculator.ColumnLabels(0) = "杀" And LifeStageCalculator.ColumnLabels(1) <> "食" And LifeStageCalculator.ColumnLabels(1) <> "伤") Or (LifeStageCalculator.ColumnLabels(1) = "杀" And LifeStageCalculator.ColumnLabels(0) <> "食" And LifeStageCalculator.ColumnLabels(0) <> "伤"))) Or (LifeStageCalculator.PillarStems(1, 1) = "杀" And PillarRelations.Branch2And4Combined = False And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And8Combined = False) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、七杀条件好，会拼、冲、节俭、自励、理智的将钱一点一点堆积起来。" & vbNewLine
        End If
        ' At least one branch row, 0 to 3, must carry flag 5 or 6, and one of four alternatives
        ' must also hold. Each alternative pairs a IsTravelHorse test on branch PillarNames(2), (4),
        ' (6) or (8) with an Or of three terms of the form "IsProsperityBranch(PillarNames(5), other
        ' branch) And IsBranchCompoundSet(other branch, tested branch)". The second and fourth
        ' alternatives accept either of two IsTravelHorse tests. Because And outranks Or, each
        ' IsProsperityBranch/IsBranchCompoundSet pair groups before the Ors are applied.
        If (FourPillarsChart.BranchTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6) Or FourPillarsChart.BranchTenGodFlags(3, 5)) And (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(2)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(8), BaziChart.PillarNames(2))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(8), BaziChart.PillarNames(4))) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(8), BaziChart.PillarNames(6))) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchCompoundSet(BaziChart.PillarNames(6), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财禄生马，必是经商之人（地支有财，禄生马星）。" & vbNewLine
        End If
        ' Stem row 1 must carry flag 6, and stem row 2 must carry flag 9 or 10. No tally or weight
        ' test is involved.
        If FourPillarsChart.StemTenGodFlags(1, 6) And (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月偏财时比劫，先富后贫。年轻是要注意积谷防饥。" & vbNewLine
        End If
        ' Any of BranchTenGodFlags(2, 6), StemTenGodFlags(2, 6) or BranchTenGodFlags(3, 6) starts
        ' the check. Tallies 25 and 28 must then sum to exactly zero, and none of the four combine
        ' or clash relations listed may be set.
        If (FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.StemTenGodFlags(2, 6) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 = 0 And PillarRelations.Branch4And6Combined = False And PillarRelations.Branch4And6Clashed = False And PillarRelations.Branch6And8Combined = False And PillarRelations.Branch6And8Clashed = False Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日时偏财，无刑冲比劫，主中晚年发达。" & vbNewLine
        End If
        ' A three-way equality. The element from PillarGanZhi(1), the element of branch
        ' PillarNames(4) and the triad element of branches (4), (6) and (8) must all match.
        ' GetBranchElement is called twice with the same argument, once for each comparison.
        If LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1)) = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、年柱纳音旺相，月日时地支又三合本卦，富贵之象。" & vbNewLine
        End If
        ' Needs any of SlotFlags(0), (1) or (2), tally 50 above 8, and a VoidCount of exactly
        ' zero. The three-slot Or group recurs throughout both routines. Some checks use only
        ' slots 0 and 1, and others use slots 3 and 4, so the slot set matters when editing a
        ' check.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StemBranchRules.ElementTally50 > 8 And StarRules.VoidCount = 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺偏财旺，无空破，乃巨商之命。" & vbNewLine
        End If
        ' Needs a non-zero tally from each of the pairs 23/22 and 26/30, neither TenGodInStems(5)
        ' nor (6), and at least one of TenGodInStems(1) or (2).
        If (StemBranchRules.ElementTally23 <> 0 Or StemBranchRules.ElementTally22 <> 0) And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) And FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财藏官透，家道兴隆。" & vbNewLine
        End If
        ' A sum threshold. Tallies 26 = 1 and 30 = 2 give 3 and pass; 2 on its own fails. The same
        ' 26 + 30 sum drives many later checks, with cut-offs at 0, 2, 3 and 4.
        If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中财多，不经商也掌钱财。" & vbNewLine
        End If
        ' Depends only on TenGodInStems(6), so it can appear alongside any other item that tests
        ' the same flag.
        If FourPillarsChart.TenGodInStems(6) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财透出，为人慷慨大方，仗义轻财。" & vbNewLine
        End If
        ' Adds YangBladeScore to tally 28. For example, a score of 3 and a tally of 1 reach 4 and
        ' pass.
        If StarRules.YangBladeScore + StemBranchRules.ElementTally28 >= 4 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中羊刃、劫财多，为人慷慨大方。" & vbNewLine
        End If
        ' The element that GetStemElement returns for PillarNames(5) chooses which two
        ' TwelveStageCounts entries must both be non-zero. 火 needs 2 and 8, 土 needs 5 and 11, 金
        ' needs 8 and 2, and 水 needs 11 and 5. 火 and 金 share one pair, and 土 and 水 share the
        ' other. Any other element, such as 木, cannot match here.
        If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(2) <> 0 And FourPillarsChart.TwelveStageCounts(8) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.TwelveStageCounts(5) <> 0 And FourPillarsChart.TwelveStageCounts(11) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(2) <> 0) Or (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.TwelveStageCounts(11) <> 0 And FourPillarsChart.TwelveStageCounts(5) <> 0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财库被冲，易发财，且为人慷慨大方。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, and at least one IsOvercomingPair result for the triples
        ' (2, 4, 6), (2, 6, 8) or (4, 6, 8), with PillarNames(5) as the first argument. A later
        ' check in AppendWealthLines also tests the (2, 4, 8) triple.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺合财地，财基必大。" & vbNewLine
        End If
        ' Needs tally 26 or 30 non-zero, tally 29 or 27 non-zero, and PillarWeights(5) above 20.
        ' All three groups are joined with And.
        If (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) And (StemBranchRules.ElementTally29 <> 0 Or StemBranchRules.ElementTally27 <> 0) And BaZiPatternDeterminer.PillarWeights(5) > 20 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财气通门户，无人不富（有食伤生财）。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, tally 46 or 50 above 8, and tally 24 or 21 non-zero.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.ElementTally24 <> 0 Or StemBranchRules.ElementTally21 <> 0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财旺，身旺，又有印生，名利易得。" & vbNewLine
        End If
        ' Gender2 must equal the literal 男. Every other gender test here compares with the same
        ' literal, except one later check that uses 女. In this check the slot group is 3 or 4, and
        ' the 26 + 30 sum needs to be at least 2.
        If BaziChart.Gender2 = "男" And (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.ElementTally24 <> 0 Or StemBranchRules.ElementTally21 <> 0) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 2 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财多余有印护身，妻贤儿秀，晚年福丰。" & vbNewLine
        End If
        ' Both tallies 47 and 49 must exceed 8 here, while a later check accepts either one. The
        ' parentheses around them do not change the And.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally47 > 8 And StemBranchRules.ElementTally49 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、命格当令比劫旺，忌与烟酒棋牌乐，眼前金银流水过，损财克妻钱失落。" & vbNewLine
        End If
        ' This and the three checks after it compare PillarGanZhi(3) with a fixed two-character
        ' literal and pair it with one FirstElementFlags index: 辛丑 with 3, 乙未 with 0, 丙戌 with 1
        ' and 戊辰 with 2. Only the flag at the paired index is read.
        If BaziChart.Gender2 = "男" And FourPillarsChart.PillarGanZhi(3) = "辛丑" And PillarRelations.FirstElementFlags(3) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、有财会杀，寅午戌人见辛丑，为妻财聚会，主富，有夫妻横财。" & vbNewLine
        End If
        If BaziChart.Gender2 = "男" And FourPillarsChart.PillarGanZhi(3) = "乙未" And PillarRelations.FirstElementFlags(0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、有财会杀，巳酉丑人见乙未，为妻财聚会，主富，有夫妻横财。" & vbNewLine
        End If
        If BaziChart.Gender2 = "男" And FourPillarsChart.PillarGanZhi(3) = "丙戌" And PillarRelations.FirstElementFlags(1) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、有财会杀，申子辰人见丙戌，为妻财聚会，主富，有夫妻横财。" & vbNewLine
        End If
        If BaziChart.Gender2 = "男" And FourPillarsChart.PillarGanZhi(3) = "戊辰" And PillarRelations.FirstElementFlags(2) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、有财会杀，亥卯未人见戊辰，为妻财聚会，主富，有夫妻横财。" & vbNewLine
        End If
        ' Flag 3 must appear on branch row 2, branch row 3 or stem row 2. Tallies 22, 23, 32 and
        ' 33 must sum to zero, 27 + 29 must be at least 2, and tally 45 must exceed 8.
        If (FourPillarsChart.BranchTenGodFlags(2, 3) Or FourPillarsChart.BranchTenGodFlags(3, 3) Or FourPillarsChart.StemTenGodFlags(2, 3)) And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally32 + StemBranchRules.ElementTally33 = 0 And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 And StemBranchRules.ElementTally45 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日时伤官伤尽，可发意外之财。" & vbNewLine
        End If
        ' A single-tally test. Tally 27 at 4 or more passes, whatever else the chart holds.
        If StemBranchRules.ElementTally27 >= 4 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、伤官过重，用钱小心，出手谨慎。" & vbNewLine
        End If
        ' Sums tallies 24 and 21. For example, 2 and 2 reach 4 and pass. The same sum reappears in
        ' AppendWealthLines with the same cut-off.
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、正偏印过多，用钱小心，出手谨慎。" & vbNewLine
        End If
        ' Needs branch row 1 with flag 5 while none of TenGodInStems(4), (5) or (6) is set.
        If FourPillarsChart.BranchTenGodFlags(1, 5) And FourPillarsChart.TenGodInStems(4) = False And FourPillarsChart.TenGodInStems(5) = False And FourPillarsChart.TenGodInStems(6) = False Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月令为正财且天干不透财或食，用钱小心，出手谨慎。" & vbNewLine
        End If
        ' Men only. Branch row 2 must carry flag 5 or 6, and tally 46 or 50 must exceed 8.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日坐财，更在财旺之乡，主得妻财。" & vbNewLine
        End If
        ' Uses the same row 2 test with both tallies below 8. A tally of exactly 8 meets neither
        ' this check nor the one above.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主天干坐地支是财，对应地支运在死、墓库之地，即使不得妻家遗产，也会因妻子嫁妆丰厚，或妻生子后，妻家亲朋贺礼很多而后得财。" & vbNewLine
        End If
        ' Has exactly the same condition as the check above, so the two items always appear
        ' together with consecutive numbers.
        If BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日坐财，在死墓之地，其财力有多变化。" & vbNewLine
        End If
        ' Needs GetStemElement of PillarNames(5) to be 木 and TwelveStageCounts(2) to be non-zero.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.TwelveStageCounts(2) <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财藏官库，富贵易得。" & vbNewLine
        End If
        ' The first group calls IsHeavenlyVirtue with PillarNames(4) as the reference and
        ' PillarNames(5) or (6), or calls IsMonthlyVirtue with (5). The second group does the same
        ' with (7), (8) and (7). Both groups must hold, and then tally 23 must be non-zero and
        ' tally 26 or 30 must be non-zero.
        If (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(5))) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) And StemBranchRules.ElementTally23 <> 0 And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、时日俱置天月二德，又逢财官，定主富家。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, TenGodInStems(1), TenGodInStems(5) or (6), and any of
        ' tallies 43, 46 or 50 at 8 or more. These thresholds are inclusive, unlike most of the ">
        ' 8" tests nearby.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And FourPillarsChart.TenGodInStems(1) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (StemBranchRules.ElementTally43 >= 8 Or StemBranchRules.ElementTally46 >= 8 Or StemBranchRules.ElementTally50 >= 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财官双美，透露极荣，定主富贵。" & vbNewLine
        End If
        ' Tally 29 is a number joined with And to a Boolean, so the And works bitwise: True acts
        ' as -1, the result equals the tally, and If treats any non-zero result as true. The net
        ' effect is that the item fires when both stem flags are set and tally 29 is non-zero.
        If (FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(6)) And StemBranchRules.ElementTally29 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财见官兼食神，荣华有准。" & vbNewLine
        End If
        ' Both tallies must be non-zero, tally 30 must exceed tally 26, and SpareFlag22 must be
        ' set. For example, 26 = 1 and 30 = 2 pass, but 2 and 2 fail.
        If StemBranchRules.ElementTally26 <> 0 And StemBranchRules.ElementTally30 <> 0 And StemBranchRules.ElementTally30 > StemBranchRules.ElementTally26 And FourPillarsChart.SpareFlag22 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、正财少，偏财多，偏财为用，多主富贵。" & vbNewLine
        End If
        ' After the slot group and TenGodInStems(2), the last group accepts a 5 or 6 either among
        ' the stems or on branch row 1.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、逢财喜杀，十有九贵。" & vbNewLine
        End If
        ' Needs PillarWeights(1) below 10 and a 26 + 30 sum of at least 4. For example, weight 9
        ' with tallies 2 and 2 passes.
        If BaZiPatternDeterminer.PillarWeights(1) < 10 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财多身弱，富屋贫人，宜合法求财，否则易因财致祸，尤其走财官运时不要投资做生意。喜走比劫，羊刃，禄及印运和流年，越旺越能发财；也适合去比劫印之方位去居住，工作，去从事有关帮身，生身的生意（如日干喜木，就从事与水木有关的生意）。" & vbNewLine
        End If
        ' Only slots 0 and 1 count here, and tally 44 or 41 must exceed 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺印旺，意外花消大，处理钱财最好投资不动产。" & vbNewLine
        End If
        ' Uses the slot 0 or 1 group again. The 26 + 30 sum must be at most 2, and both tallies 46
        ' and 50 at most 8. These bounds are inclusive, so values of exactly 2 and 8 still pass.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <= 2 And StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally50 <= 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺财少，怕比劫印运，遇之不要投资做生意；喜财官食伤运和流年；应去财地发财。" & vbNewLine
        End If
        ' Needs slot 3 or 4 and a 26 + 30 sum of exactly zero.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身弱无财，一是求财要顺其自然，靠劳动工作养家；二是遇到财年财运时，要穿与比劫印颜色相同的衣服，去比劫印方位居住工作；三是如果合伙做生意，要以他人为主，也只能做小生意。" & vbNewLine
        End If
        ' Needs GetStemElement of PillarNames(5) to be 木. The branch element of PillarNames(4)
        ' must then be 金; if it is not, ElementTotals(0) of 3 or more is accepted instead.
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Or (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "金" And FourPillarsChart.ElementTotals(0) >= 3)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中金刚木弱，多为经商之人。" & vbNewLine
        End If
        ' Each alternative ties a IsTravelHorse test on one branch to the matching BranchTenGodFlags
        ' row: row 0 with PillarNames(2), row 1 with (4), row 2 with (6), row 3 with (8). The four
        ' alternatives sit inside their own parentheses, so the tally and SlotFlags tests apply to
        ' all of them.
        If (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) Or (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6))) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、马星临财，多为富商之命。" & vbNewLine
        End If
        ' Needs a non-zero tally 26 or 30. The stem element of PillarNames(5) then picks one
        ' TwelveStageCounts entry that must be non-zero: 金 picks 12, 水 picks 3, 火 picks 6 and 土
        ' picks 9. 木 has no entry, so a 木 chart never gets this item.
        If (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(12) <> 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.TwelveStageCounts(3) <> 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(6) <> 0 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.TwelveStageCounts(9) <> 0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财临长生，多为富商之命。" & vbNewLine
        End If
        ' Six alternatives, each needing three non-zero counts drawn from TenGodCounts(1), (3) and
        ' (7) and TwelveStageCounts(3) and (9). Not every three-of-five combination is listed. For
        ' example, TenGodCounts(1) = 1, TenGodCounts(3) = 2 and TwelveStageCounts(9) = 1 pass
        ' through the third alternative.
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 Or FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中甲丙庚寅申多或全，如不全，待行运或流年补齐，多会从事商业工作或经商。" & vbNewLine
        End If
        ' All four of these counts must be non-zero. Any chart that passes here also passes the
        ' six-way check above, through its last alternative.
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(3) <> 0 And FourPillarsChart.TwelveStageCounts(9) <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中甲庚寅申，主道路奔波之人，或经商，或传递信息。" & vbNewLine
        End If
        ' Uses the same two TenGodCounts as the check above but pairs them with
        ' TwelveStageCounts(1) and (7).
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(7) <> 0 And FourPillarsChart.TwelveStageCounts(1) <> 0 And FourPillarsChart.TwelveStageCounts(7) <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中庚甲逢子午，在家则不好，他乡立业发展则吉。" & vbNewLine
        End If
        ' Needs TenGodInStems(5) or (6), TenGodInStems(10), and SpareFlag18.
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And FourPillarsChart.TenGodInStems(10) And FourPillarsChart.SpareFlag18 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱透劫财与才，劫财为喜用，则因经商或亲族情谊或其他情况不得已而破产。此种情况破坏得愈彻底，他日愈大富。" & vbNewLine
        End If
        If FourPillarsChart.SpareFlag21 Then
            ItemNumber = ItemNumber + 1
            ' The item is written without a line break, and one of the two tails below supplies
            ' it. The tails test the 26 + 30 sum at >= 3 and < 3, which are complementary, so
            ' exactly one tail and one vbNewLine are added.
            WealthText = WealthText & "　　" & ItemNumber & "、正财为用神，勤劳节俭，占有欲强。"
            If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then WealthText = WealthText & "柱中财多，求财辛苦，到处奔波。" & vbNewLine
            If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 < 3 Then WealthText = WealthText & "柱中财少，求财欲反而不太强。" & vbNewLine
        End If
        ' Month stem and month branch, rows 1, must each carry flag 5 or 6. IsNoblemanBranch must
        ' then hold for branch PillarNames(4), using PillarNames(1) or (5) as the first argument.
        If ((FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6))) And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财坐建禄，坐贵，大富之命。" & vbNewLine
        End If
        ' The only check that tests for 女. It needs TenGodInStems(5) or (6).
        If BaziChart.Gender2 = "女" And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、女子天干现露财，千般手艺做得来；用心求财财顺意，用财升官官有得！" & vbNewLine
        End If
        ' StemTenGodFlags rows map to PillarNames pairs as row 0 → (1, 2), row 1 → (3, 4), row 2 →
        ' (7, 8). The pair (5, 6) has no stem row; PillarNames(5) is used instead as the first
        ' argument of IsProsperityBranch, IsYangBlade and GetStemElement. The outer parentheses make the
        ' gender test apply to all three alternatives.
        If BaziChart.Gender2 = "男" And (((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined)) Or ((FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined)) Or ((FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" And (PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财坐墓，逢冲则发，但为人欠大方，妻子可能矮小或多病。" & vbNewLine
        End If
        ' Because of the outer parentheses, the 男 test applies to all three alternatives. Each
        ' alternative requires a stem row flag 5 or 6, a 墓 result from GetLifeStage2 for that
        ' row's stem and branch names, and IsNoblemanBranch on the same branch from PillarNames(1)
        ' or (5). Unlike the check above, no polarity or combination test is made.
        If BaziChart.Gender2 = "男" And (((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "墓") And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Or ((FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "墓") And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(4)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Or ((FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "墓") And (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(8)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财坐天乙贵人，因贵人帮助而发。" & vbNewLine
        End If
        ' Needs both TenGodInStems(9) and (10).
        If FourPillarsChart.TenGodInStems(9) And FourPillarsChart.TenGodInStems(10) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、比劫同透，一生会因兄弟姐妹或朋友、小人等破财，克父。" & vbNewLine
        End If
        ' And outranks Or, so each stem row's flags pair only with the IsYangBlade test on that
        ' row's own branch: row 0 with PillarNames(2), row 1 with (4), row 2 with (8).
        If ((FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.StemTenGodFlags(0, 5)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) Or (FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.StemTenGodFlags(1, 5)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Or (FourPillarsChart.StemTenGodFlags(2, 6) Or FourPillarsChart.StemTenGodFlags(2, 5)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财坐羊刃，易破财。" & vbNewLine
        End If
        ' Men only, and both SpareFlag21 and SpareFlag22 must be set.
        If BaziChart.Gender2 = "男" And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag22 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财为喜用，可得妻助，女人助，宜单干，不宜合伙。" & vbNewLine
        End If
        ' Needs PillarGanZhi(3) to equal 己卯 and PillarNames(4) to be one of three literal branch
        ' names.
        If BaziChart.Gender2 = "男" And FourPillarsChart.PillarGanZhi(3) = "己卯" And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌") Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、己卯日生在秋天，财易流失或因妻破财。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, tally 29 or 27 non-zero, tally 23 or 22 non-zero, and tally
        ' 46 or 50 above 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally29 <> 0 Or StemBranchRules.ElementTally27 <> 0) And (StemBranchRules.ElementTally23 <> 0 Or StemBranchRules.ElementTally22 <> 0) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，财旺，有食伤生财，有官卫财，富命。" & vbNewLine
        End If
        ' Within the slot 0 to 2 group, the middle test needs only one of tallies 43 or 42 to be
        ' below 8. The last group needs tally 44 or 41 above 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.ElementTally43 < 8 Or StemBranchRules.ElementTally42 < 8) And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，印重官弱，财星当令，富命。" & vbNewLine
        End If
        ' Tally 48 or 45 must exceed 8, while tallies 44, 41, 46 and 50 must each be below 8. An 8
        ' in any of these four blocks the item.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) And StemBranchRules.ElementTally44 < 8 And StemBranchRules.ElementTally41 < 8 And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，印弱，财弱，食伤旺，富命。" & vbNewLine
        End If
        ' Stem row 1 must carry flag 4, and branch row 1 must carry flag 3 or 4. When branch row 1
        ' has flag 4, the next check can also fire for the same chart.
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(1, 3) Or FourPillarsChart.BranchTenGodFlags(1, 4)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食神坐建禄，中晚年发达。" & vbNewLine
        End If
        ' Flag 4 on either month row is enough here, provided the slot 0 to 2 group holds.
        If (FourPillarsChart.StemTenGodFlags(1, 4) Or FourPillarsChart.BranchTenGodFlags(1, 4)) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月柱食神为天厨星，身旺发福。" & vbNewLine
        End If
        ' Twelve alternatives, any one of which starts the check. They are flag 9 or 10 on stem
        ' row 2 or branch row 3, or a 比 or 劫 mark at CycleStemMarks or CycleBranchMarks index 5 or
        ' 6. SpareFlag17 and SpareFlag18 must then both be False.
        If (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10) Or FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10) Or LifeStageCalculator.CycleStemMarks(5) = "比" Or LifeStageCalculator.CycleStemMarks(5) = "劫" Or LifeStageCalculator.CycleStemMarks(6) = "比" Or LifeStageCalculator.CycleStemMarks(6) = "劫" Or LifeStageCalculator.CycleBranchMarks(5) = "比" Or LifeStageCalculator.CycleBranchMarks(5) = "劫" Or LifeStageCalculator.CycleBranchMarks(6) = "比" Or LifeStageCalculator.CycleBranchMarks(6) = "劫") And FourPillarsChart.SpareFlag17 = False And FourPillarsChart.SpareFlag18 = False Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、时上逢比劫或老行比劫运，晚年财运差。" & vbNewLine
        End If
        ' Stem row 0 must carry flag 5 or 6. ElementGenerates receives the element from
        ' PillarGanZhi(3) first and the element from PillarGanZhi(1) second, so swapping the
        ' arguments changes the result.
        If (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And LifeStageCalculator.ElementGenerates(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、年干临财，日柱纳音生年柱纳音，先穷后富。" & vbNewLine
        End If
    End Sub
    ''' <summary>
    ''' Continues the list from BuildWealthText without resetting WealthText or ItemNumber, so its
    ''' first item number is one more than the last item there. Called on its own, it appends to
    ''' whatever text and count a previous run left behind.
    ''' </summary>
    Public Sub AppendWealthLines()
        ' Needs slot 0 or 1, and a 才 or 财 mark at CycleStemMarks index 5 or 6.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (LifeStageCalculator.CycleStemMarks(5) = "才" Or LifeStageCalculator.CycleStemMarks(5) = "财" Or LifeStageCalculator.CycleStemMarks(6) = "才" Or LifeStageCalculator.CycleStemMarks(6) = "财") Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺老行财运，先穷后富。" & vbNewLine
        End If
        ' Needs slot 3 or 4, a 26 + 30 sum of at least 3, and tallies 25, 28, 24 and 21 summing to
        ' zero. None of CycleStemMarks(2) to (6) may equal 比, 劫, 印 or 枭; a single such mark at any
        ' of these indices blocks the item.
        If (StemBranchRules.SlotFlags(4) Or StemBranchRules.SlotFlags(3)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 And LifeStageCalculator.CycleStemMarks(2) <> "比" And LifeStageCalculator.CycleStemMarks(2) <> "劫" And LifeStageCalculator.CycleStemMarks(2) <> "印" And LifeStageCalculator.CycleStemMarks(2) <> "枭" And LifeStageCalculator.CycleStemMarks(3) <> "比" And LifeStageCalculator.CycleStemMarks(3) <> "劫" And LifeStageCalculator.CycleStemMarks(3) <> "印" And LifeStageCalculator.CycleStemMarks(3) <> "枭" And LifeStageCalculator.CycleStemMarks(4) <> "比" And LifeStageCalculator.CycleStemMarks(4) <> "劫" And LifeStageCalculator.CycleStemMarks(4) <> "印" And LifeStageCalculator.CycleStemMarks(4) <> "枭" And LifeStageCalculator.CycleStemMarks(5) <> "比" And LifeStageCalculator.CycleStemMarks(5) <> "劫" And LifeStageCalculator.CycleStemMarks(5) <> "印" And LifeStageCalculator.CycleStemMarks(5) <> "枭" And LifeStageCalculator.CycleStemMarks(6) <> "比" And LifeStageCalculator.CycleStemMarks(6) <> "劫" And LifeStageCalculator.CycleStemMarks(6) <> "印" And LifeStageCalculator.CycleStemMarks(6) <> "枭" Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身弱财多，无比劫印绶，又行运不帮扶，穷困难免。" & vbNewLine
        End If
        ' Because And binds tighter than Or, the last group reads as follows: the 29 + 27 sum is
        ' zero, or it is non-zero and tally 44 or 41 exceeds 8. Tallies 46 and 50 must both be
        ' below 8, and 25 + 28 must be at least 3.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 = 0 Or StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <> 0 And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，财弱比劫多，食伤不现，或有食伤而印重，求财辛苦，食伤财运可好转或者到食伤财运、用神有利方位求财、求才，可以成功。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, tally 46 or 50 above 8, and tally 43 or 42 above 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And (StemBranchRules.ElementTally43 > 8 Or StemBranchRules.ElementTally42 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺财旺官旺，行官运发财，行财运升官，富贵双全之命。" & vbNewLine
        End If
        ' Depends only on StemTenGodFlags(0, 6).
        If FourPillarsChart.StemTenGodFlags(0, 6) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、年上偏财，必发外乡、外国之财。" & vbNewLine
        End If
        ' Men only. Stem rows 0 and 1 pair with branch rows 0 and 1, while stem row 2 pairs with
        ' branch row 3, following the row-to-PillarNames mapping in the comments of
        ' BuildWealthText. Each pair needs stem flag 6 and branch flag 9 or 10.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 6) And (FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10))) Or (FourPillarsChart.StemTenGodFlags(1, 6) And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10))) Or (FourPillarsChart.StemTenGodFlags(2, 6) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财坐比劫，易有色情风波，不利婚，父妻多病。" & vbNewLine
        End If
        ' Men only. Each stem row carrying flag 6 is tested with IsYangBlade on its own branch,
        ' with PillarNames(5) as the first argument.
        If BaziChart.Gender2 = "男" And ((FourPillarsChart.StemTenGodFlags(0, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4))) Or (FourPillarsChart.StemTenGodFlags(2, 6) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财坐羊刃，父和妻性情暴躁，易遭伤灾。" & vbNewLine
        End If
        ' Applies the same stem-to-branch row pairing as the check two above, this time for flag 4
        ' on both members of a pair.
        If (FourPillarsChart.StemTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(0, 4)) Or (FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(1, 4)) Or (FourPillarsChart.StemTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 4)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、干支食神福禄丰，心慈。" & vbNewLine
        End If
        ' All four branch rows must carry flag 4.
        If FourPillarsChart.BranchTenGodFlags(0, 4) And FourPillarsChart.BranchTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(2, 4) And FourPillarsChart.BranchTenGodFlags(3, 4) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食神立四支，难得富贵，且身体多病。" & vbNewLine
        End If
        ' Needs TenGodInStems(4) and a YangBladeScore of 3 or more.
        If FourPillarsChart.TenGodInStems(4) And StarRules.YangBladeScore >= 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食神逢羊刃多，劳苦之人。" & vbNewLine
        End If
        ' Stem row 0 is tested only for a void branch from PillarGanZhi(3). Rows 1 and 2 accept a
        ' void branch from either PillarGanZhi(3) or (1), checked against PillarNames(4) and (8)
        ' respectively.
        If (FourPillarsChart.StemTenGodFlags(0, 4) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2))) Or (FourPillarsChart.StemTenGodFlags(1, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)))) Or (FourPillarsChart.StemTenGodFlags(2, 4) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食坐空亡、刑冲等，福份受影响。" & vbNewLine
        End If
        ' These three checks need a count of exactly 3. A count of 2 or 4 does not match.
        If FourPillarsChart.TenGodCounts(1) = 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、三甲天上贵（暗示一生富贵裕如）。" & vbNewLine
        End If
        If FourPillarsChart.TenGodCounts(7) = 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、三庚是才郎，万里置田庄（暗示可富甲一方）。" & vbNewLine
        End If
        If FourPillarsChart.TenGodCounts(9) = 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、三壬富不久（暗示一生在财富上有大起大落）。" & vbNewLine
        End If
        ' Branches PillarNames(2), (4) and (8) must all be void relative to PillarGanZhi(3).
        ' PillarNames(6) is not tested.
        If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、年月时皆空亡，富贵可得。" & vbNewLine
        End If
        ' Depends only on StemTenGodFlags(1, 9).
        If FourPillarsChart.StemTenGodFlags(1, 9) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月上比肩，善理财，喜争财，喜独立创业或分家。" & vbNewLine
        End If
        ' The two thresholds differ: tally 47 must exceed 14, while tally 49 needs only to exceed
        ' 8.
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally47 > 14 Or StemBranchRules.ElementTally49 > 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、比劫多而旺，财透易被劫，如大运流年再遇比劫，一定不要投资。" & vbNewLine
        End If
        ' And binds tighter than Or, so this reads as two alternatives. The first is stem row 0
        ' with flag 1 or 2 together with stem row 1 with flag 5 or 6. The second is the same flags
        ' with the rows swapped.
        If (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) Or (FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财官相生，能在财界享有盛名，且表示幼年家境不甚丰裕，需至青年时期家中经济才有突破性好转，建立其社会地位。" & vbNewLine
        End If
        ' Uses the same 24 + 21 >= 4 sum as a check in BuildWealthText, so a chart matching one
        ' always matches the other.
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 4 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、八字印多，走财运可发。" & vbNewLine
        End If
        ' A crossed pair of void tests. Branch PillarNames(2) is checked against PillarGanZhi(3),
        ' and branch PillarNames(6) against PillarGanZhi(1); both must hold.
        If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、年日柱互见空亡，有破败之兆。" & vbNewLine
        End If
        ' This follows the same precedence pattern: each branch row's flags pair with the
        ' IsGeneralStar tests whose second argument is that row's branch, PillarNames(2), (4), (6) or
        ' (8).
        If (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And (StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) Or (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Or (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And (StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、将星临财，可掌财政大权。" & vbNewLine
        End If
        ' TenGodCounts(9) and (10) and TwelveStageCounts(11) and (12) must all be non-zero.
        If FourPillarsChart.TenGodCounts(9) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 And FourPillarsChart.TwelveStageCounts(11) <> 0 And FourPillarsChart.TwelveStageCounts(12) <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、支有戌亥，干有壬癸，自己财物常遭偷窃。" & vbNewLine
        End If
        ' Starts a run of ten checks, each pairing one TenGodInStems index with one tally
        ' threshold: 1 with 43, 2 with 42, 7 with 44, 8 with 41, 9 with 47, 10 with 49, 4 with 48,
        ' 3 with 45, 5 with 46 and 6 with 50. All use "> 8" except the index 7 check, which uses
        ' ">= 8".
        If FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally43 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、正官条件好，宜政界、公职发展。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally42 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏官条件好，宜军警、司法、医界、运动，特技等具挑战、冒险之业。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally44 >= 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、正印条件好，宜文教、宗教、慈善、文化、学术、图书、教育等业。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally41 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏印条件好，宜武术、科技、医疗、律师、设计、艺术、演艺、命相等偏业。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(9) And StemBranchRules.ElementTally47 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、比肩条件好，不宜合伙，宜自由业、服务业等，收入可观，富达万数。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(10) And StemBranchRules.ElementTally49 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、劫财条件好，宜旅游、观光、招待、当铺、租赁、旅馆、贸易、酒吧、舞厅等业。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally48 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、食神条件好，宜销售、保险、外务、才艺、中间商等。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally45 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、伤官条件好，宜艺术、演艺、广播、律师等。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(5) And StemBranchRules.ElementTally46 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、正财条件好，宜工商、工厂、门市、批发等正业经营。" & vbNewLine
        End If
        If FourPillarsChart.TenGodInStems(6) And StemBranchRules.ElementTally50 > 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、偏财条件好，宜投机性之业，如股票、证券、房地产、金融等。" & vbNewLine
        End If
        ' Needs the slot 0 to 2 group, SpareFlag21 or SpareFlag22, and flag 5 or 6 on branch row 0
        ' or 1.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身旺，财为喜用，且藏于年支或月支，为富八字。" & vbNewLine
        End If
        ' Needs tally 26 of at least 1 while tallies 30 and 40 sum to zero. Tally 40 is not read
        ' anywhere else in these routines.
        If StemBranchRules.ElementTally26 >= 1 And StemBranchRules.ElementTally30 + StemBranchRules.ElementTally40 = 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中只有正财，而无偏财，暗示一生中财富的获得主要靠自己的劳动，意外之财难发。" & vbNewLine
        End If
        ' Any tally 30 of 1 or more adds this item, independent of every other value.
        If StemBranchRules.ElementTally30 >= 1 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、柱中有偏财，一生中会有意外之财，有暴富的机会，会从偏业中获得财富，如股票、证券、奖券、彩票、房地产等。" & vbNewLine
        End If
        ' Needs slot 0 or 1, tally 47 or 49 above 8, tallies 24, 21, 26 and 30 summing to zero,
        ' and a non-zero 29 + 27 sum.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <> 0) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，比劫旺，柱无财印，有食伤，是富八字。" & vbNewLine
        End If
        If FourPillarsChart.StemTenGodFlags(1, 10) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月上劫财，善于抓住机遇而投机钻营，且好赌博，难以聚财。最好投资不动产。" & vbNewLine
        End If
        ' Needs slot 3 or 4 and a 26 + 30 sum of at least 4 with tally 46 or 50 above 8. Tallies
        ' 24, 21, 23 and 22 must sum to zero, and the 25 + 28 sum must be non-zero.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 4 And (StemBranchRules.ElementTally46 > 8 Or StemBranchRules.ElementTally50 > 8) And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 <> 0 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主弱，财重，无官印，有比劫帮身，是富八字，但只是在比劫大运、流年财运不错，运过则求财较难。" & vbNewLine
        End If
        ' Tests IsOvercomingPair for all four three-branch triples of PillarNames (2), (4), (6)
        ' and (8); the matching check in BuildWealthText omits (2, 4, 8). The 29 + 27 sum must be
        ' at most 1, and tallies 48 and 45 at most 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) And (FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Or FourPillarsChart.IsOvercomingPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 <= 1 And StemBranchRules.ElementTally48 <= 8 And StemBranchRules.ElementTally45 <= 8 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、日主旺，印旺，食伤轻，地支成三合财局，是富八字。" & vbNewLine
        End If
        If FourPillarsChart.BranchTenGodFlags(1, 9) Then
            ItemNumber = ItemNumber + 1
            ' Each month-branch block from here on writes its lead sentence without a line break.
            ' It then appends optional clauses in a fixed order, each gated by its own tally, and
            ' ends with one unconditional vbNewLine. For example, a chart with tally 28 = 1 and
            ' tally 26 = 2 gets the lead sentence, the 劫财 clause, the 正财 clause and then the
            ' break.
            WealthText = WealthText & "　　" & ItemNumber & "、月支比肩，具有争财、理财之才能，惟中年前运势欠佳，之后会逐渐好转。可独立创业，避免合伙，财势呈波浪型，较不稳定。平时宜养成储存习惯，以备不时之用。"
            If StemBranchRules.ElementTally28 <> 0 Then WealthText = WealthText & "柱中有劫财，易因亲友而损财。"
            If StemBranchRules.ElementTally29 <> 0 Then WealthText = WealthText & "柱中有食神，可成富户，但仍为钱财烦恼。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，财运势强。"
            If StemBranchRules.ElementTally24 <> 0 Then WealthText = WealthText & "柱中有正印，可利用他业掌运，或受人提携发展。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 10) Then
            ItemNumber = ItemNumber + 1
            ' Same layout as the block above, here keyed on flag 10 on branch row 1, with five
            ' optional clauses.
            WealthText = WealthText & "　　" & ItemNumber & "、月支劫财，钱财难聚，好投机，财运欠佳，常为助人而损财受苦。有短暂性财运，但难持续。平日应勤俭谨慎，积少成多。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，损财更大，常因亲友而耗财。"
            If StemBranchRules.ElementTally29 <> 0 Then WealthText = WealthText & "柱中有食神，衣食无缺。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，从事投机副业机会相当大，但易引起钱财问题。"
            If StemBranchRules.ElementTally24 <> 0 Then WealthText = WealthText & "柱中有正印，因帮人或做保而易受损。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，易因偏业而受损。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 4) Then
            ItemNumber = ItemNumber + 1
            ' Same layout, keyed on flag 4 on branch row 1, with three optional clauses.
            WealthText = WealthText & "　　" & ItemNumber & "、月支食神，财运极佳，一生衣食不愁，易得父母之荫助，但易忽视继续求发展。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，易受富有人家影响，而获得财禄。"
            If StemBranchRules.ElementTally28 <> 0 Then WealthText = WealthText & "柱中有劫财，可能因祸得财（如得保险金或遗产）。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，工作上易遭挫败（特别是与命运用神忌神不相一致的时候，最容易折大财，个别命例反映出要为人情送一笔大财，或者因交往不善而后失财！）。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 3) Then
            ItemNumber = ItemNumber + 1
            ' Same layout, keyed on flag 3 on branch row 1.
            WealthText = WealthText & "　　" & ItemNumber & "、月支伤官，重名誉甚于钱财，常助亲友而耗财。中年后财运渐佳。"
            If StemBranchRules.ElementTally28 <> 0 Then WealthText = WealthText & "柱中有劫财，难聚财。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，易受长上或亲友之助，而掌财运。"
            If StemBranchRules.ElementTally29 <> 0 Then WealthText = WealthText & "柱中有食神，将因从事投资或投机事业而掌握财运，但难聚财。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，易违反法纪，或破产。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 6) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月支偏财，善于理财，为人慷慨，重义轻财，豪放风流，金钱出入大，反难聚集。外出离乡，经营得利制富，财运好。"
            ' Unlike the other clauses in these blocks, this one reads stem row 2 and branch row 3
            ' flags rather than a tally.
            If FourPillarsChart.StemTenGodFlags(2, 10) Or FourPillarsChart.BranchTenGodFlags(3, 10) Then WealthText = WealthText & "时柱中有劫财，先富后贫，易因异性问题而损财。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，可掌握财权。"
            If StemBranchRules.ElementTally29 <> 0 Then WealthText = WealthText & "柱中有食神，一生不缺钱财。"
            ' Both tallies 23 and 24 must be non-zero for this clause to appear.
            If StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally24 <> 0 Then WealthText = WealthText & "柱中有官印，即使暂时沉浮，终究得以重掌财势。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 5) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月支正财，勤劳节俭，父母富有，得双亲荫助，惟需靠己力辛苦经营，步步塌实努力，方可成功。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，易因手足或亲友而损财。"
            ' This clause needs all three tallies, 29, 23 and 24, to be non-zero.
            If StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally23 <> 0 And StemBranchRules.ElementTally24 <> 0 Then WealthText = WealthText & "柱中有食神、官印，财运佳。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，财运不定。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 1) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月支正官，生性端正，负责尽职，塌实努力。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，因继承家业、或为人养子，而继承资产，一生过安稳日子。"
            If StemBranchRules.ElementTally28 <> 0 Then WealthText = WealthText & "柱中有劫财，财运易受阻。"
            If StemBranchRules.ElementTally27 <> 0 Then WealthText = WealthText & "柱中有伤官，易因做保或借贷而破产。"
            If StemBranchRules.ElementTally30 <> 0 Then WealthText = WealthText & "柱中有偏财，需通过自己的努力获得钱财。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，易因生性顽固导致失败。"
            If StemBranchRules.ElementTally21 <> 0 Then WealthText = WealthText & "柱中有偏印，财运佳。"
            ' This clause uses Or, so a non-zero tally 26 or tally 24 alone adds it.
            If StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally24 <> 0 Then WealthText = WealthText & "柱中有正财或正印，可安稳过一生。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 2) Then
            ItemNumber = ItemNumber + 1
            ' Same layout, keyed on flag 2 on branch row 1. Its first clause accepts tally 29 or
            ' 27.
            WealthText = WealthText & "　　" & ItemNumber & "、月支偏官，积极进取，冒险投机，易掌握财势。"
            If StemBranchRules.ElementTally29 <> 0 Or StemBranchRules.ElementTally27 <> 0 Then WealthText = WealthText & "柱中有食神或伤官，贵命。"
            If StemBranchRules.ElementTally28 <> 0 Then WealthText = WealthText & "柱中有劫财，易因做保或投机而破产，也有因经商或者亲人、家族、社会情谊不当损失钱财；或者其它原因不得已而破产，这种情况，愈破得彻底，他日好运到来愈加大富。"
            If StemBranchRules.ElementTally30 <> 0 Then WealthText = WealthText & "柱中有偏财，易被财务上的事务纠缠，流年命理信息反应，低潮时还会发生经济困难！"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，财运佳。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 8) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月支偏印，精明干练，聪颖善变，多才多艺，适合偏业上发展谋求高收入。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，可暂获财利。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，易因副业而挫败。"
            If StemBranchRules.ElementTally30 <> 0 Then WealthText = WealthText & "柱中有偏财，财运佳。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，财运佳。"
            ' Tally 21 must be at least 3 while the 26 + 30 sum is zero. With tally 21 at 3 and
            ' tally 26 at 1, the 正财 clause above appears instead of this one.
            If StemBranchRules.ElementTally21 >= 3 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 Then WealthText = WealthText & "柱中偏印多而无制，易因意外事故而破产。"
            WealthText = WealthText & vbNewLine
        End If

        If FourPillarsChart.BranchTenGodFlags(1, 7) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、月支正印，聪颖敦厚，稳重塌实，易掌权得位。"
            ' Needs tallies 29 and 23 both non-zero. The 正官 clause below fires on tally 23 alone,
            ' so a chart with both tallies gets both clauses.
            If StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally23 <> 0 Then WealthText = WealthText & "柱中有食神正官，一生衣食不愁，易得贵人扶助。"
            If StemBranchRules.ElementTally26 <> 0 Then WealthText = WealthText & "柱中有正财，易破坏难得之财运。"
            If StemBranchRules.ElementTally25 <> 0 Then WealthText = WealthText & "柱中有比肩，难拥钱财。"
            If StemBranchRules.ElementTally22 <> 0 Then WealthText = WealthText & "柱中有偏官，可积少成多，但易虚花。"
            If StemBranchRules.ElementTally23 <> 0 Then WealthText = WealthText & "柱中有正官，易因广交得利。"
            If StemBranchRules.ElementTally21 <> 0 Then WealthText = WealthText & "柱中有偏印，易因偏业而损财。"
            WealthText = WealthText & vbNewLine
        End If

        ' Needs BaZiPatternDeterminer.PillarIndex below 1 and PillarWeights(4) of at most 5.
        If BaZiPatternDeterminer.PillarIndex < 1 And BaZiPatternDeterminer.PillarWeights(4) <= 5 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、五行不全财弱命，别有良图在奔波；眼前金银流水过，悲欢离合为工作。" & vbNewLine
        End If

        ' Needs PillarWeights(1) above 34 with PillarWeights(4) and (5) both exactly zero. A
        ' weight of 0.5 in either slot would block it.
        If BaZiPatternDeterminer.PillarWeights(1) > 34 And BaZiPatternDeterminer.PillarWeights(4) = 0 And BaZiPatternDeterminer.PillarWeights(5) = 0 Then
            ItemNumber = ItemNumber + 1
            ' One numbered item that spans two lines. The second line starts with the ideographic
            ' spaces but has no number, and each line ends with its own vbNewLine.
            WealthText = WealthText & "　　" & ItemNumber & "、泥瓦工匠住草房，卖盐客商喝淡汤；身旺无财命中带，过眼云烟只清香。" & vbNewLine & "　　何曾揽得天边月，为人作嫁几时休；烟酒棋牌少参与，花街柳巷莫久留。" & vbNewLine
        End If

        ' These two checks compare PillarGanZhi(1), not PillarGanZhi(3), with a literal. They
        ' produce the same sentence apart from the pillar name.
        If FourPillarsChart.PillarGanZhi(1) = "癸巳" Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、癸巳日生人，禄马同乡，财官双美。" & vbNewLine
        End If

        If FourPillarsChart.PillarGanZhi(1) = "壬午" Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、壬午日生人，禄马同乡，财官双美。" & vbNewLine
        End If

        ' Needs PillarWeights(1) above 34, SpareFlag21 and SpareFlag13, PillarWeights(5) exactly
        ' zero, and PillarWeights(3) and (4) each above 10.
        If BaZiPatternDeterminer.PillarWeights(1) > 34 And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag13 And BaZiPatternDeterminer.PillarWeights(5) = 0 And BaZiPatternDeterminer.PillarWeights(3) > 10 And BaZiPatternDeterminer.PillarWeights(4) > 10 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身强以财官为喜用，易在财官杀的大运流年购置不动产。" & vbNewLine
        End If

        ' Mirrors the check above. It swaps SpareFlag13 for SpareFlag19, requires PillarWeights(3)
        ' to be zero, and raises the (4) and (5) thresholds to 14 and 16.
        If BaZiPatternDeterminer.PillarWeights(1) > 34 And FourPillarsChart.SpareFlag21 And FourPillarsChart.SpareFlag19 And BaZiPatternDeterminer.PillarWeights(3) = 0 And BaZiPatternDeterminer.PillarWeights(4) > 14 And BaZiPatternDeterminer.PillarWeights(5) > 16 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身强以食伤生财为喜用，逢食伤财大运流年易购置不动产。" & vbNewLine
        End If

        ' The next four checks each read one BaZiPatternDeterminer flag, 7, 11, 9 or 12, and are
        ' independent, so more than one can fire if several flags are set.
        If BaZiPatternDeterminer.IsPillarFlag7 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、从财格，逢食伤财大运流年易购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.IsPillarFlag11 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、从儿格，逢食伤财大运流年易购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.IsPillarFlag9 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、从杀格，逢财官杀大运流年易购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.IsPillarFlag12 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、从旺格，逢旺神之运，生旺神之运，泄旺神之运，均易购置不动产。" & vbNewLine
        End If

        ' Needs PillarWeights(3) above 40, PillarWeights(1) and (2) each below 16, and
        ' SpareFlag15.
        If BaZiPatternDeterminer.PillarWeights(3) > 40 And BaZiPatternDeterminer.PillarWeights(1) < 16 And BaZiPatternDeterminer.PillarWeights(2) < 16 And FourPillarsChart.SpareFlag15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、官杀强而身弱，易在印运中购置不动产。" & vbNewLine
        End If

        ' Five checks follow, each needing two BranchTally entries above 35 while the remaining
        ' three sum to less than 15. The pairs are (1, 2), (5, 2), (5, 3), (1, 4) and (3, 4). For
        ' example, tallies 40, 38, 5, 4 and 3 at indices 1 to 5 pass the first check, because 5 +
        ' 4 + 3 = 12.
        If BaZiPatternDeterminer.BranchTally(1) > 35 And BaZiPatternDeterminer.BranchTally(2) > 35 And BaZiPatternDeterminer.BranchTally(3) + BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(5) < 15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、金木两占，易在通关之水运购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.BranchTally(5) > 35 And BaZiPatternDeterminer.BranchTally(2) > 35 And BaZiPatternDeterminer.BranchTally(3) + BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(1) < 15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、木土两占，易在通关之火运购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.BranchTally(5) > 35 And BaZiPatternDeterminer.BranchTally(3) > 35 And BaZiPatternDeterminer.BranchTally(1) + BaZiPatternDeterminer.BranchTally(4) + BaZiPatternDeterminer.BranchTally(2) < 15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、水土两占，易在通关之金运购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.BranchTally(1) > 35 And BaZiPatternDeterminer.BranchTally(4) > 35 And BaZiPatternDeterminer.BranchTally(2) + BaZiPatternDeterminer.BranchTally(3) + BaZiPatternDeterminer.BranchTally(5) < 15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、火金两占，易在通关之土运购置不动产。" & vbNewLine
        End If

        If BaZiPatternDeterminer.BranchTally(3) > 35 And BaZiPatternDeterminer.BranchTally(4) > 35 And BaZiPatternDeterminer.BranchTally(1) + BaZiPatternDeterminer.BranchTally(2) + BaZiPatternDeterminer.BranchTally(5) < 15 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、水火两占，易在通关之木运购置不动产。" & vbNewLine
        End If
        ' Needs TenGodInStems(3) together with TenGodInStems(5) or (6).
        If FourPillarsChart.TenGodInStems(3) And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、伤官逢财，富贵自来。" & vbNewLine
        End If

        ' Needs TenGodInStems(10) with column 2 of strength row 5 or 6.
        If FourPillarsChart.TenGodInStems(10) And (FourPillarsChart.TenGodStrengthFlags(5, 2) Or FourPillarsChart.TenGodStrengthFlags(6, 2)) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、财轻被劫，家园凋零。" & vbNewLine
        End If
        ' A plain string comparison of two branch names. Identical text in PillarNames(2) and (6)
        ' is enough to add the item.
        If BaziChart.PillarNames(2) = BaziChart.PillarNames(6) Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、身支年同，破荡祖基。" & vbNewLine
        End If
        ' Needs TwelveStageCounts(5) of 3 or more. A count of 2 does not match.
        If FourPillarsChart.TwelveStageCounts(5) >= 3 Then
            ItemNumber = ItemNumber + 1
            WealthText = WealthText & "　　" & ItemNumber & "、辰多好阔。" & vbNewLine
        End If
    End Sub
End Module
