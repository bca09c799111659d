''' <summary>
''' Builds the sibling section of a chart reading as numbered text lines in the module-level
''' ReportText. It runs a long fixed series of If tests over state other modules have already
''' filled: flag arrays and counts in FourPillarsChart, tallies and slot flags in StemBranchRules,
''' pillar strings in BaziChart, relation flags in PillarRelations and the index in
''' BaZiPatternDeterminer. Each passing test bumps ItemNumber and appends one line, so the numbering
''' follows only the tests that passed, in source order. Helper predicates in StarRules and
''' LifeStageCalculator receive pillar strings taken in pairs from BaziChart.PillarNames. Nothing
''' here computes that shared state, so the chart must already be analysed before BuildSiblingReport
''' is called.
''' </summary>
Module SiblingReport
    ''' <summary>
    ''' Output of BuildSiblingReport. It is rebuilt from empty on every call, so a caller must read
    ''' or copy it before building the report for another chart.
    ''' </summary>
    Public ReportText As String
    ''' <summary>
    ''' Visible number of each appended item. As an Int16 it holds far more than the number of tests
    ''' in this method.
    ''' </summary>
    Private ItemNumber As Int16
    ''' <summary>
    ''' Apart from the single If/ElseIf pair, every test is independent and never sees whether an
    ''' earlier one fired, so one chart can receive overlapping or opposing items. And and Or here
    ''' do not short-circuit, so every helper call in a condition runs. Mixed Boolean and Integer
    ''' operands rely on loose typing: True becomes -1, so bitwise And and Or on those values keep
    ''' ordinary truth.
    ''' </summary>
    Public Sub BuildSiblingReport()
        ' Both resets are needed; without them a second call would continue the numbering and
        ' append to the previous chart's text.
        ItemNumber = 0
        ReportText = ""
        ' The heading is always appended, so a chart that passes no test still yields a one-line
        ' section.
        ReportText += "三、兄弟姐妹：（御沟西面朱门宅，记得当时好弟兄） " & vbCrLf
        ' Fires only when all four tallies are zero. They are summed, so any single nonzero tally,
        ' for example ElementTally35 = 1, suppresses the item.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally35 + StemBranchRules.ElementTally38 = 0 Then
            ItemNumber += 1
            ' Each item starts with two full-width spaces, then the number and text, and ends with
            ' vbCrLf; every later item uses the same layout.
            ReportText += "　　" & ItemNumber & "、四柱无比劫，无兄弟或无兄弟之助益。" & vbCrLf
        End If
        ' And binds tighter than Or, so this reads: both SpareFlag17 and SpareFlag18 set, and at
        ' least one branch row whose column 9 or 10 flag is set while a neighbouring relation flag
        ' holds. Row 0 pairs with Branch2And4, row 1 with Branch2And4 or Branch4And6, row 2 with
        ' Branch4And6 or Branch6And8, and row 3 with Branch6And8.
        If (FourPillarsChart.SpareFlag17 And FourPillarsChart.SpareFlag18) And ((FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) And PillarRelations.Branch2And4Combined Or (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) And (PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined) Or (FourPillarsChart.BranchTenGodFlags(2, 9) Or FourPillarsChart.BranchTenGodFlags(2, 10)) And (PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) And PillarRelations.Branch6And8Combined) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫为喜用而被冲破者，有损兄弟，或兄弟身体差，与兄弟不睦。" & vbCrLf
        End If
        ' Month-branch row 1 is checked column by column against a paired flag: 1→SpareFlag13,
        ' 2→14, 3→20, 4→19, 5→21, 6→22, 7→15, 8→16, 9→17, 10→18. Any set column whose paired flag
        ' is True selects this branch. The same table recurs in the month-stem combination test
        ' further down.
        If (FourPillarsChart.BranchTenGodFlags(1, 1) And FourPillarsChart.SpareFlag13 Or FourPillarsChart.BranchTenGodFlags(1, 2) And FourPillarsChart.SpareFlag14 Or FourPillarsChart.BranchTenGodFlags(1, 3) And FourPillarsChart.SpareFlag20 Or FourPillarsChart.BranchTenGodFlags(1, 4) And FourPillarsChart.SpareFlag19 Or FourPillarsChart.BranchTenGodFlags(1, 5) And FourPillarsChart.SpareFlag21 Or FourPillarsChart.BranchTenGodFlags(1, 6) And FourPillarsChart.SpareFlag22 Or FourPillarsChart.BranchTenGodFlags(1, 7) And FourPillarsChart.SpareFlag15 Or FourPillarsChart.BranchTenGodFlags(1, 8) And FourPillarsChart.SpareFlag16 Or FourPillarsChart.BranchTenGodFlags(1, 9) And FourPillarsChart.SpareFlag17 Or FourPillarsChart.BranchTenGodFlags(1, 10) And FourPillarsChart.SpareFlag18) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月支为喜用，除得亲荫之外，也得兄弟之力。" & vbCrLf
        ElseIf (FourPillarsChart.BranchTenGodFlags(1, 1) And FourPillarsChart.SpareFlag13 = False Or FourPillarsChart.BranchTenGodFlags(1, 2) And FourPillarsChart.SpareFlag14 = False Or FourPillarsChart.BranchTenGodFlags(1, 3) And FourPillarsChart.SpareFlag20 = False Or FourPillarsChart.BranchTenGodFlags(1, 4) And FourPillarsChart.SpareFlag19 = False Or FourPillarsChart.BranchTenGodFlags(1, 5) And FourPillarsChart.SpareFlag21 = False Or FourPillarsChart.BranchTenGodFlags(1, 6) And FourPillarsChart.SpareFlag22 = False Or FourPillarsChart.BranchTenGodFlags(1, 7) And FourPillarsChart.SpareFlag15 = False Or FourPillarsChart.BranchTenGodFlags(1, 8) And FourPillarsChart.SpareFlag16 = False Or FourPillarsChart.BranchTenGodFlags(1, 9) And FourPillarsChart.SpareFlag17 = False Or FourPillarsChart.BranchTenGodFlags(1, 10) And FourPillarsChart.SpareFlag18 = False) Then
            ' Reached only when no column met its paired flag above. Because = binds tighter than
            ' And, each term is column And (flag = False), so this needs a set column whose paired
            ' flag is False. If no month-branch column 1 to 10 is set, neither item is added.
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月支为忌神，难得亲荫，兄弟也不和睦。异地居住可和解。" & vbCrLf
        End If
        ' The threshold applies to the sum: 2 and 1 give 3 and pass, while 2 and 0 do not.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫如林，兄弟姐妹成群。" & vbCrLf
        End If
        ' Rows 0 and 1 test both stem and branch flags for columns 9 and 10. The third term reads
        ' only BranchTenGodFlags row 2, and stem row 2 goes with branch row 3 and PillarNames 7
        ' and 8. CInt(True) is -1, so And with the Boolean from IsNoblemanBranch is still nonzero
        ' only when both hold.
        If CInt(FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10) Or FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10) Or FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or CInt(FourPillarsChart.BranchTenGodFlags(2, 9) Or FourPillarsChart.BranchTenGodFlags(2, 10)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) Or CInt(FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10) Or FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) And StarRules.IsNoblemanBranch(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫临贵人，兄弟姐妹富贵。" & vbCrLf
        End If
        ' Stem rows 0, 1 and 2 go with PillarNames pairs (1,2), (3,4) and (7,8). IsGeneralStar
        ' always takes branch 6 or branch 2 as its first argument, never the tested branch itself.
        ' The whole Or chain is then gated by SpareFlag17 alone, so a chart with only SpareFlag18
        ' set never gets this item.
        If (CInt(FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2))) Or CInt(FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And (StarRules.IsProsperityBranch(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)))) And CInt(FourPillarsChart.SpareFlag17) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫坐禄和将星为喜，兄弟姐妹富贵。" & vbCrLf
        End If
        ' SlotFlags indices 0 and 1 act as one group and 3 and 4 as another throughout this
        ' method; index 2 is never read here.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And (StemBranchRules.ElementTally24 <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、身旺带印，兄弟姐妹必多。" & vbCrLf
        End If
        ' Parsed as BranchTenGodFlags(1,7) Or (StemTenGodFlags(1,7) And IsStemBranchPair of the
        ' month pair). A set month-branch column 7 therefore suffices without the pair test.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (FourPillarsChart.BranchTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 7) And LifeStageCalculator.IsStemBranchPair(BaziChart.PillarNames(3), BaziChart.PillarNames(4))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主弱，月柱印旺，兄弟多。" & vbCrLf
        End If
        ' Only stem rows 0 and 2 are tested. Both virtue predicates receive the month branch
        ' PillarNames(4) first and the stem being tested second.
        If CInt(FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(1))) Or CInt(FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And (StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7)) Or StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), BaziChart.PillarNames(7))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫坐天月二德，主手足善良忠实。" & vbCrLf
        End If
        ' Precedence groups each Or term as flag And stage = "长" And polarity = "阳". The stage
        ' helper gets the stem and branch of the same pillar. A stem whose polarity string is not
        ' exactly "阳" fails even when the stage matches.
        If (FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(1), BaziChart.PillarNames(2)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" Or (FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(3), BaziChart.PillarNames(4)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" Or (FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(7), BaziChart.PillarNames(8)) = "长" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫得长生，主手足健康而长寿。" & vbCrLf
        End If
        ' ProsperityCount is only tested for being nonzero.
        If (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (StarRules.ProsperityCount <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主弱而得比禄，主手足兴家，和睦。" & vbCrLf
        End If
        ' All four conditions must hold. Tallies 46 and 50 pass at exactly 8 here because of <= 8,
        ' whereas later tests using < 8 reject a value of 8.
        If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <= 1 And StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally50 <= 8 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、身旺财轻，兄弟姐妹多。" & vbCrLf
        End If
        ' Uses month-stem column 1 with SpareFlag13, the same pairing the month-branch table above
        ' uses for column 1.
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.SpareFlag13 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月上官星为喜用，兄弟必贵。" & vbCrLf
        End If
        ' The bounds differ per tally: 42 must exceed 8, 44 must stay below 8, and 48 may equal 8.
        ' For example, 42 = 9 with 44 = 8 fails on 44.
        If StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally48 <= 8 And StemBranchRules.ElementTally44 < 8 And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、杀旺食轻，印弱逢财，得比肩敌杀，可阶段性得到手足之帮助。" & vbCrLf
        End If
        ' There is no further condition: a set month-stem column 3 alone adds the item.
        If FourPillarsChart.StemTenGodFlags(1, 3) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月透伤官，兄弟有损。" & vbCrLf
        End If
        ' Requires ElementTally42 above 8 while 47 and 49 are each at most 8; a value of 9 in
        ' either of them blocks the item.
        If StemBranchRules.ElementTally42 > 8 And (StemBranchRules.ElementTally25 <> 0 Or StemBranchRules.ElementTally28 <> 0) And StemBranchRules.ElementTally47 <= 8 And StemBranchRules.ElementTally49 <= 8 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、杀旺比劫弱，表示兄弟无缘，甚至有所刑克，且难得朋友真心相助，常会遇兄弟或朋友因利害关系而发生冲突。" & vbCrLf
        End If
        ' Tally 25 is counted on its own here (at least 2) rather than the 25 + 28 sum used
        ' elsewhere. For example, 25 = 1 with 28 = 3 fails.
        If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 3 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 And StemBranchRules.ElementTally25 >= 2 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财多印无，比肩多，兄弟无情。" & vbCrLf
        End If
        ' Uses the same sum threshold as the 比劫如林 test, so both items appear together whenever
        ' SlotFlags 0 or 1 is also set.
        If (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主旺而比劫多，多半会因家务事或家产等与兄弟闹矛盾。" & vbCrLf
        End If
        ' TenGodStrengthFlags takes a first index in the same 1 to 10 range as the ten-god columns
        ' and a second index from 0 to 2. Here it reads column 1 at index 2 and column 3 at index
        ' 0.
        If FourPillarsChart.TenGodStrengthFlags(1, 2) And FourPillarsChart.TenGodStrengthFlags(3, 0) And (StemBranchRules.ElementTally25 <> 0 Or StemBranchRules.ElementTally28 <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、官轻伤重，比劫生伤，主遭手足之累。" & vbCrLf
        End If
        ' Same layout as the 将星 test: stem row 0 with branch 2, row 1 with branch 4, row 2 with
        ' branch 8. IsCanopyStar is asked with branch 6 or 2 first.
        If CInt(FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And (StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And (StarRules.IsCanopyStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫坐华盖，主无手足或极少而聪明，孤独。" & vbCrLf
        End If
        ' Fires when any of three PillarRelations flags whose names include position 4 is set; no
        ' ten-god flag is consulted.
        If PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月令逢冲，兄弟各方。" & vbCrLf
        End If
        ' Tally 48 or 45 above 8 satisfies that part. The sum of 23 and 22 may be at most 2, so 1
        ' + 1 passes and 2 + 1 fails.
        If StemBranchRules.ElementTally43 < 8 And (StemBranchRules.ElementTally48 > 8 Or StemBranchRules.ElementTally45 > 8) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 2 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、官弱食伤强，又遇比劫，为兄弟所累。" & vbCrLf
        End If
        ' Tallies 46 and 50 must both be strictly below 8. A value of exactly 8 blocks this item
        ' even though it passes the <= 8 test of the 身旺财轻 item.
        If StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财弱比劫旺，易因钱财之事与兄弟或朋友同事闹不愉快，反目成仇。" & vbCrLf
        End If
        ' TenGodInStems is indexed by the same column numbers as the flag arrays. YangBladeScore
        ' is only tested for being nonzero.
        If (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And (StarRules.YangBladeScore <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫羊刃者，兄弟不睦，常犯小人口舌。" & vbCrLf
        End If
        ' The day stem PillarNames(5) is tested against each branch in turn. Each branch pairs
        ' with the three PillarRelations flags whose names include its position: branch 2 with
        ' 2And4, 2And6 and 2And8, and likewise for 4, 6 and 8. CInt turns each Or result into -1
        ' or 0 before the And.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And CInt(PillarRelations.Branch2And4Combined Or PillarRelations.Branch2And6Combined Or PillarRelations.Branch2And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And CInt(PillarRelations.Branch2And4Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch4And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And CInt(PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And CInt(PillarRelations.Branch2And8Combined Or PillarRelations.Branch4And8Combined Or PillarRelations.Branch6And8Combined) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、羊刃逢冲，主兄弟于远方不利，也主兄弟不睦或多病。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(1, 8) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月上偏印，兄弟姐妹有人伤残或夭折。" & vbCrLf
        End If
        ' Same pillar layout as the 华盖 test, with IsPeachBlossom in place of IsCanopyStar.
        If CInt(FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(0, 10)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.StemTenGodFlags(2, 9) Or FourPillarsChart.StemTenGodFlags(2, 10)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫坐桃花，主手足风流潇洒。" & vbCrLf
        End If
        ' The sum of 23 and 22 must be exactly 0, and tallies 42 and 43 must each be at most 8.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And StemBranchRules.ElementTally43 <= 8 And StemBranchRules.ElementTally42 <= 8 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫重重无制伏，暗损门风，兄弟无情。" & vbCrLf
        End If
        ' Looks only at the first two entries of CycleStemMarks and compares them with the single
        ' characters 比 and 劫. The four-tally sum must be zero, so any nonzero tally blocks the
        ' item.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 And (LifeStageCalculator.CycleStemMarks(0) = "比" Or LifeStageCalculator.CycleStemMarks(1) = "比" Or LifeStageCalculator.CycleStemMarks(0) = "劫" Or LifeStageCalculator.CycleStemMarks(1) = "劫") Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主弱，四柱无比劫印绶，如幼行比劫运，幼年难免孤苦。" & vbCrLf
        End If
        ' Close to the later test that uses PillarIndex < -10 in place of SlotFlags 3 or 4; a
        ' chart meeting both conditions receives both items.
        If StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And (((StemBranchRules.ElementTally25 <> 0) Or (StemBranchRules.ElementTally28 <> 0))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主弱，四柱无印绶，只依赖比劫帮身，主不得母亲之力或不得上师赏识提拔而依靠手足或朋友之福以成家立业。" & vbCrLf
        End If
        ' Gender2 must equal 男 or 女 exactly. Any other value yields neither of these two items,
        ' and at most one of them can appear.
        If FourPillarsChart.StemTenGodFlags(0, 2) And BaziChart.Gender2 = "男" Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、年上七杀非长子。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 2) And BaziChart.Gender2 = "女" Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、年上七杀非长女。" & vbCrLf
        End If
        ' Can fire together with one of the gender items above, because all three use
        ' StemTenGodFlags(0,2).
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.StemTenGodFlags(1, 3) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、年上七杀月上伤，兄弟易犯官司。" & vbCrLf
        End If
        ' Checks the month branch only. The same IsYangBlade call is the second term of the 羊刃逢冲
        ' test above.
        If StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月有羊刃，兄弟不和，且兄弟姐妹中有人难得善终。" & vbCrLf
        End If
        ' Stem row 2 pairs with branch row 3, matching the pillar layout used in the 贵人 test.
        If FourPillarsChart.StemTenGodFlags(0, 1) And (FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) Or FourPillarsChart.StemTenGodFlags(1, 1) And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) Or FourPillarsChart.StemTenGodFlags(2, 1) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、官星坐比劫，克兄弟。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.TenGodStrengthFlags(1, 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月上正官，兄弟荣耀，为正气官星，正直尽责。" & vbCrLf
        End If
        ' Accepts column 9 only, unlike the 比劫羊刃 test, which accepts column 9 or 10.
        If FourPillarsChart.TenGodInStems(9) And (StarRules.ProsperityCount <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比肩逢禄，兄弟名高。" & vbCrLf
        End If
        ' TenGodStrengthFlags(9, 0) alone decides; column 10 is not consulted.
        If FourPillarsChart.TenGodStrengthFlags(9, 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫临旺地，兄弟姊妹多，好强好盛，在上级面前不讨巧，官遭排挤，不利婚，不利父。" & vbCrLf
        End If
        ' Reads only column 10 at index 2. Column 9 at index 2 is used instead in the 假老大 test
        ' below.
        If FourPillarsChart.TenGodStrengthFlags(10, 2) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫临衰地，不利兄弟。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.StemTenGodFlags(1, 10) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月透比劫，上有兄姊或养子，有独立倾向，具掌财理财之特性。" & vbCrLf
        End If
        ' PillarIndex must be strictly below -10, so -10 itself fails. The four tallies must also
        ' sum to zero.
        If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And BaZiPatternDeterminer.PillarIndex < -10 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally35 + StemBranchRules.ElementTally38 = 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日弱比劫为喜用神，可得兄弟姐妹或朋友之助。" & vbCrLf
        End If
        ' Fires exactly when neither SpareFlag17 nor SpareFlag18 is set, so it cannot accompany
        ' the item just above, which needs one of them.
        If FourPillarsChart.SpareFlag17 = False And FourPillarsChart.SpareFlag18 = False Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫为忌神，兄弟姐妹多有不和，难得兄弟和朋友同事帮助，反而会在他们身上倒贴。" & vbCrLf
        End If
        ' Uses the same sum threshold of 3 as the 比劫如林 test, plus TenGodStrengthFlags column 3 at
        ' index 1 or 2.
        If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (FourPillarsChart.TenGodStrengthFlags(3, 1) Or FourPillarsChart.TenGodStrengthFlags(3, 2)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫多，官轻伤重，为手足拖累。" & vbCrLf
        End If
        ' Parsed as ((StemTenGodFlags(0,1) Or (0,2)) And StemTenGodFlags(1,9)) Or
        ' (TenGodStrengthFlags(9,2) And (StemTenGodFlags(0,9) Or (1,9))).
        If (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And FourPillarsChart.StemTenGodFlags(1, 9) Or FourPillarsChart.TenGodStrengthFlags(9, 2) And (FourPillarsChart.StemTenGodFlags(0, 9) Or FourPillarsChart.StemTenGodFlags(1, 9)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、年干克制月干比肩，或年月比肩遇死墓地，本人是假老大，或兄弟姐妹有人个子矮或多病。" & vbCrLf
        End If
        ' This test and the next split on tally 43 against 42. When the two are equal neither
        ' fires; otherwise at most one does.
        If (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) And StemBranchRules.ElementTally43 > StemBranchRules.ElementTally42 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫逢官杀，正官旺于七杀，克弟。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) And StemBranchRules.ElementTally43 < StemBranchRules.ElementTally42 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫逢官杀，七杀旺克兄。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And FourPillarsChart.StemTenGodFlags(1, 7) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月上印星生比劫，兄弟姐妹成群。" & vbCrLf
        End If
        ' The element of PillarGanZhi(3) is passed first and that of PillarGanZhi(1) second.
        If LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(3)), LifeStageCalculator.GetPillarElement(FourPillarsChart.PillarGanZhi(1))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日柱纳音克年柱纳音，无长兄或假老大。" & vbCrLf
        End If
        ' Every term repeats the same IsStemCombination(PillarNames(1), PillarNames(3)) call. The
        ' whole condition therefore equals the month-branch table test at the start, which adds
        ' 月支为喜用, plus that combination. Whenever this item appears, the earlier one did too.
        If FourPillarsChart.BranchTenGodFlags(1, 1) And FourPillarsChart.SpareFlag13 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 2) And FourPillarsChart.SpareFlag14 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 3) And FourPillarsChart.SpareFlag20 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 4) And FourPillarsChart.SpareFlag19 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 5) And FourPillarsChart.SpareFlag21 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 6) And FourPillarsChart.SpareFlag22 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 7) And FourPillarsChart.SpareFlag15 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 8) And FourPillarsChart.SpareFlag16 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 9) And FourPillarsChart.SpareFlag17 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or FourPillarsChart.BranchTenGodFlags(1, 10) And FourPillarsChart.SpareFlag18 And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、用神在月柱，被他干所合，兄弟无情。" & vbCrLf
        End If
        ' Same stem-to-branch row pairing as the 官星坐比劫 test, with column 7 on the stem instead of
        ' column 1.
        If FourPillarsChart.StemTenGodFlags(0, 7) And (FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) Or FourPillarsChart.StemTenGodFlags(1, 7) And (FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) Or FourPillarsChart.StemTenGodFlags(2, 7) And (FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、正印坐比劫，对兄弟姐妹助益大，但为兄弟姐妹或朋友而破财。" & vbCrLf
        End If
        If FourPillarsChart.StemTenGodFlags(0, 10) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、年柱劫财，上有兄姊或养子，喜理财，重义气，不利婚。" & vbCrLf
        End If
        ' Identical condition to the 天干有丙、壬 test near the end, so the two items are always added
        ' together.
        If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(9) <> 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、天干有丙壬，防兄弟姐妹有灾。" & vbCrLf
        End If
        ' Any one of four month-row flags suffices: stem or branch, column 5 or 6.
        If FourPillarsChart.StemTenGodFlags(1, 6) Or FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6) Or FourPillarsChart.BranchTenGodFlags(1, 5) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财现月柱，兄弟姐妹富有。" & vbCrLf
        End If
        ' PillarIndex below -15 is also below -10 and -5, so such a chart also meets the index
        ' part of the tests that use those bounds.
        If BaZiPatternDeterminer.PillarIndex < -15 And StemBranchRules.ElementTally22 >= 4 And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、杀重，日干弱，无制无化，必损兄弟姐妹。" & vbCrLf
        End If
        ' Each branch row is checked with IsVoidBranch against PillarGanZhi(3), PillarGanZhi(1) or
        ' both: row 0 against 3 only, row 2 against 1 only, and rows 1 and 3 against both. The 比肩
        ' and 劫财 tests further down split this same check by column, so if either of them adds an
        ' item, this one did as well.
        If CInt(FourPillarsChart.BranchTenGodFlags(0, 9) Or FourPillarsChart.BranchTenGodFlags(0, 10)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.BranchTenGodFlags(1, 9) Or FourPillarsChart.BranchTenGodFlags(1, 10)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.BranchTenGodFlags(2, 9) Or FourPillarsChart.BranchTenGodFlags(2, 10)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or CInt(FourPillarsChart.BranchTenGodFlags(3, 9) Or FourPillarsChart.BranchTenGodFlags(3, 10)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫落空亡，兄弟姐妹少或无。" & vbCrLf
        End If
        If FourPillarsChart.BranchTenGodFlags(1, 1) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月令官星司权，有损兄弟。" & vbCrLf
        End If
        ' The -5 bound is looser than the bounds of the neighbouring tests: PillarIndex = -8
        ' passes here but not in the next test. The last group pairs year-stem column 2 with
        ' month-stem column 10, or month-stem column 2 with year-stem column 10.
        If BaZiPatternDeterminer.PillarIndex < -5 And StemBranchRules.ElementTally42 > 8 And StemBranchRules.ElementTally22 >= 3 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 = 0 Or StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0) And (FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.StemTenGodFlags(1, 10) Or (FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.StemTenGodFlags(0, 10))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日干弱，杀旺无食伤，或杀重无印，得劫财合杀，必得兄弟姐妹或朋友助力。" & vbCrLf
        End If
        ' The strict < -10 means PillarIndex = -10 fails here, although the -5 test above accepts
        ' it.
        If BaZiPatternDeterminer.PillarIndex < -10 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 <> 0) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日干弱，不见印星，只有比劫扶助日主，不得母亲之力，而得兄弟姐妹或朋友助力。" & vbCrLf
        End If
        ' Parsed as (TenGodInStems(9) And 47 > 8) Or (TenGodInStems(10) And 49 > 8), so each
        ' column is matched to its own tally.
        If FourPillarsChart.TenGodInStems(9) And StemBranchRules.ElementTally47 > 8 Or FourPillarsChart.TenGodInStems(10) And StemBranchRules.ElementTally49 > 8 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫得令，必见兄弟发达。" & vbCrLf
        End If
        ' Column 1 goes with tally 43 and column 2 with tally 42, the same pairing used by the
        ' 正官旺于七杀 split.
        If (FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally43 > 8 Or FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally42 > 8) And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 = 0 And (StemBranchRules.ElementTally44 > 8 Or StemBranchRules.ElementTally41 > 8) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、官杀得令，命局无比劫而印旺，兄弟虽有亦不得其助力。" & vbCrLf
        End If
        ' Calls GetLifeStage2 with the day stem and month branch five times with the same
        ' arguments, since Or does not short-circuit. The test passes if the result is any of 衰,
        ' 死, 绝, 胎 or 病.
        If LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "衰" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "死" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "绝" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "胎" Or LifeStageCalculator.GetLifeStage2(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) = "病" Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日主对月令逢衰、死、绝、胎、病者，兄弟缘薄，不得兄弟之助力。" & vbCrLf
        End If
        ' Needs some column 5 or 6 in the stems, some column 9 or 10 in the stems, and SpareFlag21
        ' or SpareFlag22 set.
        If (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫破坏喜用神，多受兄弟或朋友之累。" & vbCrLf
        End If
        ' The whole condition is one parenthesised And chain, so all six parts must hold.
        If (FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(3) And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally45 > 8 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) <> 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <= 2) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、官轻，伤官重，比劫生伤官，必受兄弟或朋友之累。" & vbCrLf
        End If
        ' Needs 29 + 27 to exceed 23 + 22. For example, 3 + 1 = 4 against 2 + 1 = 3 passes, while
        ' equal sums fail.
        If (FourPillarsChart.TenGodInStems(2) And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally42 < 8 And StemBranchRules.ElementTally48 > 8 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) <> 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) > (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、食神制杀太过，比劫助食神，必受兄弟或朋友之累。" & vbCrLf
        End If
        ' Tally 25 + 28 must strictly exceed 26 + 30. For example, 2 + 1 against 1 + 2 fails.
        If ((FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(9) Or FourPillarsChart.TenGodInStems(10)) And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <> 0 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) > (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财轻比劫重，又见印星来生比劫兼制食伤，受兄弟或朋友之累。" & vbCrLf
        End If
        ' Reads only entry 3 of CycleStemMarks, CycleBranchMarks and LuckPillars. Mid(...,1,1)
        ' takes the first character, fed to GetStemElement, and Mid(...,2,1) the second, fed to
        ' GetBranchElement. The stem-mark group accepts 比和 with the stem element first or 相生 with
        ' the branch element first. The branch-mark group checks both relations with the stem
        ' element first.
        If BaZiPatternDeterminer.PillarIndex > 25 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 2 And ((LifeStageCalculator.CycleStemMarks(3) = "比" Or LifeStageCalculator.CycleStemMarks(3) = "劫") And (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(Mid(BaziChart.LuckPillars(3), 1, 1)), LifeStageCalculator.GetBranchElement(Mid(BaziChart.LuckPillars(3), 2, 1))) = "比和" Or LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetBranchElement(Mid(BaziChart.LuckPillars(3), 2, 1)), LifeStageCalculator.GetStemElement(Mid(BaziChart.LuckPillars(3), 1, 1))) = "相生") Or (LifeStageCalculator.CycleBranchMarks(3) = "比" Or LifeStageCalculator.CycleBranchMarks(3) = "劫") And (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(Mid(BaziChart.LuckPillars(3), 1, 1)), LifeStageCalculator.GetBranchElement(Mid(BaziChart.LuckPillars(3), 2, 1))) = "比和" Or LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(Mid(BaziChart.LuckPillars(3), 1, 1)), LifeStageCalculator.GetBranchElement(Mid(BaziChart.LuckPillars(3), 2, 1))) = "相生")) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、日干旺，中年行比劫运，重者兄弟相残、诉讼，或因朋友破财。" & vbCrLf
        End If
        ' Both ends are excluded, so PillarIndex values -10 and 10 fail. The sum of 25 and 28 must
        ' be 1 or 2.
        If BaZiPatternDeterminer.PillarIndex > -10 And BaZiPatternDeterminer.PillarIndex < 10 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 1 And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) <= 2 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫星非太过，非不及，兄弟必互相敬爱。" & vbCrLf
        End If
        ' Compares weighted products. For example, 47 = 10, 25 = 2, 28 = 1, 49 = 5 gives 20 + 5 =
        ' 25; against 26 = 1, 46 = 4, 30 = 0, 50 = 9, which gives 4 + 0 = 4, it passes. With 25 +
        ' 28 = 3 and 26 + 30 = 1, the item is added if 29 + 27 is nonzero.
        If CInt(StemBranchRules.ElementTally47 * StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 * StemBranchRules.ElementTally49) > CInt(StemBranchRules.ElementTally26 * StemBranchRules.ElementTally46 + StemBranchRules.ElementTally30 * StemBranchRules.ElementTally50) And (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) >= 3 And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) <= 2 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <> 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财轻比劫重，有食伤化比劫生财，无兄弟争夺之虑。" & vbCrLf
        End If
        ' Tallies 46, 50, 43 and 42 must all be strictly below 8, and 47 or 49 above 8.
        If (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <> 0 And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And StemBranchRules.ElementTally43 < 8 And StemBranchRules.ElementTally42 < 8 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、财官失势，比劫强旺，有专家认为，财权或者官位，容易遭意识不良的人误导，不当利用！" & vbCrLf
        End If
        If LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、月支与日支相刑，配偶与兄弟不和。" & vbCrLf
        End If
        ' Covers column 9 only, with the same void layout as the combined 比劫 test above.
        If CInt(FourPillarsChart.BranchTenGodFlags(0, 9)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.BranchTenGodFlags(1, 9)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.BranchTenGodFlags(2, 9)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or CInt(FourPillarsChart.BranchTenGodFlags(3, 9)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比肩落空亡，同性之同胞较少，且有同胞早亡之兆。" & vbCrLf
        End If
        If CInt(FourPillarsChart.BranchTenGodFlags(0, 10)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(2)) Or CInt(FourPillarsChart.BranchTenGodFlags(1, 10)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(4)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(4))) Or CInt(FourPillarsChart.BranchTenGodFlags(2, 10)) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(6)) Or CInt(FourPillarsChart.BranchTenGodFlags(3, 10)) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), BaziChart.PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), BaziChart.PillarNames(8))) Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、劫财落空亡，异性之同胞较少，且有同胞早亡之兆。" & vbCrLf
        End If
        If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(9) <> 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、天干有丙、壬，兄弟姊妹中有早年或中年去世者。" & vbCrLf
        End If
        ' All four TenGodCounts entries 1, 2, 9 and 10 must be nonzero.
        If FourPillarsChart.TenGodCounts(1) <> 0 And FourPillarsChart.TenGodCounts(2) <> 0 And FourPillarsChart.TenGodCounts(9) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、柱有甲乙壬癸，防家中女眷误入歧途。" & vbCrLf
        End If
        ' BranchGodPresent(1) must be False here and True in the next test, which also needs both
        ' SpareFlags False, so the two items never appear together.
        If (FourPillarsChart.TenGodInStems(9) = True Or FourPillarsChart.TenGodInStems(10) = True) And (FourPillarsChart.SpareFlag17 = True Or FourPillarsChart.SpareFlag18 = True) And LifeStageCalculator.BranchGodPresent(1) = False Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫为喜用，但兄弟宫为忌神，表明手足自身条件不好，但能帮助自己。" & vbCrLf
        End If
        If (FourPillarsChart.TenGodInStems(9) = True Or FourPillarsChart.TenGodInStems(10) = True) And FourPillarsChart.SpareFlag17 = False And FourPillarsChart.SpareFlag18 = False And LifeStageCalculator.BranchGodPresent(1) = True Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、比劫为忌神，但兄弟宫为喜用神，表明手足自身条件好、品质好，但却不能帮助自己。" & vbCrLf
        End If
        ' Needs TwelveStageCounts entries 12 and 6 each at least 1, one of entries 3, 9 or 11
        ' positive, and both StarRules counts positive.
        If FourPillarsChart.TwelveStageCounts(12) >= 1 And FourPillarsChart.TwelveStageCounts(6) >= 1 And (FourPillarsChart.TwelveStageCounts(3) > 0 Or FourPillarsChart.TwelveStageCounts(9) > 0 Or FourPillarsChart.TwelveStageCounts(11) > 0) And StarRules.CanopyCount > 0 And StarRules.VoidCount > 0 Then
            ItemNumber += 1
            ReportText += "　　" & ItemNumber & "、命带巳亥，再带华盖空亡，多是双生，或庶出过房，或妨害父母兄弟。" & vbCrLf
        End If
    End Sub
End Module
