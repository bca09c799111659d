''' <summary>
''' Derives summary tables for a four-pillar chart from the shared eight-entry BaziChart.PillarNames
''' array, reading odd entries as stems and even entries as branches, and stores every result in
''' public module fields for other code to read. AnalyzeChart is the entry point and runs the steps
''' in a fixed order because later steps read fields that earlier ones fill. Pillar strings feed
''' element counting, ten-god row flags feed presence flags, presence flags feed the strength and
''' special-pattern checks, and index counts feed the harmony score. Element names, polarities,
''' ten-god labels and combination tests all come from LifeStageCalculator, BaziChart and
''' StemBranchRules. The remaining functions are stateless predicates and lookups on single
''' characters or two-character pillars.
''' </summary>
Module FourPillarsChart
    ''' <summary>
    ''' The element count arrays use index 0 for 金, 1 for 木, 2 for 水, 3 for 火 and 4 for 土.
    ''' PillarElementCounts uses the same slots but counts whole pillars. HarmonyScore is the
    ''' running point total built by CountHarmonyCombinations, and all of these fields are Short.
    ''' </summary>
    Public StemElementCounts(4), BranchElementCounts(4), ElementTotals(4), PillarElementCounts(4), HarmonyScore As Short
    ''' <summary>
    ''' Set by DetectAllYang and DetectAllYin; a mixed chart leaves both False.
    ''' </summary>
    Public AllYang, AllYin As Boolean
    ''' <summary>
    ''' Flags with one row per source and one column per ten-god label: columns 1 to 10 stand for 官,
    ''' 杀, 伤, 食, 才, 财, 印, 枭, 比, 劫 in that order. StemTenGodFlags has three rows filled from
    ''' ColumnLabels, and BranchTenGodFlags has four rows filled from PillarStems.
    ''' </summary>
    Public StemTenGodFlags(2, 10), BranchTenGodFlags(3, 10) As Boolean
    ''' <summary>
    ''' A column is True when any of the three StemTenGodFlags rows has that label.
    ''' </summary>
    Public TenGodInStems(10) As Boolean
    ''' <summary>
    ''' A column is True when any of the four BranchTenGodFlags rows has that label.
    ''' </summary>
    Public TenGodInBranches(10) As Boolean
    ''' <summary>
    ''' For each label, column 0 is set when its tally is above 8, column 1 when it is above 6 up to
    ''' 8, and column 2 when it is at or below 6 and neither label of its pair appears in the
    ''' branches.
    ''' </summary>
    Public TenGodStrengthFlags(10, 2) As Boolean
    ''' <summary>
    ''' Entries 1 to 4 hold two-character pillars built from consecutive PillarNames entries.
    ''' </summary>
    Public PillarGanZhi(4) As String
    ''' <summary>
    ''' Rows 0 to 7 hold the first and second characters of each LuckPillars entry, in columns 1 and
    ''' 2.
    ''' </summary>
    Public SplitCharacters(7, 2) As String
    ''' <summary>
    ''' Over all eight PillarNames entries, TenGodCounts tallies GetStemIndex results 1 to 10 and
    ''' TwelveStageCounts tallies GetBranchIndex results 1 to 12.
    ''' </summary>
    Public TenGodCounts(10), TwelveStageCounts(12) As Short
    ''' <summary>
    ''' One row per pillar, 1 to 4, set True only at the column equal to that pillar's stem index.
    ''' PillarStageFlags does the same for branch indexes 1 to 12.
    ''' </summary>
    Public PillarTenGodFlags(4, 10) As Boolean
    Public PillarStageFlags(4, 12) As Boolean
    Public HasFireWaterStrength, HasBalancedElements, SpareFlag13, SpareFlag14 As Boolean
    Public SpareFlag15, SpareFlag16, SpareFlag17, SpareFlag18, SpareFlag19, SpareFlag20 As Boolean
    Public SpareFlag21, SpareFlag22, SpareFlag23, SpareFlag24, SpareFlag25, SpareFlag26 As Boolean
    Public SpareFlag27, SpareFlag28, SpareFlag29, SpareFlag30, SpareFlag31, SpareFlag32, SpareFlag33 As Boolean
    ''' <summary>
    ''' Set by DetermineSpecialPatterns, together with HasFireWaterStrength and HasBalancedElements.
    ''' </summary>
    Public HasWoodFireBalance, HasMetalWaterBalance As Boolean

    ''' <summary>
    ''' Resets the per-chart flags that later steps only ever set to True, so a second analysis does
    ''' not keep marks from the previous chart.
    ''' </summary>
    Public Sub InitializeTables()
        Dim i, j As Short
        AllYang = False : AllYin = False
        ' Only rows and columns from 1 upward are cleared, matching the indexes the Mark steps
        ' write.
        For i = 1 To 4
            For j = 1 To 10
                PillarTenGodFlags(i, j) = False
            Next
        Next
        For i = 1 To 4
            For j = 1 To 12
                PillarStageFlags(i, j) = False
            Next
        Next

        ' Splits each of the eight LuckPillars entries, indexes 0 to 7, into its first and second
        ' characters. A one-character entry leaves column 2 empty.
        For i = 0 To 7
            SplitCharacters(i, 1) = Mid(BaziChart.LuckPillars(i), 1, 1)
            SplitCharacters(i, 2) = Mid(BaziChart.LuckPillars(i), 2, 1)


        Next

    End Sub
    ''' <summary>
    ''' Order matters. InitializeTables comes first so the Mark steps start from all-False tables.
    ''' BuildPillarStrings precedes CountElements, which reads PillarGanZhi, and
    ''' CountTenGodsAndStages precedes CountHarmonyCombinations, which reads TwelveStageCounts.
    ''' BuildStemTenGodFlags and then BuildTenGodPresence must run before BuildTenGodStrength and
    ''' DetermineSpecialPatterns.
    ''' </summary>
    Public Sub AnalyzeChart()
        InitializeTables()
        DetectAllYang()
        DetectAllYin()
        BuildPillarStrings()
        CountElements()
        BuildStemTenGodFlags()
        CountTenGodsAndStages()
        BuildTenGodPresence()
        BuildTenGodStrength()
        CountHarmonyCombinations()
        MarkTenGodPillarStems()
        MarkTwelveStageFlags()
        DetermineSpecialPatterns()
    End Sub
    ''' <summary>
    ''' Sets AllYang only when all four odd PillarNames entries report 阳. It never clears the flag
    ''' and relies on InitializeTables for that. VB And does not short-circuit, so all four lookups
    ''' always run.
    ''' </summary>
    Public Sub DetectAllYang()
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阳" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阳" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阳" Then
            AllYang = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of DetectAllYang for 阴.
    ''' </summary>
    Public Sub DetectAllYin()
        If LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = "阴" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = "阴" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = "阴" Then
            AllYin = True
        End If
    End Sub
    Public Sub CountElements()

        '子平

        Dim i As Short
        ' Zeroes all four tables first, since the loops below only increment.
        For i = 0 To 4
            StemElementCounts(i) = 0 : BranchElementCounts(i) = 0 : ElementTotals(i) = 0 : PillarElementCounts(i) = 0
        Next
        '1-------------
        For i = 1 To 7 Step 2
            ' Each stem adds one to the slot of its element, so the five slots sum to 4 unless a
            ' lookup returns none of the five names.
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(i)) = "金" Then StemElementCounts(0) += 1
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(i)) = "木" Then StemElementCounts(1) += 1
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(i)) = "水" Then StemElementCounts(2) += 1
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(i)) = "火" Then StemElementCounts(3) += 1
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(i)) = "土" Then StemElementCounts(4) += 1
        Next
        '2-------------
        For i = 2 To 8 Step 2
            ' Branches are counted the same way, using GetBranchElement.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(i)) = "金" Then BranchElementCounts(0) += 1
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(i)) = "木" Then BranchElementCounts(1) += 1
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(i)) = "水" Then BranchElementCounts(2) += 1
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(i)) = "火" Then BranchElementCounts(3) += 1
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(i)) = "土" Then BranchElementCounts(4) += 1
        Next
        For i = 0 To 4
            ' Combined stem and branch count, at most 8. For example, two 木 stems and one 木 branch
            ' give ElementTotals(1) = 3.
            ElementTotals(i) = StemElementCounts(i) + BranchElementCounts(i)
        Next
        '3-------------
        For i = 1 To 4
            ' Counts the element that GetPillarElement assigns to each whole two-character pillar,
            ' so PillarGanZhi must already be built.
            If LifeStageCalculator.GetPillarElement(PillarGanZhi(i)) = "金" Then PillarElementCounts(0) += 1
            If LifeStageCalculator.GetPillarElement(PillarGanZhi(i)) = "木" Then PillarElementCounts(1) += 1
            If LifeStageCalculator.GetPillarElement(PillarGanZhi(i)) = "水" Then PillarElementCounts(2) += 1
            If LifeStageCalculator.GetPillarElement(PillarGanZhi(i)) = "火" Then PillarElementCounts(3) += 1
            If LifeStageCalculator.GetPillarElement(PillarGanZhi(i)) = "土" Then PillarElementCounts(4) += 1
        Next

    End Sub
    ''' <summary>
    ''' Translates the ten-god labels from LifeStageCalculator into boolean rows. Each row compares
    ''' one string against ten distinct labels, so a row has at most one True column, and an
    ''' unrecognized label leaves the row all False.
    ''' </summary>
    Public Sub BuildStemTenGodFlags()

        Dim i, j As Short
        ' Clearing first is needed because the matches below only ever set True.
        For i = 0 To 2
            For j = 1 To 10
                StemTenGodFlags(i, j) = False
            Next
        Next
        For i = 0 To 3
            For j = 1 To 10
                BranchTenGodFlags(i, j) = False
            Next
        Next

        ' The three ColumnLabels entries, indexes 0 to 2, fill the stem rows.
        For i = 0 To 2
            If LifeStageCalculator.ColumnLabels(i) = "官" Then StemTenGodFlags(i, 1) = True
            If LifeStageCalculator.ColumnLabels(i) = "杀" Then StemTenGodFlags(i, 2) = True
            If LifeStageCalculator.ColumnLabels(i) = "伤" Then StemTenGodFlags(i, 3) = True
            If LifeStageCalculator.ColumnLabels(i) = "食" Then StemTenGodFlags(i, 4) = True
            If LifeStageCalculator.ColumnLabels(i) = "才" Then StemTenGodFlags(i, 5) = True
            If LifeStageCalculator.ColumnLabels(i) = "财" Then StemTenGodFlags(i, 6) = True
            If LifeStageCalculator.ColumnLabels(i) = "印" Then StemTenGodFlags(i, 7) = True
            If LifeStageCalculator.ColumnLabels(i) = "枭" Then StemTenGodFlags(i, 8) = True
            If LifeStageCalculator.ColumnLabels(i) = "比" Then StemTenGodFlags(i, 9) = True
            If LifeStageCalculator.ColumnLabels(i) = "劫" Then StemTenGodFlags(i, 10) = True
        Next
        ' Column 1 of each PillarStems row, indexes 0 to 3, fills the branch rows.
        For i = 0 To 3
            If LifeStageCalculator.PillarStems(i, 1) = "官" Then BranchTenGodFlags(i, 1) = True
            If LifeStageCalculator.PillarStems(i, 1) = "杀" Then BranchTenGodFlags(i, 2) = True
            If LifeStageCalculator.PillarStems(i, 1) = "伤" Then BranchTenGodFlags(i, 3) = True
            If LifeStageCalculator.PillarStems(i, 1) = "食" Then BranchTenGodFlags(i, 4) = True
            If LifeStageCalculator.PillarStems(i, 1) = "才" Then BranchTenGodFlags(i, 5) = True
            If LifeStageCalculator.PillarStems(i, 1) = "财" Then BranchTenGodFlags(i, 6) = True
            If LifeStageCalculator.PillarStems(i, 1) = "印" Then BranchTenGodFlags(i, 7) = True
            If LifeStageCalculator.PillarStems(i, 1) = "枭" Then BranchTenGodFlags(i, 8) = True
            If LifeStageCalculator.PillarStems(i, 1) = "比" Then BranchTenGodFlags(i, 9) = True
            If LifeStageCalculator.PillarStems(i, 1) = "劫" Then BranchTenGodFlags(i, 10) = True
        Next

    End Sub


    ''' <summary>
    ''' Collapses the row flags into one presence flag per label. A label counts as in the stems if
    ''' any of rows 0 to 2 has it, and as in the branches if any of rows 0 to 3 has it.
    ''' </summary>
    Public Sub BuildTenGodPresence()
        Dim i As Short
        For i = 1 To 10
            TenGodInStems(i) = False
            TenGodInBranches(i) = False
        Next
        For i = 1 To 10
            If StemTenGodFlags(0, i) = True Or StemTenGodFlags(1, i) = True Or StemTenGodFlags(2, i) = True Then TenGodInStems(i) = True
            If BranchTenGodFlags(0, i) = True Or BranchTenGodFlags(1, i) = True Or BranchTenGodFlags(2, i) = True Or BranchTenGodFlags(3, i) = True Then TenGodInBranches(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Builds occurrence counts of index values rather than flags, so a repeated value counts
    ''' twice. For example, if GetBranchIndex gives 3 for two of the eight entries,
    ''' TwelveStageCounts(3) ends at 2. An index outside the loop range is not counted.
    ''' </summary>
    Public Sub CountTenGodsAndStages()
        Dim i, j As Short
        For i = 1 To 10
            TenGodCounts(i) = 0
        Next

        For i = 1 To 12
            TwelveStageCounts(i) = 0
        Next

        ' Every entry from 1 to 8 goes through GetStemIndex here and through GetBranchIndex below,
        ' so each count table totals at most 8.
        For j = 1 To 8
            For i = 1 To 10
                ' Compares the entry's index against every value and adds one only on the value
                ' that matches.
                If BaziChart.GetStemIndex(BaziChart.PillarNames(j)) = i Then TenGodCounts(i) += 1
            Next
        Next
        For j = 1 To 8
            For i = 1 To 12
                If BaziChart.GetBranchIndex(BaziChart.PillarNames(j)) = i Then TwelveStageCounts(i) += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Grades each label present in the stems into one of three exclusive bands, using that label's
    ''' own StemBranchRules tally.
    ''' </summary>
    Public Sub BuildTenGodStrength()

        Dim i, j As Short
        ' Cleared first because each test below only sets True.
        For i = 1 To 10
            For j = 0 To 2
                TenGodStrengthFlags(i, j) = False
            Next
        Next


        ' Worked case for label 1 present in the stems. If ElementTally43 is 9, only column 0 is
        ' set; if it is 7, only column 1 is set. At 5, column 2 is set only when neither label 1
        ' nor label 2 is in the branches; otherwise no column is set.
        If TenGodInStems(1) = True And StemBranchRules.ElementTally43 > 8 Then TenGodStrengthFlags(1, 0) = True
        If TenGodInStems(1) = True And StemBranchRules.ElementTally43 <= 8 And StemBranchRules.ElementTally43 > 6 Then TenGodStrengthFlags(1, 1) = True
        If TenGodInStems(1) = True And StemBranchRules.ElementTally43 <= 6 And TenGodInBranches(1) = False And TenGodInBranches(2) = False Then TenGodStrengthFlags(1, 2) = True

        ' Label 2 reads ElementTally42 and shares the label 1/2 branch test.
        If TenGodInStems(2) = True And StemBranchRules.ElementTally42 > 8 Then TenGodStrengthFlags(2, 0) = True
        If TenGodInStems(2) = True And StemBranchRules.ElementTally42 <= 8 And StemBranchRules.ElementTally42 > 6 Then TenGodStrengthFlags(2, 1) = True
        If TenGodInStems(2) = True And StemBranchRules.ElementTally42 <= 6 And TenGodInBranches(1) = False And TenGodInBranches(2) = False Then TenGodStrengthFlags(2, 2) = True

        ' Labels 3 and 4 share the 3/4 branch test. Label 3 reads ElementTally45 and label 4 reads
        ' ElementTally48, so the tally numbers do not follow label order.
        If TenGodInStems(3) = True And StemBranchRules.ElementTally45 > 8 Then TenGodStrengthFlags(3, 0) = True
        If TenGodInStems(3) = True And StemBranchRules.ElementTally45 <= 8 And StemBranchRules.ElementTally45 > 6 Then TenGodStrengthFlags(3, 1) = True
        If TenGodInStems(3) = True And StemBranchRules.ElementTally45 <= 6 And TenGodInBranches(3) = False And TenGodInBranches(4) = False Then TenGodStrengthFlags(3, 2) = True


        If TenGodInStems(4) = True And StemBranchRules.ElementTally48 > 8 Then TenGodStrengthFlags(4, 0) = True
        If TenGodInStems(4) = True And StemBranchRules.ElementTally48 <= 8 And StemBranchRules.ElementTally48 > 6 Then TenGodStrengthFlags(4, 1) = True
        If TenGodInStems(4) = True And StemBranchRules.ElementTally48 <= 6 And TenGodInBranches(3) = False And TenGodInBranches(4) = False Then TenGodStrengthFlags(4, 2) = True

        ' Labels 5 and 6 share the 5/6 branch test, reading ElementTally46 and ElementTally50.
        If TenGodInStems(5) = True And StemBranchRules.ElementTally46 > 8 Then TenGodStrengthFlags(5, 0) = True
        If TenGodInStems(5) = True And StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally46 > 6 Then TenGodStrengthFlags(5, 1) = True
        If TenGodInStems(5) = True And StemBranchRules.ElementTally46 <= 6 And TenGodInBranches(5) = False And TenGodInBranches(6) = False Then TenGodStrengthFlags(5, 2) = True

        If TenGodInStems(6) = True And StemBranchRules.ElementTally50 > 8 Then TenGodStrengthFlags(6, 0) = True
        If TenGodInStems(6) = True And StemBranchRules.ElementTally50 <= 8 And StemBranchRules.ElementTally50 > 6 Then TenGodStrengthFlags(6, 1) = True
        If TenGodInStems(6) = True And StemBranchRules.ElementTally50 <= 6 And TenGodInBranches(5) = False And TenGodInBranches(6) = False Then TenGodStrengthFlags(6, 2) = True


        ' Labels 7 and 8 share the 7/8 branch test, reading ElementTally44 and ElementTally41.
        If TenGodInStems(7) = True And StemBranchRules.ElementTally44 > 8 Then TenGodStrengthFlags(7, 0) = True
        If TenGodInStems(7) = True And StemBranchRules.ElementTally44 <= 8 And StemBranchRules.ElementTally44 > 6 Then TenGodStrengthFlags(7, 1) = True
        If TenGodInStems(7) = True And StemBranchRules.ElementTally44 <= 6 And TenGodInBranches(7) = False And TenGodInBranches(8) = False Then TenGodStrengthFlags(7, 2) = True

        If TenGodInStems(8) = True And StemBranchRules.ElementTally41 > 8 Then TenGodStrengthFlags(8, 0) = True
        If TenGodInStems(8) = True And StemBranchRules.ElementTally41 <= 8 And StemBranchRules.ElementTally41 > 6 Then TenGodStrengthFlags(8, 1) = True
        If TenGodInStems(8) = True And StemBranchRules.ElementTally41 <= 6 And TenGodInBranches(7) = False And TenGodInBranches(8) = False Then TenGodStrengthFlags(8, 2) = True

        ' Labels 9 and 10 share the 9/10 branch test, reading ElementTally47 and ElementTally49.
        If TenGodInStems(9) = True And StemBranchRules.ElementTally47 > 8 Then TenGodStrengthFlags(9, 0) = True
        If TenGodInStems(9) = True And StemBranchRules.ElementTally47 <= 8 And StemBranchRules.ElementTally47 > 6 Then TenGodStrengthFlags(9, 1) = True
        If TenGodInStems(9) = True And StemBranchRules.ElementTally47 <= 6 And TenGodInBranches(9) = False And TenGodInBranches(10) = False Then TenGodStrengthFlags(9, 2) = True


        If TenGodInStems(10) = True And StemBranchRules.ElementTally49 > 8 Then TenGodStrengthFlags(10, 0) = True
        If TenGodInStems(10) = True And StemBranchRules.ElementTally49 <= 8 And StemBranchRules.ElementTally49 > 6 Then TenGodStrengthFlags(10, 1) = True
        If TenGodInStems(10) = True And StemBranchRules.ElementTally49 <= 6 And TenGodInBranches(9) = False And TenGodInBranches(10) = False Then TenGodStrengthFlags(10, 2) = True


    End Sub


    ''' <summary>
    ''' True only for an exact match with one of the four listed characters. Any other input,
    ''' including an empty string, gives False.
    ''' </summary>
    Public Function IsCardinalBranch(ByRef branch As String) As Boolean
        '子午卯酉
        If branch = "子" Or branch = "午" Or branch = "卯" Or branch = "酉" Then
            IsCardinalBranch = True
        Else
            IsCardinalBranch = False
        End If
    End Function

    ''' <summary>
    ''' Same exact-match test for another group of four. None of the twelve characters across the
    ''' three group tests belongs to more than one group.
    ''' </summary>
    Public Function IsMovableBranch(ByRef branch As String) As Boolean
        '寅申巳亥

        If branch = "寅" Or branch = "申" Or branch = "巳" Or branch = "亥" Then
            IsMovableBranch = True
        Else
            IsMovableBranch = False
        End If
    End Function
    ''' <summary>
    ''' Third group of four characters, using the same exact-match rule.
    ''' </summary>
    Public Function IsStorageBranch(ByRef branch As String) As Boolean
        '辰戌丑未

        If branch = "辰" Or branch = "戌" Or branch = "丑" Or branch = "未" Then
            IsStorageBranch = True
        Else
            IsStorageBranch = False
        End If
    End Function

    ''' <summary>
    ''' Joins consecutive PillarNames entries into pillars 1 to 4. Pillar k is entry 2k−1 followed
    ''' by entry 2k; for example, pillar 3 is entries 5 and 6.
    ''' </summary>
    Public Sub BuildPillarStrings()
        PillarGanZhi(1) = BaziChart.PillarNames(1) + BaziChart.PillarNames(2)
        PillarGanZhi(2) = BaziChart.PillarNames(3) + BaziChart.PillarNames(4)
        PillarGanZhi(3) = BaziChart.PillarNames(5) + BaziChart.PillarNames(6)
        PillarGanZhi(4) = BaziChart.PillarNames(7) + BaziChart.PillarNames(8)
    End Sub

    ''' <summary>
    ''' True when the stem's element and the element GetTriadElement returns for the three branches
    ''' form one of the listed stem/branch pairs: 金/木, 土/水, 火/金 or 水/火. The ByRef arguments are only
    ''' read.
    ''' </summary>
    Public Function IsOvercomingPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "水") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "火") Then
            IsOvercomingPair = True
        Else
            IsOvercomingPair = False
        End If
    End Function

    ''' <summary>
    ''' Same four pairs as IsOvercomingPair, but the branch element comes from
    ''' GetTripleBranchElement instead of GetTriadElement.
    ''' </summary>
    Public Function IsOvercomingPairReversed(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "水") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "火") Then
            IsOvercomingPairReversed = True
        Else
            IsOvercomingPairReversed = False
        End If
    End Function
    ''' <summary>
    ''' True for the stem/triad element pairs 金/火, 土/木, 火/水 and 木/金.
    ''' </summary>
    Public Function IsWeakeningPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "火") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "木") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "水") Or (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "金") Then
            IsWeakeningPair = True
        Else
            IsWeakeningPair = False
        End If
    End Function


    ''' <summary>
    ''' Same pairs as IsWeakeningPair, with the branch element taken from GetTripleBranchElement.
    ''' </summary>
    Public Function IsWeakenedPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "火") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "木") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "水") Or (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "金") Then
            IsWeakenedPair = True
        Else
            IsWeakenedPair = False
        End If
    End Function

    ''' <summary>
    ''' True for the stem/triad element pairs 水/金, 土/火, 火/木 and 木/水.
    ''' </summary>
    Public Function IsGeneratingPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "火") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "水") Then
            IsGeneratingPair = True
        Else
            IsGeneratingPair = False
        End If
    End Function

    ''' <summary>
    ''' Same pairs as IsGeneratingPair, computed with GetTripleBranchElement.
    ''' </summary>
    Public Function IsGeneratingPairReversed(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "火") Or _
            (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "水") Then
            IsGeneratingPairReversed = True
        Else
            IsGeneratingPairReversed = False
        End If
    End Function


    ''' <summary>
    ''' True when the stem's element equals the triad element for 金, 火, 木 or 水. Any element outside
    ''' those four gives False.
    ''' </summary>
    Public Function IsSameElementPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "火") Or _
            (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "水") Then
            IsSameElementPair = True
        Else
            IsSameElementPair = False
        End If
    End Function

    ''' <summary>
    ''' Same matching as IsSameElementPair, computed with GetTripleBranchElement.
    ''' </summary>
    Public Function IsSameElementPairReversed(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "金") Or (LifeStageCalculator.GetStemElement(stem) = "火" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "火") Or _
            (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "木") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "水") Then
            IsSameElementPairReversed = True
        Else
            IsSameElementPairReversed = False
        End If
    End Function

    ''' <summary>
    ''' True for the stem/triad element pairs 金/水, 土/金, 木/火 and 水/木.
    ''' </summary>
    Public Function IsDrainingPair(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "水") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "金") Or _
            (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "火") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTriadElement(branch1, branch2, branch3) = "木") Then
            IsDrainingPair = True
        Else
            IsDrainingPair = False
        End If
    End Function

    ''' <summary>
    ''' Same pairs as IsDrainingPair, computed with GetTripleBranchElement.
    ''' </summary>
    Public Function IsDrainingPairReversed(ByRef stem As String, ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If (LifeStageCalculator.GetStemElement(stem) = "金" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "水") Or (LifeStageCalculator.GetStemElement(stem) = "土" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "金") Or _
            (LifeStageCalculator.GetStemElement(stem) = "木" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "火") Or (LifeStageCalculator.GetStemElement(stem) = "水" And LifeStageCalculator.GetTripleBranchElement(branch1, branch2, branch3) = "木") Then
            IsDrainingPairReversed = True
        Else
            IsDrainingPairReversed = False
        End If
    End Function
    ''' <summary>
    ''' Adds one point per matching relation, starting from zero. The maximum is 24: six stem pairs,
    ''' six branch pairs, four branch triples for each of the two triple tests, and four index
    ''' groups. It reads TwelveStageCounts, so CountTenGodsAndStages must already have run.
    ''' </summary>
    Public Sub CountHarmonyCombinations()

        HarmonyScore = 0
        '干合
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Then HarmonyScore += 1
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) Then HarmonyScore += 1
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7)) Then HarmonyScore += 1

        ' With the three adjacent pairs above, these three non-adjacent pairs cover every pairing
        ' of the four stem entries, so each combining pair scores once.
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) Then HarmonyScore += 1
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Then HarmonyScore += 1
        If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) Then HarmonyScore += 1

        '支合
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Then HarmonyScore += 1
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Then HarmonyScore += 1
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then HarmonyScore += 1

        ' Same all-pairs scheme over the four branch entries, using the six-combination test.
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) Then HarmonyScore += 1
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        If LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        '三合局
        If LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Then HarmonyScore += 1
        ' The three-harmony test is applied to every three-of-four choice of branch entries, so
        ' several matching choices each add a point.
        If LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        If LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        If LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then HarmonyScore += 1

        '三会
        If LifeStageCalculator.IsDirectionalTriad(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) Then HarmonyScore += 1
        If LifeStageCalculator.IsDirectionalTriad(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        If LifeStageCalculator.IsDirectionalTriad(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then HarmonyScore += 1
        If LifeStageCalculator.IsDirectionalTriad(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Then HarmonyScore += 1

        '神暗合
        If (TwelveStageCounts(1) <> 0 And TwelveStageCounts(5) <> 0 And TwelveStageCounts(9) = 0) Or (TwelveStageCounts(1) <> 0 And TwelveStageCounts(9) <> 0 And TwelveStageCounts(5) = 0) Or (TwelveStageCounts(5) <> 0 And TwelveStageCounts(9) <> 0 And TwelveStageCounts(1) = 0) Then HarmonyScore += 1
        ' As in the group test for indexes 1, 5 and 9, each of the groups {3,7,11}, {4,8,12} and
        ' {2,6,10} adds a point only when exactly two of its three indexes have a nonzero count.
        ' For example, counts 1, 2 and 0 for indexes 3, 7 and 11 score one point, while all three
        ' present or only one present scores nothing.
        If (TwelveStageCounts(3) <> 0 And TwelveStageCounts(7) <> 0 And TwelveStageCounts(11) = 0) Or (TwelveStageCounts(3) <> 0 And TwelveStageCounts(11) <> 0 And TwelveStageCounts(7) = 0) Or (TwelveStageCounts(7) <> 0 And TwelveStageCounts(11) <> 0 And TwelveStageCounts(3) = 0) Then HarmonyScore += 1
        If (TwelveStageCounts(4) <> 0 And TwelveStageCounts(8) <> 0 And TwelveStageCounts(12) = 0) Or (TwelveStageCounts(4) <> 0 And TwelveStageCounts(12) <> 0 And TwelveStageCounts(8) = 0) Or (TwelveStageCounts(8) <> 0 And TwelveStageCounts(12) <> 0 And TwelveStageCounts(4) = 0) Then HarmonyScore += 1
        If (TwelveStageCounts(6) <> 0 And TwelveStageCounts(2) <> 0 And TwelveStageCounts(10) = 0) Or (TwelveStageCounts(6) <> 0 And TwelveStageCounts(10) <> 0 And TwelveStageCounts(2) = 0) Or (TwelveStageCounts(2) <> 0 And TwelveStageCounts(10) <> 0 And TwelveStageCounts(6) = 0) Then HarmonyScore += 1

    End Sub
    ''' <summary>
    ''' Pillars are two-character strings with the stem first and the branch second. The result is
    ''' True when either stem controls the other, tested in both directions, and the two branches
    ''' clash.
    ''' </summary>
    Public Function IsFullPillarHarmony(ByRef pillar1 As String, ByRef pillar2 As String) As Boolean
        Dim stemA, stemB As String
        stemA = Mid(pillar1, 1, 1) : stemB = Mid(pillar2, 1, 1)
        If (LifeStageCalculator.IsStemControlling(stemA, stemB) Or LifeStageCalculator.IsStemControlling(Mid(pillar2, 1, 1), Mid(pillar1, 1, 1))) And LifeStageCalculator.IsBranchClash(Mid(pillar1, 2, 1), Mid(pillar2, 2, 1)) Then
            IsFullPillarHarmony = True
        Else
            IsFullPillarHarmony = False
        End If
    End Function

    ''' <summary>
    ''' Unlike IsFullPillarHarmony, the stem test runs one way only, pillar1's stem over pillar2's,
    ''' and the branches must pass IsBranchSixCombination rather than clash. Swapping the arguments
    ''' can therefore change the result.
    ''' </summary>
    Public Function IsPillarCombination(ByRef pillar1 As String, ByRef pillar2 As String) As Boolean
        If LifeStageCalculator.IsStemControlling(Mid(pillar1, 1, 1), Mid(pillar2, 1, 1)) And LifeStageCalculator.IsBranchSixCombination(Mid(pillar1, 2, 1), Mid(pillar2, 2, 1)) Then
            IsPillarCombination = True
        Else
            IsPillarCombination = False
        End If
    End Function
    ''' <summary>
    ''' Maps each of the twelve branch characters to its zodiac animal character. Anything else,
    ''' including a multi-character string, returns an empty string.
    ''' </summary>
    Public Function GetZodiacAnimal(ByRef branch As String) As String

        Dim value As String
        value = branch
        Select Case value
            Case "子" : GetZodiacAnimal = "鼠"
            Case "丑" : GetZodiacAnimal = "牛"
            Case "寅" : GetZodiacAnimal = "虎"
            Case "卯" : GetZodiacAnimal = "兔"
            Case "辰" : GetZodiacAnimal = "龙"
            Case "巳" : GetZodiacAnimal = "蛇"
            Case "午" : GetZodiacAnimal = "马"
            Case "未" : GetZodiacAnimal = "羊"
            Case "申" : GetZodiacAnimal = "猴"
            Case "酉" : GetZodiacAnimal = "鸡"
            Case "戌" : GetZodiacAnimal = "狗"
            Case "亥" : GetZodiacAnimal = "猪"
            Case Else : GetZodiacAnimal = ""
        End Select

    End Function
    ''' <summary>
    ''' Marks, for pillars 1 to 4, the column equal to the stem index of entries 1, 3, 5 and 7. Each
    ''' loop sets at most one column, and none when the index falls outside 1 to 10. Earlier marks
    ''' are cleared only by InitializeTables.
    ''' </summary>
    Public Sub MarkTenGodPillarStems()
        Dim i As Short

        For i = 1 To 10
            If i = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) Then PillarTenGodFlags(1, i) = True
        Next

        For i = 1 To 10
            If i = BaziChart.GetStemIndex(BaziChart.PillarNames(3)) Then PillarTenGodFlags(2, i) = True
        Next

        For i = 1 To 10
            If i = BaziChart.GetStemIndex(BaziChart.PillarNames(5)) Then PillarTenGodFlags(3, i) = True
        Next


        For i = 1 To 10
            If i = BaziChart.GetStemIndex(BaziChart.PillarNames(7)) Then PillarTenGodFlags(4, i) = True
        Next
    End Sub
    ''' <summary>
    ''' Same scheme for branch indexes 1 to 12 of entries 2, 4, 6 and 8, written into
    ''' PillarStageFlags.
    ''' </summary>
    Public Sub MarkTwelveStageFlags()

        Dim i As Short
        For i = 1 To 12
            If i = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Then PillarStageFlags(1, i) = True
        Next

        For i = 1 To 12
            If i = BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) Then PillarStageFlags(2, i) = True
        Next

        For i = 1 To 12
            If i = BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) Then PillarStageFlags(3, i) = True
        Next


        For i = 1 To 12
            If i = BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) Then PillarStageFlags(4, i) = True
        Next

    End Sub

    ''' <summary>
    ''' Each rule reads the element of stem entry 5 and branch entry 4 together with ElementTotals,
    ''' so CountElements must already have run. All four flags are reset first because each rule
    ''' only sets True.
    ''' </summary>
    Public Sub DetermineSpecialPatterns()

        HasWoodFireBalance = False : HasMetalWaterBalance = False
        HasFireWaterStrength = False : HasBalancedElements = False


        ' VB And binds tighter than Or, so the inner test means (stem 木 and branch 火) or (stem 火
        ' and branch 木). Example: totals of 3 for 木 and 2 for 火 give 5 ≥ 4, and totals of 0 for 金
        ' and 1 for 水 give 1 ≤ 2, so the flag is set.
        If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") And ElementTotals(1) + ElementTotals(3) >= 4 And ElementTotals(0) + ElementTotals(2) <= 2) Then HasWoodFireBalance = True

        ' Same shape for a 金/水 mix, requiring 金 plus 水 to be at least 4 and 火 plus 土 to be at most
        ' 2.
        If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") And ElementTotals(0) + ElementTotals(2) >= 4 And ElementTotals(3) + ElementTotals(4) <= 2) Then HasMetalWaterBalance = True

        ' For a 火/水 mix, 水 and 火 must each total at least 3. For example, 3 and 4 pass, but 3 and
        ' 2 do not.
        If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And ElementTotals(2) >= 3 And ElementTotals(3) >= 3) Then HasFireWaterStrength = True

        ' Needs label 5 or 6, label 1 or 2, and label 7 all present in the stems, with
        ' BaZiPatternDeterminer.PillarIndex strictly between −30 and 30. A value of exactly 30 or
        ' −30 fails.
        If (TenGodInStems(5) Or TenGodInStems(6)) And (TenGodInStems(1) Or TenGodInStems(2)) And TenGodInStems(7) And BaZiPatternDeterminer.PillarIndex < 30 And BaZiPatternDeterminer.PillarIndex > -30 Then HasBalancedElements = True

    End Sub
End Module
