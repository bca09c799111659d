''' <summary>
''' Scores the stems and branches held in BaziChart.PillarNames. Indexes 1, 3, 5 and 7 go to stem
''' helpers and 2, 4, 6 and 8 to branch helpers, so the comments below call them stem n and branch
''' n, and the pairs 1/2, 3/4, 5/6 and 7/8 match the Upper, Middle, Base and Lower score fields. The
''' Detect and Evaluate routines only raise module-level flags and names, and the Score routines add
''' or subtract one point per matched rule, skipping rules that those flags cancel. ResetState must
''' run first for each chart, and each routine must run after the routines whose flags it reads, as
''' noted on each one.
''' </summary>
Module PillarRelations
    Public Const UnitWeightA As Short = 1
    Public Const UnitWeightB As Short = 1
    Public Const UnitWeightC As Short = 1
    Public Const UnitWeightD As Short = 1
    Public Const UnitWeightE As Short = 1
    Public Const UnitWeightF As Short = 1
    ''' <summary>
    ''' Score of stem 5, the stem partner of BaseBranchScore (branch 6); ScoreStemAdjacency and
    ''' ScoreElementRelations move it in steps of one.
    ''' </summary>
    Public BaseStemScore As Short
    ''' <summary>
    ''' Each flag holds LifeStageCalculator.IsBranchClash for the two branches its digits name,
    ''' assigned by EvaluateBranchPairs; this is the family that ScoreElementRelations,
    ''' DetectBranchRelations and ScoreHarmfulPairs test to cancel their rules.
    ''' </summary>
    Public Branch4And8Combined, Branch2And8Combined, Branch2And4Combined, Branch2And6Combined, Branch4And6Combined, Branch6And8Combined As Boolean
    ''' <summary>
    ''' Each flag holds LifeStageCalculator.IsBranchPunishment for the branch pair in its name,
    ''' assigned by EvaluateBranchPairs.
    ''' </summary>
    Public Branch4And8Clashed, Branch2And8Clashed, Branch2And4Clashed, Branch2And6Clashed, Branch4And6Clashed, Branch6And8Clashed As Boolean
    ''' <summary>
    ''' Each flag holds LifeStageCalculator.IsBranchHarm for the branch pair in its name, assigned
    ''' by EvaluateBranchPairs.
    ''' </summary>
    Public Branch4And8Punished, Branch2And8Punished, Branch2And4Punished, Branch2And6Punished, Branch4And6Punished, Branch6And8Punished As Boolean
    ''' <summary>
    ''' Each flag holds LifeStageCalculator.IsBranchSixCombination for the branch pair in its name;
    ''' ResetState does not clear this group, but EvaluateBranchPairs assigns all six on every call.
    ''' </summary>
    Public Branch4And8Harmed, Branch2And8Harmed, Branch2And4Harmed, Branch2And6Harmed, Branch4And6Harmed, Branch6And8Harmed As Boolean
    ''' <summary>
    ''' Running scores for stems 3, 1 and 7 in that order (stem 5 uses BaseStemScore); they start at
    ''' zero after ResetState and only move by whole steps of one.
    ''' </summary>
    Public MiddleStemScore, UpperStemScore, LowerStemScore As Short
    ''' <summary>
    ''' Running scores for branches 6, 2, 4 and 8 in that order; ScoreElementRelations moves them up
    ''' or down against the stem of the same pillar, and ScoreHarmfulPairs only ever lowers them.
    ''' </summary>
    Public BaseBranchScore, UpperBranchScore, MiddleBranchScore, LowerBranchScore As Short
    Public SpareFlagA, SpareFlagB, SpareFlagC, SpareFlagD, SpareFlagE, SpareFlagF, SpareFlagG, SpareFlagH, SpareFlagI, SpareFlagJ As Boolean
    ''' <summary>
    ''' Links between stems 1 and 3, set by ScoreStemAdjacency: slot 0 stem 1 controls stem 3, slot
    ''' 1 stem 1 generates stem 3, slot 2 a chain where stem 5 controls stem 3 and stem 3 controls
    ''' stem 1 while stem 7 does not control stem 5, slot 3 stem 3 generates stem 1.
    ''' </summary>
    Public RowOneLinks(3) As Boolean
    ''' <summary>
    ''' Links between stems 3 and 5: slot 0 stem 3 controls stem 5, slot 1 stem 3 generates stem 5,
    ''' slot 2 stem 5 controls stem 3 and slot 3 stem 5 generates stem 3, the last two only while
    ''' stem 7 does not control stem 5.
    ''' </summary>
    Public RowTwoLinks(3) As Boolean
    ''' <summary>
    ''' Links between stems 5 and 7: slot 0 stem 5 controls stem 7, slot 1 stem 5 generates stem 7,
    ''' slot 2 stem 7 controls stem 5, slot 3 stem 7 generates stem 5.
    ''' </summary>
    Public RowThreeLinks(3) As Boolean
    ''' <summary>
    ''' Indexed in the element order set up in ScoreHiddenStems, so slot 0 is 金 and slot 4 is 土;
    ''' ResetState zeroes it and ScoreHiddenStems overwrites every slot.
    ''' </summary>
    Public StemRowScores(4) As Short
    ''' <summary>
    ''' Same element order as StemRowScores; ResetState leaves it alone, and ScoreHiddenStems sets
    ''' each slot to zero before counting into it.
    ''' </summary>
    Public BranchRowScores(4) As Short
    ''' <summary>
    ''' First index is an element slot as DetectStemCombinations fills it (0 土, 1 金, 2 水, 3 木, 4 火);
    ''' second index 0 records a stem 5 combination with stem 3 or stem 7, and index 1 a stem 1 with
    ''' stem 3 combination. Each filled entry holds its slot's element character, and unfilled
    ''' entries stay empty strings.
    ''' </summary>
    Public CombinationNames(4, 1) As String
    ''' <summary>
    ''' True exactly where CombinationNames has been given a name, with the same two indexes.
    ''' </summary>
    Public CombinationMarks(4, 1) As Boolean
    ''' <summary>
    ''' Set by DetectStemCombinations: slot 0 when stems 1 and 3 combine, slot 1 when stems 3 and 5
    ''' combine, slot 2 when stems 5 and 7 combine. ScoreStemAdjacency and ScoreElementRelations
    ''' skip every rule that touches a combined stem.
    ''' </summary>
    Public ActiveCombinationFlags(2) As Boolean
    ''' <summary>
    ''' Element slot of a stem 1 with stem 3 combination, in the same slot order as the first index
    ''' of CombinationNames; no other combination writes it.
    ''' </summary>
    Public ElementPairFlags(4) As Boolean
    ''' <summary>
    ''' First index is the element slot (0 土, 1 金, 2 水, 3 木, 4 火), second the branch pair (0 for
    ''' branches 2 and 4, 1 for 4 and 6, 2 for 6 and 8), as DetectBranchRelations fills it.
    ''' </summary>
    Public BranchResultNames(4, 2) As String
    ''' <summary>
    ''' Slots 0 to 3 hold 金, 水, 木 and 火 when DetectFirstElements finds a GetTriadElement result of
    ''' that element; FirstElementFlags marks the same slots True.
    ''' </summary>
    Public FirstElementNames(3) As String
    ''' <summary>
    ''' Same slot order, filled by DetectSecondElements from GetTripleBranchElement over three
    ''' branches at a time.
    ''' </summary>
    Public SecondElementNames(3) As String
    ''' <summary>
    ''' Same slot order, filled by DetectThirdElements from two-branch patterns rather than three.
    ''' </summary>
    Public ThirdElementNames(3) As String
    Public FirstElementFlags(3) As Boolean
    Public SecondElementFlags(3) As Boolean
    Public ThirdElementFlags(3) As Boolean
    ''' <summary>
    ''' One flag per adjacent branch pair (0 for 2 and 4, 1 for 4 and 6, 2 for 6 and 8), set when
    ''' DetectBranchRelations matches that pair; ScoreElementRelations and ScoreHarmfulPairs use it
    ''' to cancel rules near the pair.
    ''' </summary>
    Public BranchRelationFlags(2) As Boolean
    ''' <summary>
    ''' One flag per element slot of BranchResultNames, set whichever of the three pairs produced
    ''' that element.
    ''' </summary>
    Public BranchResultFlags(4) As Boolean

    ''' <summary>
    ''' Returns every flag, score, name and link array to its start value. Apart from
    ''' EvaluateBranchPairs and ScoreHiddenStems, the routines here only ever set flags True or add
    ''' to scores, so without this call a second chart would inherit the first chart's flags and
    ''' totals; it has to run before any of them.
    ''' </summary>
    Sub ResetState()
        BaseStemScore = 0
        Branch2And4Combined = False
        Branch2And6Combined = False
        Branch2And8Combined = False
        Branch4And6Combined = False
        Branch4And8Combined = False
        Branch6And8Combined = False
        Branch2And4Clashed = False
        Branch2And6Clashed = False
        Branch2And8Clashed = False
        Branch4And6Clashed = False
        Branch4And8Clashed = False
        Branch6And8Clashed = False
        Branch2And4Punished = False
        Branch2And6Punished = False
        Branch2And8Punished = False
        Branch4And6Punished = False
        Branch4And8Punished = False
        Branch6And8Punished = False
        ' Bound 3 covers the four link slots of each of the three rows.
        For i As Short = 0 To 3
            RowOneLinks(i) = False
            RowTwoLinks(i) = False
            RowThreeLinks(i) = False
        Next
        UpperStemScore = 0
        MiddleStemScore = 0
        LowerStemScore = 0
        UpperBranchScore = 0
        MiddleBranchScore = 0
        BaseBranchScore = 0
        LowerBranchScore = 0
        ' Only StemRowScores is cleared here; BranchRowScores is zeroed slot by slot inside
        ' ScoreHiddenStems itself.
        For i As Short = 0 To 4
            StemRowScores(i) = 0
        Next
        SpareFlagC = False
        SpareFlagB = False
        SpareFlagD = False
        SpareFlagA = False
        SpareFlagE = False
        SpareFlagH = False
        SpareFlagG = False
        SpareFlagI = False
        SpareFlagF = False
        SpareFlagJ = False
        ' Clears both columns of the two combination arrays and, in the same pass, the five
        ' ElementPairFlags, which share the element-slot range 0 to 4.
        For i As Short = 0 To 4
            For j As Short = 0 To 1
                CombinationNames(i, j) = ""
                CombinationMarks(i, j) = False
            Next
            ElementPairFlags(i) = False
        Next
        For i As Short = 0 To 2
            ActiveCombinationFlags(i) = False
        Next
        ' BranchResultNames has three pair columns, hence the inner bound of 2 against the element
        ' bound of 4.
        For i As Short = 0 To 4
            For j As Short = 0 To 2
                BranchResultNames(i, j) = ""
            Next
        Next
        For i As Short = 0 To 2
            BranchRelationFlags(i) = False
        Next
        For i As Short = 0 To 4
            BranchResultFlags(i) = False
        Next
        ' The three element-name arrays share slots 0 to 3 (金, 水, 木, 火); each loop clears one name
        ' array together with its flags.
        For i As Short = 0 To 3
            FirstElementNames(i) = ""
            FirstElementFlags(i) = False
        Next
        For i As Short = 0 To 3
            SecondElementNames(i) = ""
            SecondElementFlags(i) = False
        Next
        For i As Short = 0 To 3
            ThirdElementNames(i) = ""
            ThirdElementFlags(i) = False
        Next
    End Sub

    ''' <summary>
    ''' Counts the five elements in the order 金, 木, 水, 火, 土. StemRowScores takes the eight
    ''' characters with each branch as its main element (本气), the totals FourPillarsChart.AnalyzeChart
    ''' made; BranchRowScores counts the other hidden stems of the four branches (余气).
    ''' </summary>
    Sub ScoreHiddenStems()
        ' The order of this local array fixes which slot of both row-score arrays each element
        ' lands in, and must stay aligned with FourPillarsChart.ElementTotals for the copy below.
        Dim elements() As String = {"金", "木", "水", "火", "土"}
        For i As Short = 0 To 4
            ' Assigns rather than accumulates, so calling this routine twice gives the same
            ' result.
            StemRowScores(i) = FourPillarsChart.ElementTotals(i)
            BranchRowScores(i) = 0
            For row As Short = 0 To 3
                ' Columns 0 and 2 of each PillarBranches row are tested against the current
                ' element and column 1 is not read, so one row adds 0, 1 or 2 and a slot ends
                ' between 0 and 8. For example, if both tested columns of row 0 map to 土,
                ' BranchRowScores(4) gains 2 from that row alone.
                If LifeStageCalculator.GetStemElement(LifeStageCalculator.PillarBranches(row, 0)) = elements(i) Then BranchRowScores(i) += 1
                If LifeStageCalculator.GetStemElement(LifeStageCalculator.PillarBranches(row, 2)) = elements(i) Then BranchRowScores(i) += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scores the controlling and generating links between neighbouring stems 1-3, 3-5 and 5-7. A
    ''' control costs both stems one point; a generation moves one point from the first argument's
    ''' stem to the second's. Reads ActiveCombinationFlags, so DetectStemCombinations must run
    ''' first, and the blocks must keep this order because row two reads RowOneLinks(0) and row
    ''' three reads RowTwoLinks(0). Every block tests ActiveCombinationFlags(1), so a stem 3 and 5
    ''' combination switches the whole routine off.
    ''' </summary>
    Sub ScoreStemAdjacency()
        ' Row one is skipped when stem 1 or stem 5 has combined with stem 3. Example: with no
        ' combinations and stem 1 controlling stem 3, UpperStemScore and MiddleStemScore both go
        ' from 0 to -1, and RowOneLinks(0) then blocks the two stem 3 to stem 5 checks of row two.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) = True Then
            RowOneLinks(0) = True
            UpperStemScore -= 1
            MiddleStemScore -= 1
        End If
        ' Stem 1 generating stem 3 shifts a point across: UpperStemScore goes from 0 to -1 and
        ' MiddleStemScore from 0 to +1.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) = True Then
            RowOneLinks(1) = True
            UpperStemScore -= 1
            MiddleStemScore += 1
        End If
        ' Chain rule: counted in row one only when stem 5 controls stem 3 and stem 3 controls stem
        ' 1 while stem 7 does not control stem 5, and only with none of the three combinations.
        ' ScoreElementRelations reads RowOneLinks(2) to skip its stem 1 against branch 2 checks.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(3)) = True And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) = True Then
            RowOneLinks(2) = True
            UpperStemScore -= 1
            MiddleStemScore -= 1
        End If
        ' Reverse generation: stem 3 feeding stem 1 raises UpperStemScore by one and lowers
        ' MiddleStemScore by one.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(3), BaziChart.PillarNames(1)) = True Then
            RowOneLinks(3) = True
            UpperStemScore += 1
            MiddleStemScore -= 1
        End If

        ' Row two tests stem 3 against stem 5 only when RowOneLinks(0) is False, that is when stem
        ' 1 did not control stem 3 above; any of the three combinations also cancels it.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And RowOneLinks(0) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) = True Then
            RowTwoLinks(0) = True
            MiddleStemScore -= 1
            BaseStemScore -= 1
        End If
        ' Same guard as the control check above; stem 3 feeding stem 5 gives MiddleStemScore -1
        ' and BaseStemScore +1.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And RowOneLinks(0) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) = True Then
            RowTwoLinks(1) = True
            MiddleStemScore -= 1
            BaseStemScore += 1
        End If
        ' RowThreeLinks(2) is only assigned in the row-three blocks further down, so stem 7
        ' controlling stem 5 is tested directly here instead of reading that flag.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(3)) = True Then
            RowTwoLinks(2) = True
            MiddleStemScore -= 1
            BaseStemScore -= 1
        End If
        ' Stem 5 feeding stem 3 gives MiddleStemScore +1 and BaseStemScore -1, again only while
        ' stem 7 leaves stem 5 uncontrolled.
        If ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(5), BaziChart.PillarNames(3)) = True Then
            RowTwoLinks(3) = True
            MiddleStemScore += 1
            BaseStemScore -= 1
        End If

        ' Row three does not test ActiveCombinationFlags(0), as stems 1 and 3 play no part here,
        ' and is skipped when stem 3 already controlled stem 5 through RowTwoLinks(0).
        If ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And RowTwoLinks(0) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), BaziChart.PillarNames(7)) = True Then
            RowThreeLinks(0) = True
            LowerStemScore -= 1
            BaseStemScore -= 1
        End If
        ' Same guard as the check above; stem 5 feeding stem 7 gives LowerStemScore +1 and
        ' BaseStemScore -1.
        If ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And RowTwoLinks(0) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(5), BaziChart.PillarNames(7)) = True Then
            RowThreeLinks(1) = True
            LowerStemScore += 1
            BaseStemScore -= 1
        End If
        ' Stem 7 controlling stem 5 costs both a point; rows one and two required this same call
        ' to be False in their stem 5 to stem 3 checks, so when it is True those checks were
        ' already skipped.
        If ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) = True Then
            RowThreeLinks(2) = True
            LowerStemScore -= 1
            BaseStemScore -= 1
        End If
        ' Stem 7 feeding stem 5: LowerStemScore down one, BaseStemScore up one.
        If ActiveCombinationFlags(1) = False And ActiveCombinationFlags(2) = False And LifeStageCalculator.IsStemGenerating(BaziChart.PillarNames(7), BaziChart.PillarNames(5)) = True Then
            RowThreeLinks(3) = True
            LowerStemScore -= 1
            BaseStemScore += 1
        End If
    End Sub

    ''' <summary>
    ''' Compares each pillar's stem with its own branch in both directions through
    ''' GetElementRelation, whose result is tested for 相克 and 相生. For a direction a then b, 相克
    ''' lowers both scores by one, and 相生 lowers a's score and raises b's. Each stem-to-branch guard
    ''' drops out when another stem controls that stem through a RowLinks slot or the stem is
    ''' combined, and each branch-to-stem guard drops out on nearby clash flags or relation matches.
    ''' DetectStemCombinations, ScoreStemAdjacency, EvaluateBranchPairs and DetectBranchRelations
    ''' must all run before it.
    ''' </summary>
    Sub ScoreElementRelations()
        Dim 五行相冲 As Boolean
        ' 五行1 is always the acting side and 五行2 the acted-on side; both are reloaded before each
        ' check together with the guard 五行相冲.
        Dim 五行1, 五行2 As String
        五行相冲 = ActiveCombinationFlags(0) = False And RowOneLinks(2) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))
        ' Stem 1 on branch 2 is skipped when stems 1 and 3 combine or RowOneLinks(2) holds.
        ' Example: with the guard True and GetElementRelation returning 相克, UpperStemScore and
        ' UpperBranchScore go from 0 to -1; if the branch-to-stem check further down then returns
        ' 相生, UpperStemScore returns to 0 and UpperBranchScore falls to -2.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            UpperStemScore -= 1
            UpperBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And RowOneLinks(2) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))
        ' Same guard and element pair as the check above, now looking for 相生, which moves a point
        ' from stem 1 to branch 2.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            UpperStemScore -= 1
            UpperBranchScore += 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And Branch2And4Combined = False And Branch2And6Combined = False And BranchRelationFlags(0) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))
        ' Branch 2 acting on stem 1 is cancelled by the stem 1-3 combination, by
        ' Branch2And4Combined or Branch2And6Combined (which hold IsBranchClash), or by a
        ' DetectBranchRelations match on branches 2 and 4.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            UpperStemScore -= 1
            UpperBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And Branch2And4Combined = False And Branch2And6Combined = False And BranchRelationFlags(0) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))
        ' Branch 2 feeding stem 1: UpperStemScore up one, UpperBranchScore down one.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            UpperStemScore += 1
            UpperBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And RowOneLinks(0) = False And RowTwoLinks(2) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))
        ' Stem 3 is left out when it is combined with stem 1 or stem 5, or when RowOneLinks(0) or
        ' RowTwoLinks(2) records another stem controlling it.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            MiddleStemScore -= 1
            MiddleBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And RowOneLinks(0) = False And RowTwoLinks(2) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))
        ' Same guard; 相生 here moves a point from stem 3 to branch 4.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            MiddleStemScore -= 1
            MiddleBranchScore += 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And Branch2And4Combined = False And Branch4And6Combined = False And Branch4And8Combined = False And Branch2And6Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(1) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))
        ' Branch 4 has neighbours on both sides, so its guard tests every clash involving branch
        ' 4, the 2-6 clash, and relation matches on pairs 2-4 and 4-6.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            MiddleStemScore -= 1
            MiddleBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(0) = False And ActiveCombinationFlags(1) = False And Branch2And4Combined = False And Branch4And6Combined = False And Branch4And8Combined = False And Branch2And6Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(1) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))
        ' Same guard; branch 4 feeding stem 3 gives MiddleStemScore +1 and MiddleBranchScore -1.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            MiddleStemScore += 1
            MiddleBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And ActiveCombinationFlags(1) = False And RowThreeLinks(2) = False And RowTwoLinks(0) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))
        ' Stem 5 mirrors stem 3: cancelled by combinations with stem 3 or stem 7 and by
        ' RowTwoLinks(0) and RowThreeLinks(2), the two links where another stem controls stem 5.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            BaseStemScore -= 1
            BaseBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And ActiveCombinationFlags(1) = False And RowThreeLinks(2) = False And RowTwoLinks(0) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))
        ' Same guard; 相生 moves a point from stem 5 to branch 6.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            BaseStemScore -= 1
            BaseBranchScore += 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And ActiveCombinationFlags(1) = False And Branch6And8Combined = False And Branch4And6Combined = False And Branch4And8Combined = False And Branch2And6Combined = False And BranchRelationFlags(2) = False And BranchRelationFlags(1) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        ' Branch 6 guard: clashes 6-8, 4-6, 4-8 and 2-6, and relation matches on pairs 4-6 and
        ' 6-8.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            BaseStemScore -= 1
            BaseBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And ActiveCombinationFlags(1) = False And Branch6And8Combined = False And Branch4And6Combined = False And Branch4And8Combined = False And Branch2And6Combined = False And BranchRelationFlags(2) = False And BranchRelationFlags(1) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        ' Same guard; branch 6 feeding stem 5 gives BaseStemScore +1 and BaseBranchScore -1.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            BaseStemScore += 1
            BaseBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And RowThreeLinks(0) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8))
        ' Stem 7 is cancelled only by the 5-7 combination and by stem 5 controlling it through
        ' RowThreeLinks(0).
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            LowerStemScore -= 1
            LowerBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And RowThreeLinks(0) = False
        五行1 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))
        五行2 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8))
        ' Same guard; 相生 moves a point from stem 7 to branch 8.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            LowerStemScore -= 1
            LowerBranchScore += 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And Branch4And8Combined = False And Branch6And8Combined = False And BranchRelationFlags(2) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))
        ' Branch 8 sits at the end, so only its clashes with branches 4 and 6 and the 6-8 relation
        ' match cancel it.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相克" Then
            LowerStemScore -= 1
            LowerBranchScore -= 1
        End If
        五行相冲 = ActiveCombinationFlags(2) = False And Branch4And8Combined = False And Branch6And8Combined = False And BranchRelationFlags(2) = False
        五行1 = LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8))
        五行2 = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))
        ' Last check: branch 8 feeding stem 7 gives LowerStemScore +1 and LowerBranchScore -1.
        If 五行相冲 And LifeStageCalculator.GetElementRelation(五行1, 五行2) = "相生" Then
            LowerStemScore += 1
            LowerBranchScore -= 1
        End If
    End Sub

    ''' <summary>
    ''' Fills four flag families for each of the six pairs among branches 2, 4, 6 and 8 by direct
    ''' assignment, so values from an earlier chart are overwritten even without ResetState.
    ''' Arguments go lower index first. It must run before ScoreElementRelations,
    ''' DetectBranchRelations and ScoreHarmfulPairs, which read the Combined family.
    ''' </summary>
    Sub EvaluateBranchPairs()
        Branch2And4Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(4))
        Branch2And6Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(6))
        Branch2And8Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), BaziChart.PillarNames(8))
        Branch4And6Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(6))
        Branch4And8Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
        Branch6And8Combined = LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), BaziChart.PillarNames(8))
        Branch2And4Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), BaziChart.PillarNames(4))
        Branch2And6Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), BaziChart.PillarNames(6))
        Branch2And8Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(2), BaziChart.PillarNames(8))
        Branch4And6Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(4), BaziChart.PillarNames(6))
        Branch4And8Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
        Branch6And8Clashed = LifeStageCalculator.IsBranchPunishment(BaziChart.PillarNames(6), BaziChart.PillarNames(8))
        Branch2And4Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(4))
        Branch2And6Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(6))
        Branch2And8Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(8))
        Branch4And6Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(6))
        Branch4And8Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
        Branch6And8Punished = LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(6), BaziChart.PillarNames(8))
        Branch2And4Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(4))
        Branch2And6Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(6))
        Branch2And8Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), BaziChart.PillarNames(8))
        Branch4And6Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), BaziChart.PillarNames(6))
        Branch4And8Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), BaziChart.PillarNames(8))
        Branch6And8Harmed = LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), BaziChart.PillarNames(8))
    End Sub

    ''' <summary>
    ''' Detects the five stem pairs 甲己, 乙庚, 丙辛, 丁壬 and 戊癸, each tested as stem 5 with stem 3, stem 5
    ''' with stem 7, and stem 1 with stem 3, in both stem orders. A pair involving stem 5 counts
    ''' only when branch 4 supports the pair's element, and a 1-3 pair only when branch 2 does.
    ''' Flags are only set True, so it relies on ResetState, and it must run before
    ''' ScoreStemAdjacency and ScoreElementRelations.
    ''' </summary>
    Sub DetectStemCombinations()
        ' In VB, And binds tighter than Or and neither short-circuits, so every helper call in
        ' these conditions runs. Here stem 1 must not be 甲 and stem 7 must not be 己. Example:
        ' stems 1, 3, 5, 7 = 丙, 己, 甲, 庚 with branch 4 = 午 sets ActiveCombinationFlags(1) and names
        ' slot 0 土.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(3) = "己" And BaziChart.PillarNames(1) <> "甲" And BaziChart.PillarNames(7) <> "己" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or BaziChart.PillarNames(4) = "午") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(0, 0) = True
            CombinationNames(0, 0) = "土"
        End If
        ' The 5-7 pairing yields to stem 3: it counts when stem 3 is not 己, or when stem 3 is 己
        ' but stem 1 is 甲. Across all blocks, a flag 1 test needs stem 7 to differ from stem 5's
        ' partner and stem 1 to differ from stem 3's partner, while flag 2 needs stem 7 to equal
        ' it and flag 0 needs stem 1 to equal it, so flag 1 is never set together with flag 0 or
        ' flag 2.
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(7) = "己" And (BaziChart.PillarNames(3) <> "己" Or BaziChart.PillarNames(3) = "己" And BaziChart.PillarNames(1) = "甲") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or BaziChart.PillarNames(4) = "午") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(0, 0) = True
            CombinationNames(0, 0) = "土"
        End If
        ' Same 土 case with the stems swapped, stem 5 己 and stem 3 甲; the exclusions flip to stem 7
        ' not 甲 and stem 1 not 己.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(3) = "甲" And BaziChart.PillarNames(7) <> "甲" And BaziChart.PillarNames(1) <> "己" And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or BaziChart.PillarNames(4) = "午") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(0, 0) = True
            CombinationNames(0, 0) = "土"
        End If
        ' Swapped 5-7 form: stem 5 己 with stem 7 甲, yielding to stem 3 unless stem 1 already holds
        ' 己.
        If BaziChart.PillarNames(5) = "己" And BaziChart.PillarNames(7) = "甲" And (BaziChart.PillarNames(3) <> "甲" Or BaziChart.PillarNames(3) = "甲" And BaziChart.PillarNames(1) = "己") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or BaziChart.PillarNames(4) = "午") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(0, 0) = True
            CombinationNames(0, 0) = "土"
        End If
        ' The 1-3 pair has no exclusions and needs GetBranchElement of branch 2 to return 土;
        ' unlike the stem 5 tests, 午 is not listed as an alternative. Only the 1-3 tests set
        ' ElementPairFlags and column 1 of the combination arrays.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(3) = "甲" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Or BaziChart.PillarNames(3) = "己" And BaziChart.PillarNames(1) = "甲" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Then
            ActiveCombinationFlags(0) = True
            ElementPairFlags(0) = True
            CombinationMarks(0, 1) = True
            CombinationNames(0, 1) = "土"
        End If
        ' For 金, branch 4 supports the pair when it is one of 申, 酉, 丑, 巳, or when GetTriadElement
        ' or GetTripleBranchElement over branches 2, 6 and 8 returns 金; the 水, 木 and 火 groups use
        ' the same shape with their own lists.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(3) = "庚" And BaziChart.PillarNames(1) <> "乙" And BaziChart.PillarNames(7) <> "庚" And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(1, 0) = True
            CombinationNames(1, 0) = "金"
        End If
        ' 5-7 form for 乙 on stem 5 and 庚 on stem 7, with the same branch 4 support test.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(7) = "庚" And (BaziChart.PillarNames(3) <> "庚" Or BaziChart.PillarNames(3) = "庚" And BaziChart.PillarNames(1) = "乙") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(1, 0) = True
            CombinationNames(1, 0) = "金"
        End If
        ' Swapped 5-3 form, stem 5 庚 and stem 3 乙; stem 7 must not be 乙 and stem 1 must not be 庚.
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(7) <> "乙" And BaziChart.PillarNames(1) <> "庚" And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(1, 0) = True
            CombinationNames(1, 0) = "金"
        End If
        If BaziChart.PillarNames(5) = "庚" And BaziChart.PillarNames(7) = "乙" And (BaziChart.PillarNames(3) <> "乙" Or BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(1) = "庚") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(1, 0) = True
            CombinationNames(1, 0) = "金"
        End If
        ' The 金 1-3 pair needs branch 2 to be exactly 申; the 水, 木 and 火 1-3 tests likewise name a
        ' single branch 2 value (亥, 寅, 巳).
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(3) = "庚" And BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(2) = "申" Then
            ActiveCombinationFlags(0) = True
            ElementPairFlags(1) = True
            CombinationMarks(1, 1) = True
            CombinationNames(1, 1) = "金"
        End If
        ' 水 group: branch 4 in 亥, 子, 申, 辰, or a 水 result from either triad helper over branches 2,
        ' 6 and 8.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(3) = "辛" And BaziChart.PillarNames(1) <> "丙" And BaziChart.PillarNames(7) <> "辛" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(2, 0) = True
            CombinationNames(2, 0) = "水"
        End If
        ' 5-7 form for 丙 and 辛, skipped when stem 3 is 辛 unless stem 1 is 丙.
        If BaziChart.PillarNames(5) = "丙" And BaziChart.PillarNames(7) = "辛" And (BaziChart.PillarNames(3) <> "辛" Or BaziChart.PillarNames(3) = "辛" And BaziChart.PillarNames(1) = "丙") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(2, 0) = True
            CombinationNames(2, 0) = "水"
        End If
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(3) = "丙" And BaziChart.PillarNames(7) <> "丙" And BaziChart.PillarNames(1) <> "辛" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(2, 0) = True
            CombinationNames(2, 0) = "水"
        End If
        If BaziChart.PillarNames(5) = "辛" And BaziChart.PillarNames(7) = "丙" And (BaziChart.PillarNames(3) <> "丙" Or BaziChart.PillarNames(3) = "丙" And BaziChart.PillarNames(1) = "辛") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(2, 0) = True
            CombinationNames(2, 0) = "水"
        End If
        ' 水 1-3 pair over branch 2 = 亥 writes slot 2 of column 1.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(3) = "辛" And BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(3) = "丙" And BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(2) = "亥" Then
            ActiveCombinationFlags(0) = True
            ElementPairFlags(2) = True
            CombinationMarks(2, 1) = True
            CombinationNames(2, 1) = "水"
        End If
        ' 木 group: branch 4 in 寅, 卯, 亥, 未, or a 木 result from either triad helper.
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(3) = "壬" And BaziChart.PillarNames(1) <> "丁" And BaziChart.PillarNames(7) <> "壬" And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(3, 0) = True
            CombinationNames(3, 0) = "木"
        End If
        If BaziChart.PillarNames(5) = "丁" And BaziChart.PillarNames(7) = "壬" And (BaziChart.PillarNames(3) <> "壬" Or BaziChart.PillarNames(3) = "壬" And BaziChart.PillarNames(1) = "丁") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(3, 0) = True
            CombinationNames(3, 0) = "木"
        End If
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(3) = "丁" And BaziChart.PillarNames(7) <> "丁" And BaziChart.PillarNames(1) <> "壬" And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(3, 0) = True
            CombinationNames(3, 0) = "木"
        End If
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(7) = "丁" And (BaziChart.PillarNames(3) <> "丁" Or BaziChart.PillarNames(3) = "丁" And BaziChart.PillarNames(1) = "壬") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(3, 0) = True
            CombinationNames(3, 0) = "木"
        End If
        ' 木 1-3 pair over branch 2 = 寅 writes slot 3 of column 1.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(3) = "壬" And BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(3) = "丁" And BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(2) = "寅" Then
            ActiveCombinationFlags(0) = True
            ElementPairFlags(3) = True
            CombinationMarks(3, 1) = True
            CombinationNames(3, 1) = "木"
        End If
        ' 火 group: branch 4 in 巳, 午, 戌, 寅, or a 火 result. Because stem 5 holds one value, at most
        ' one element fills column 0, while the 1-3 test may name a different element in column 1.
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(3) = "癸" And BaziChart.PillarNames(1) <> "戊" And BaziChart.PillarNames(7) <> "癸" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(4, 0) = True
            CombinationNames(4, 0) = "火"
        End If
        If BaziChart.PillarNames(5) = "戊" And BaziChart.PillarNames(7) = "癸" And (BaziChart.PillarNames(3) <> "癸" Or BaziChart.PillarNames(3) = "癸" And BaziChart.PillarNames(1) = "戊") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(4, 0) = True
            CombinationNames(4, 0) = "火"
        End If
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(3) = "戊" And BaziChart.PillarNames(7) <> "戊" And BaziChart.PillarNames(1) <> "癸" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") Then
            ActiveCombinationFlags(1) = True
            CombinationMarks(4, 0) = True
            CombinationNames(4, 0) = "火"
        End If
        If BaziChart.PillarNames(5) = "癸" And BaziChart.PillarNames(7) = "戊" And (BaziChart.PillarNames(3) <> "戊" Or BaziChart.PillarNames(3) = "戊" And BaziChart.PillarNames(1) = "癸") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火") Then
            ActiveCombinationFlags(2) = True
            CombinationMarks(4, 0) = True
            CombinationNames(4, 0) = "火"
        End If
        ' Last 1-3 test: 戊 and 癸 over branch 2 = 巳 set slot 4 of column 1.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(3) = "癸" And BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(3) = "戊" And BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(2) = "巳" Then
            ActiveCombinationFlags(0) = True
            ElementPairFlags(4) = True
            CombinationMarks(4, 1) = True
            CombinationNames(4, 1) = "火"
        End If
    End Sub

    ''' <summary>
    ''' Matches the pairs 子丑, 午未, 寅亥, 卯戌, 辰酉 and 巳申 on each adjacent branch pair (2-4, 4-6, 6-8), in
    ''' either order, giving 土, 土, 木, 火, 金 and 水. A match needs one of stems 1, 3, 5, 7 to carry
    ''' that element, no clash flag on a pair sharing a branch with it, and none of the element
    ''' flags listed in its condition. EvaluateBranchPairs and the three element-detection routines
    ''' must therefore run first.
    ''' </summary>
    Sub DetectBranchRelations()
        ' These locals are Booleans, one per element, True when any of the four stems has it: 五行1
        ' 水, 五行2 金, 五行3 土, 五行4 木, 五行5 火.
        Dim 五行1, 五行2, 五行3, 五行4, 五行5 As Boolean
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "土" Then
            五行3 = True
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "金" Then
            五行2 = True
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "水" Then
            五行1 = True
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "木" Then
            五行4 = True
        End If
        If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "火" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "火" Then
            五行5 = True
        End If
        ' For the 2-4 pair the clash check is on branches 4 and 6 only; the 4-6 pair below checks
        ' both 2-4 and 6-8. Example: branch 2 子, branch 4 丑, a 土 stem, no 4-6 clash, and
        ' ThirdElementFlags(1), SecondElementFlags(1), FirstElementFlags(0) and (1) all False set
        ' BranchRelationFlags(0), BranchResultFlags(0) and BranchResultNames(0, 0) = 土.
        If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "丑" And ThirdElementFlags(1) = False And 五行3 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "子" And ThirdElementFlags(1) = False And 五行3 = True And Branch4And6Combined = False) And SecondElementFlags(1) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 0) = "土"
        End If
        ' Middle pair: clashes on both neighbouring pairs cancel it, and its result goes to column
        ' 1 of BranchResultNames.
        If (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) = "丑" And ThirdElementFlags(1) = False And 五行3 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) = "子" And ThirdElementFlags(1) = False And 五行3 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(1) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 1) = "土"
        End If
        ' Last pair, 6-8: only the 4-6 clash is checked, and its result goes to column 2.
        If (BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) = "丑" And ThirdElementFlags(1) = False And 五行3 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "子" And ThirdElementFlags(1) = False And 五行3 = True And Branch4And6Combined = False) And SecondElementFlags(1) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 2) = "土"
        End If
        ' 午未 also produces 土 in slot 0, so 子丑 and 午未 matches on different pairs share
        ' BranchResultFlags(0), while BranchResultNames keeps them apart by column; its gates are
        ' the 火 third- and second-element flags and the 木 and 火 first-element flags.
        If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "未" And ThirdElementFlags(3) = False And 五行3 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "午" And ThirdElementFlags(3) = False And 五行3 = True And Branch4And6Combined = False) And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 0) = "土"
        End If
        If (BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) = "未" And ThirdElementFlags(3) = False And 五行3 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) = "午" And ThirdElementFlags(3) = False And 五行3 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 1) = "土"
        End If
        If (BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) = "未" And ThirdElementFlags(3) = False And 五行3 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(8) = "午" And ThirdElementFlags(3) = False And 五行3 = True And Branch4And6Combined = False) And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(0) = True
            BranchResultNames(0, 2) = "土"
        End If
        ' 寅亥 gives 木 in slot 3; blocked by ThirdElementFlags(3) and (2), SecondElementFlags(1) and
        ' (2), and FirstElementFlags(2) and (3), and needs a 木 stem.
        If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "亥" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "寅" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch4And6Combined = False) And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(3) = True
            BranchResultNames(3, 0) = "木"
        End If
        If (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) = "亥" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(6) = "寅" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(3) = True
            BranchResultNames(3, 1) = "木"
        End If
        If (BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "亥" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(8) = "寅" And ThirdElementFlags(3) = False And ThirdElementFlags(2) = False And 五行4 = True And Branch4And6Combined = False) And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(3) = True
            BranchResultNames(3, 2) = "木"
        End If
        ' 卯戌 gives 火 in slot 4; blocked by ThirdElementFlags(2), SecondElementFlags(0) and (2),
        ' FirstElementFlags(2) and (3), and needs a 火 stem.
        If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "戌" And ThirdElementFlags(2) = False And 五行5 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "卯" And ThirdElementFlags(2) = False And 五行5 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(4) = True
            BranchResultNames(4, 0) = "火"
        End If
        If (BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) = "戌" And ThirdElementFlags(2) = False And 五行5 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) = "卯" And ThirdElementFlags(2) = False And 五行5 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(4) = True
            BranchResultNames(4, 1) = "火"
        End If
        If (BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) = "戌" And ThirdElementFlags(2) = False And 五行5 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "卯" And ThirdElementFlags(2) = False And 五行5 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(4) = True
            BranchResultNames(4, 2) = "火"
        End If
        ' 辰酉 gives 金 in slot 1; blocked by ThirdElementFlags(0), SecondElementFlags(0) and (2),
        ' FirstElementFlags(0) and (1), and needs a 金 stem.
        If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "酉" And ThirdElementFlags(0) = False And 五行2 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "辰" And ThirdElementFlags(0) = False And 五行2 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(1) = True
            BranchResultNames(1, 0) = "金"
        End If
        If (BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(6) = "酉" And ThirdElementFlags(0) = False And 五行2 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) = "辰" And ThirdElementFlags(0) = False And 五行2 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(1) = True
            BranchResultNames(1, 1) = "金"
        End If
        If (BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "酉" And ThirdElementFlags(0) = False And 五行2 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) = "辰" And ThirdElementFlags(0) = False And 五行2 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(1) = True
            BranchResultNames(1, 2) = "金"
        End If
        ' 巳申 gives 水 in slot 2; blocked by ThirdElementFlags(0) and (1) plus the same second- and
        ' first-element flags as 辰酉, and needs a 水 stem.
        If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "申" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch4And6Combined = False Or BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "巳" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(0) = True
            BranchResultFlags(2) = True
            BranchResultNames(2, 0) = "水"
        End If
        If (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) = "申" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch2And4Combined = False And Branch6And8Combined = False Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) = "巳" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch2And4Combined = False And Branch6And8Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(1) = True
            BranchResultFlags(2) = True
            BranchResultNames(2, 1) = "水"
        End If
        ' Several matches can hold at once; each only sets flags and its own name slot, so the
        ' order of these checks does not change the outcome.
        If (BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "申" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch4And6Combined = False Or BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "巳" And ThirdElementFlags(0) = False And ThirdElementFlags(1) = False And 五行1 = True And Branch4And6Combined = False) And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False Then
            BranchRelationFlags(2) = True
            BranchResultFlags(2) = True
            BranchResultNames(2, 2) = "水"
        End If
    End Sub

    ''' <summary>
    ''' Sets one flag per element when GetTripleBranchElement returns it for any of the four
    ''' three-branch choices from branches 2, 4, 6 and 8. Each element is tested on its own, so more
    ''' than one flag can be set. DetectThirdElements, DetectBranchRelations and ScoreHarmfulPairs
    ''' read these flags.
    ''' </summary>
    Sub DetectSecondElements()
        ' The four triples are (2,4,6), (2,4,8), (2,6,8) and (4,6,8), and each element uses the
        ' same set.
        If LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" Then
            SecondElementFlags(0) = True
            SecondElementNames(0) = "金"
        End If
        If LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" Then
            SecondElementFlags(1) = True
            SecondElementNames(1) = "水"
        End If
        If LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" Then
            SecondElementFlags(2) = True
            SecondElementNames(2) = "木"
        End If
        If LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Or LifeStageCalculator.GetTripleBranchElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" Then
            SecondElementFlags(3) = True
            SecondElementNames(3) = "火"
        End If
    End Sub

    ''' <summary>
    ''' Like DetectSecondElements but with GetTriadElement, plus an exclusion per triple: a triple
    ''' is not counted when its 酉 member (for 金; 子 for 水, 卯 for 木, 午 for 火) sits next to the branch
    ''' the triple leaves out and that branch holds 卯 (午, 酉, 子 in the same order). Must run before
    ''' DetectThirdElements, DetectBranchRelations and ScoreHarmfulPairs.
    ''' </summary>
    Sub DetectFirstElements()
        ' Triple (2,4,6) checks only branch 6, its one member beside branch 8; triple (4,6,8)
        ' checks only branch 4 against branch 2. Example: if GetTriadElement(2,4,6) gives 金 but
        ' branch 6 is 酉 and branch 8 is 卯, that triple is ignored, though one of the other three
        ' may still set FirstElementFlags(0).
        If LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "金" And (BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) <> "卯") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "金" And (BaziChart.PillarNames(4) <> "酉" And BaziChart.PillarNames(8) <> "酉" Or BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(8) = "酉" And BaziChart.PillarNames(6) <> "卯") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" And (BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) <> "卯" Or BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(4) <> "卯") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "金" And (BaziChart.PillarNames(4) <> "酉" Or BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) <> "卯") Then
            FirstElementFlags(0) = True
            FirstElementNames(0) = "金"
        End If
        ' 水 uses the same layout with 子 as the member and 午 as the blocking neighbour.
        If LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "水" And (BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) <> "午") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "水" And (BaziChart.PillarNames(4) <> "子" And BaziChart.PillarNames(8) <> "子" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(8) = "子" And BaziChart.PillarNames(6) <> "午") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" And (BaziChart.PillarNames(2) <> "子" And BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) <> "午" Or BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(4) <> "午") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "水" And (BaziChart.PillarNames(4) <> "子" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) <> "午") Then
            FirstElementFlags(1) = True
            FirstElementNames(1) = "水"
        End If
        ' 木 uses 卯 as the member and 酉 as the blocking neighbour.
        If LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "木" And (BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) <> "酉") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "木" And (BaziChart.PillarNames(4) <> "卯" And BaziChart.PillarNames(8) <> "卯" Or BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(8) = "卯" And BaziChart.PillarNames(6) <> "酉") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" And (BaziChart.PillarNames(2) <> "卯" And BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) <> "酉" Or BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(4) <> "酉") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "木" And (BaziChart.PillarNames(4) <> "卯" Or BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) <> "酉") Then
            FirstElementFlags(2) = True
            FirstElementNames(2) = "木"
        End If
        ' 火 uses 午 as the member and 子 as the blocking neighbour.
        If LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) = "火" And (BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) <> "子") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) = "火" And (BaziChart.PillarNames(4) <> "午" And BaziChart.PillarNames(8) <> "午" Or BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(8) = "午" And BaziChart.PillarNames(6) <> "子") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" And (BaziChart.PillarNames(2) <> "午" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) <> "子" Or BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(4) <> "子") Or LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) = "火" And (BaziChart.PillarNames(4) <> "午" Or BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(2) <> "子") Then
            FirstElementFlags(3) = True
            FirstElementNames(3) = "火"
        End If
    End Sub

    ''' <summary>
    ''' Marks an element in ThirdElementFlags when two of branches 2, 4, 6, 8 form one of its
    ''' two-branch patterns: 巳酉 or 丑酉 for 金, 申子 or 辰子 for 水, 亥卯 or 未卯 for 木, 寅午 or 戌午 for 火. It
    ''' reads SecondElementFlags and FirstElementFlags, so DetectSecondElements and
    ''' DetectFirstElements must run first, and DetectBranchRelations reads its result.
    ''' </summary>
    Sub DetectThirdElements()
        ' Stem elements used by the gapped pairs (2-6 and 4-8), which also need at least one stem
        ' of the target element.
        Dim 干五行1 As String = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1))
        Dim 干五行2 As String = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3))
        Dim 干五行3 As String = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5))
        Dim 干五行4 As String = LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7))
        ' Adjacent pair 2-4 needs no stem element; instead the 酉 member's outer neighbour must not
        ' be 卯. With 酉 at branch 4 that is branch 6; with 酉 at branch 2 there is no outer
        ' neighbour, so nothing else is checked. The match is dropped if SecondElementFlags(3) or
        ' (0), or FirstElementFlags(0), is set.
        If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "酉") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' Gapped pair 2-6 needs a 金 stem, and branch 4, which lies between, must not be 卯.
        If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(6) = "酉" Or BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(2) = "酉") And BaziChart.PillarNames(4) <> "卯" And (干五行1 = "金" Or 干五行2 = "金" Or 干五行3 = "金" Or 干五行4 = "金") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' Pair 4-6 checks the 酉 member's far neighbour: branch 8 when 酉 is at 6, branch 2 when 酉
        ' is at 4.
        If (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) <> "卯" Or BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) <> "卯") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' Gapped pair 4-8 needs a 金 stem and branch 6 not 卯.
        If (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(8) = "巳" And BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(6) <> "卯" And (干五行1 = "金" Or 干五行2 = "金" Or 干五行3 = "金" Or 干五行4 = "金") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' Pair 6-8: with 酉 at branch 8 there is no outer neighbour, and with 酉 at branch 6 branch
        ' 4 must not be 卯.
        If (BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(8) = "巳" And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(4) <> "卯") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' 水 repeats the five pair positions with 申子: the 子 member's outer neighbour must not be 午
        ' and the gapped pairs need a 水 stem; gated by SecondElementFlags(0) and (1) and
        ' FirstElementFlags(1).
        If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(2) = "子") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        ' Gapped 2-6 form for 申子, with branch 4 not 午 between them.
        If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(2) = "子") And BaziChart.PillarNames(4) <> "午" And (干五行1 = "水" Or 干五行2 = "水" Or 干五行3 = "水" Or 干五行4 = "水") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(8) = "子" Or BaziChart.PillarNames(8) = "申" And BaziChart.PillarNames(4) = "子") And BaziChart.PillarNames(6) <> "午" And (干五行1 = "水" Or 干五行2 = "水" Or 干五行3 = "水" Or 干五行4 = "水") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) <> "午" Or BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) <> "午") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "子" Or BaziChart.PillarNames(8) = "申" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(4) <> "午") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        ' 木 with 亥卯: blocking neighbour 酉, gated by SecondElementFlags(1) and (2) and
        ' FirstElementFlags(2).
        If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) = "卯") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(6) = "卯" Or BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(2) = "卯") And BaziChart.PillarNames(4) <> "酉" And (干五行1 = "木" Or 干五行2 = "木" Or 干五行3 = "木" Or 干五行4 = "木") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) <> "酉" Or BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(8) = "卯" Or BaziChart.PillarNames(8) = "亥" And BaziChart.PillarNames(4) = "卯") And BaziChart.PillarNames(6) <> "酉" And (干五行1 = "木" Or 干五行2 = "木" Or 干五行3 = "木" Or 干五行4 = "木") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(8) = "卯" Or BaziChart.PillarNames(8) = "亥" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(4) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        ' 火 with 寅午: blocking neighbour 子, gated by SecondElementFlags(2) and (3) and
        ' FirstElementFlags(3).
        If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "午") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(6) = "午" Or BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(2) = "午") And BaziChart.PillarNames(4) <> "子" And (干五行1 = "火" Or 干五行2 = "火" Or 干五行3 = "火" Or 干五行4 = "火") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) <> "子" Or BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(2) <> "子") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(8) = "午" Or BaziChart.PillarNames(8) = "寅" And BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(6) <> "子" And (干五行1 = "火" Or 干五行2 = "火" Or 干五行3 = "火" Or 干五行4 = "火") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "午" Or BaziChart.PillarNames(8) = "寅" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(4) <> "子") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        ' The same twenty position checks now repeat with the second pattern of each element (丑酉,
        ' 辰子, 未卯, 戌午), writing the same slots, so either pattern sets the flag.
        If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(2) = "酉") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(6) = "酉" Or BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(2) = "酉") And BaziChart.PillarNames(4) <> "卯" And (干五行1 = "金" Or 干五行2 = "金" Or 干五行3 = "金" Or 干五行4 = "金") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        If (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) <> "卯" Or BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) <> "卯") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        If (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(8) = "丑" And BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(6) <> "卯" And (干五行1 = "金" Or 干五行2 = "金" Or 干五行3 = "金" Or 干五行4 = "金") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        If (BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "酉" Or BaziChart.PillarNames(8) = "丑" And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(4) <> "卯") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(0) = False Then
            ThirdElementNames(0) = "金"
            ThirdElementFlags(0) = True
        End If
        ' 辰子 for 水, same neighbour rule and gates as 申子.
        If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(2) = "子") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(2) = "子") And BaziChart.PillarNames(4) <> "午" And (干五行1 = "水" Or 干五行2 = "水" Or 干五行3 = "水" Or 干五行4 = "水") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(8) = "子" Or BaziChart.PillarNames(8) = "辰" And BaziChart.PillarNames(4) = "子") And BaziChart.PillarNames(6) <> "午" And (干五行1 = "水" Or 干五行2 = "水" Or 干五行3 = "水" Or 干五行4 = "水") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) <> "午" Or BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) <> "午") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        If (BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "子" Or BaziChart.PillarNames(8) = "辰" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(4) <> "午") And SecondElementFlags(0) = False And SecondElementFlags(1) = False And FirstElementFlags(1) = False Then
            ThirdElementNames(1) = "水"
            ThirdElementFlags(1) = True
        End If
        ' 未卯 for 木, same neighbour rule and gates as 亥卯.
        If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "卯") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(6) = "卯" Or BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(2) = "卯") And BaziChart.PillarNames(4) <> "酉" And (干五行1 = "木" Or 干五行2 = "木" Or 干五行3 = "木" Or 干五行4 = "木") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) <> "酉" Or BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(8) = "卯" Or BaziChart.PillarNames(8) = "未" And BaziChart.PillarNames(4) = "卯") And BaziChart.PillarNames(6) <> "酉" And (干五行1 = "木" Or 干五行2 = "木" Or 干五行3 = "木" Or 干五行4 = "木") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        If (BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(8) = "卯" Or BaziChart.PillarNames(8) = "未" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(4) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(2) = False Then
            ThirdElementNames(2) = "木"
            ThirdElementFlags(2) = True
        End If
        ' 戌午 for 火, same neighbour rule and gates as 寅午.
        If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(2) = "午") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(6) = "午" Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(2) = "午") And BaziChart.PillarNames(4) <> "子" And (干五行1 = "火" Or 干五行2 = "火" Or 干五行3 = "火" Or 干五行4 = "火") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) <> "子" Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(2) <> "子") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        If (BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(8) = "午" Or BaziChart.PillarNames(8) = "戌" And BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(6) <> "子" And (干五行1 = "火" Or 干五行2 = "火" Or 干五行3 = "火" Or 干五行4 = "火") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
        ' Last check; every match only sets a slot True and names it, so the order of the checks
        ' does not change the result.
        If (BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "午" Or BaziChart.PillarNames(8) = "戌" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(4) <> "子") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(3) = False Then
            ThirdElementNames(3) = "火"
            ThirdElementFlags(3) = True
        End If
    End Sub

    ''' <summary>
    ''' Lowers both branch scores of an adjacent pair by one when it matches 寅巳, 巳申, 申寅, 未丑, 丑戌, 戌未
    ''' or 子卯 in either order, or repeats 辰, 午, 酉 or 亥. A match is dropped when the branch beyond
    ''' the pair forms a DetectThirdElements pattern with its near member, when a related element
    ''' flag is set, on listed clash flags, or on a DetectBranchRelations match at a pair sharing a
    ''' branch. EvaluateBranchPairs, DetectFirstElements, DetectSecondElements and
    ''' DetectBranchRelations must run first.
    ''' </summary>
    Sub ScoreHarmfulPairs()
        ' Pair 2-4 cancels on the 4-6, 2-6 and 4-8 clashes and on a 4-6 relation match. Example:
        ' branches 2, 4, 6 = 寅, 巳, 子 with all tested flags False takes UpperBranchScore and
        ' MiddleBranchScore from 0 to -1; with branch 6 = 酉 instead, nothing changes.
        If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) <> "午") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        ' Middle pair 4-6 checks the outer branch on both sides (2 and 8), adds the 6-8 clash to
        ' its list, and cancels on relation matches at either neighbouring pair,
        ' BranchRelationFlags(0) or (2).
        If (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(2) <> "午" And BaziChart.PillarNames(8) <> "酉" Or BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) <> "午" And BaziChart.PillarNames(2) <> "酉") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        ' Pair 6-8 lowers BaseBranchScore and LowerBranchScore; its only outside branch is 4, and
        ' its flag tests match those of pair 2-4.
        If (BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "巳" And BaziChart.PillarNames(4) <> "午" Or BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "寅" And BaziChart.PillarNames(4) <> "酉") And SecondElementFlags(2) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 巳申 blocks: gated by the 水 and 火 second-element flags and the 金 and 水 first-element
        ' flags; the excluded neighbours are 子 beside 申 and 酉 beside 巳.
        If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) <> "子" Or BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(8) <> "子" Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(2) <> "子" And BaziChart.PillarNames(8) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "巳" And BaziChart.PillarNames(8) = "申" And BaziChart.PillarNames(4) <> "酉" Or BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "巳" And BaziChart.PillarNames(4) <> "子") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(0) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 申寅 blocks: gated by SecondElementFlags(0) and (2) and FirstElementFlags(1) and (3);
        ' excluded neighbours are 午 beside 寅 and 子 beside 申.
        If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) <> "子") And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(2) <> "子" And BaziChart.PillarNames(8) <> "午" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(2) <> "午" And BaziChart.PillarNames(8) <> "子") And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "申" And BaziChart.PillarNames(8) = "寅" And BaziChart.PillarNames(4) <> "子" Or BaziChart.PillarNames(6) = "寅" And BaziChart.PillarNames(8) = "申" And BaziChart.PillarNames(4) <> "午") And SecondElementFlags(0) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 未丑 blocks: gated by the 水 and 火 second-element flags and the 木 and 金 first-element
        ' flags; excluded neighbours are 酉 beside 丑 and 卯 beside 未.
        If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) <> "酉" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) <> "卯") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(2) <> "卯" And BaziChart.PillarNames(8) <> "酉" Or BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(8) <> "卯") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(8) = "丑" And BaziChart.PillarNames(4) <> "卯" Or BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "未" And BaziChart.PillarNames(4) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(3) = False And FirstElementFlags(2) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 丑戌 blocks: gated by the 水 and 金 second-element flags and the 火 and 金 first-element
        ' flags.
        If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) <> "午" Or BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(0) = False And FirstElementFlags(3) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(8) <> "午" Or BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(2) <> "午" And BaziChart.PillarNames(8) <> "酉") And SecondElementFlags(1) = False And SecondElementFlags(0) = False And FirstElementFlags(3) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "丑" And BaziChart.PillarNames(8) = "戌" And BaziChart.PillarNames(4) <> "酉" Or BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "丑" And BaziChart.PillarNames(4) <> "午") And SecondElementFlags(1) = False And SecondElementFlags(0) = False And FirstElementFlags(3) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 戌未 blocks: gated by the 火 and 金 second-element flags and the 木 and 火 first-element
        ' flags.
        If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) <> "卯" Or BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) <> "午") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(2) <> "午" And BaziChart.PillarNames(8) <> "卯" Or BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(2) <> "卯" And BaziChart.PillarNames(8) <> "午") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "戌" And BaziChart.PillarNames(8) = "未" And BaziChart.PillarNames(4) <> "午" Or BaziChart.PillarNames(6) = "未" And BaziChart.PillarNames(8) = "戌" And BaziChart.PillarNames(4) <> "卯") And SecondElementFlags(3) = False And SecondElementFlags(0) = False And FirstElementFlags(2) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' 子卯 excludes two neighbours per order: 亥 or 未 beside 卯, and 申 or 辰 beside 子.
        If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) <> "亥" And BaziChart.PillarNames(6) <> "未" Or BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) <> "申" And BaziChart.PillarNames(6) <> "辰") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        ' For the middle pair each order checks both outer branches, so four characters are
        ' excluded per order.
        If (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(2) <> "申" And BaziChart.PillarNames(2) <> "辰" And BaziChart.PillarNames(8) <> "亥" And BaziChart.PillarNames(8) <> "未" Or BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) <> "申" And BaziChart.PillarNames(8) <> "辰" And BaziChart.PillarNames(2) <> "亥" And BaziChart.PillarNames(2) <> "未") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If (BaziChart.PillarNames(6) = "子" And BaziChart.PillarNames(8) = "卯" And BaziChart.PillarNames(4) <> "申" And BaziChart.PillarNames(4) <> "辰" Or BaziChart.PillarNames(6) = "卯" And BaziChart.PillarNames(8) = "子" And BaziChart.PillarNames(4) <> "亥" And BaziChart.PillarNames(4) <> "未") And SecondElementFlags(1) = False And SecondElementFlags(2) = False And FirstElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' Repeated 辰 excludes only 子 beside it, and its element gates shrink to
        ' SecondElementFlags(2) and FirstElementFlags(1).
        If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(6) <> "子" And SecondElementFlags(2) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        ' Middle 辰辰 checks 子 on both outer branches 2 and 8.
        If BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) <> "子" And BaziChart.PillarNames(2) <> "子" And SecondElementFlags(2) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And Branch6And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(6) = "辰" And BaziChart.PillarNames(8) = "辰" And BaziChart.PillarNames(4) <> "子" And SecondElementFlags(2) = False And FirstElementFlags(1) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' Repeated 午 excludes 寅 and 戌 beside it, gated by the 火 second- and first-element flags.
        If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) <> "寅" And BaziChart.PillarNames(6) <> "戌" And SecondElementFlags(3) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(2) <> "寅" And BaziChart.PillarNames(2) <> "戌" And BaziChart.PillarNames(8) <> "寅" And BaziChart.PillarNames(8) <> "戌" And SecondElementFlags(3) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And Branch6And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(6) = "午" And BaziChart.PillarNames(8) = "午" And BaziChart.PillarNames(4) <> "寅" And BaziChart.PillarNames(4) <> "戌" And SecondElementFlags(3) = False And FirstElementFlags(3) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' Repeated 酉 excludes 巳 and 丑 beside it, gated by the 金 second- and first-element flags.
        If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) <> "巳" And BaziChart.PillarNames(6) <> "丑" And SecondElementFlags(0) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) <> "巳" And BaziChart.PillarNames(8) <> "丑" And BaziChart.PillarNames(2) <> "巳" And BaziChart.PillarNames(2) <> "丑" And SecondElementFlags(0) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(6) = "酉" And BaziChart.PillarNames(8) = "酉" And BaziChart.PillarNames(4) <> "巳" And BaziChart.PillarNames(4) <> "丑" And SecondElementFlags(0) = False And FirstElementFlags(0) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
        ' Repeated 亥 excludes 卯 beside it; gated by SecondElementFlags(1) and
        ' FirstElementFlags(2).
        If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(6) <> "卯" And SecondElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            UpperBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        If BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(2) <> "卯" And BaziChart.PillarNames(8) <> "卯" And SecondElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch6And8Combined = False And Branch4And8Combined = False And BranchRelationFlags(0) = False And BranchRelationFlags(2) = False Then
            BaseBranchScore -= 1
            MiddleBranchScore -= 1
        End If
        ' Blocks only decrement, so one branch can lose several points: branches 2, 4, 6, 8 all 亥
        ' with every tested flag False fire the 2-4, 4-6 and 6-8 blocks, ending Upper -1, Middle
        ' -2, Base -2, Lower -1.
        If BaziChart.PillarNames(6) = "亥" And BaziChart.PillarNames(8) = "亥" And BaziChart.PillarNames(4) <> "卯" And SecondElementFlags(1) = False And FirstElementFlags(2) = False And Branch4And6Combined = False And Branch2And6Combined = False And Branch4And8Combined = False And BranchRelationFlags(1) = False Then
            BaseBranchScore -= 1
            LowerBranchScore -= 1
        End If
    End Sub
End Module
