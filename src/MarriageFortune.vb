' Builds the marriage and family section of a chart reading as Chinese text. BuildReport runs ten
' builder steps in a fixed order and then joins a heading with the strings they leave in the
' module fields. AppendSpouseNotes resets its buffer and counter, then tests chart values held by
' BaziChart, StemBranchRules, FourPillarsChart, LifeStageCalculator, PillarRelations and
' StarRules, appending one numbered sentence for each rule that matches. Those modules must
' already be filled for the chart before BuildReport runs, because every test only reads them.
Partial Module MarriageFortune
    ''' <summary>
    ''' Notes receives the finished section; SpouseNotes is rebuilt from empty by AppendSpouseNotes
    ''' on each call.
    ''' </summary>
    Public Notes, SpouseNotes, Report, Report2, SectionFour, Report3 As String
    ''' <summary>
    ''' Running note number, reset to 0 at the start of AppendSpouseNotes and raised before each
    ''' note is written, so a run's notes read 1, 2, 3 and so on.
    ''' </summary>
    Dim NoteCount As Int16
    Public Sub BuildReport()
        AppendSpouseNotes()
        BuildSpouseReading()
        AppendMarriageNotes()
        BuildMarriageReport()
        BuildReport2()
        BuildSpouseAnalysis()
        AppendMarriageNotes2()
        AppendMarriageAdvice()
        LovePerson()
        BuildMatchReport()
        ' The joining happens only after all builder steps have run, so it picks up the strings
        ' they just produced. No separators are added, so each part must end with its own line
        ' break; every SpouseNotes entry ends in vbCrLf.
        Notes = "二、情感婚姻家庭：（天下没有后悔药，独有此处后悔多） " & vbCrLf & SpouseNotes & Report & Report2 & SectionFour & Report3
    End Sub
    Public Sub AppendSpouseNotes()
        ' Clearing both values keeps a second BuildReport call from adding a duplicate list or
        ' continuing the old numbering.
        SpouseNotes = ""
        NoteCount = 0
        ' Compares index pairs 1–2 and 5–6, which the note text calls the year and day pillars.
        ' Odd indexes hold stems and even ones hold branches, as the stem-and-branch test near the
        ' end also shows.
        If BaziChart.PillarNames(1) = BaziChart.PillarNames(5) And BaziChart.PillarNames(2) = BaziChart.PillarNames(6) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、年日干支相同，婚姻不顺或不利配偶。" & vbCrLf
        End If
        ' The number and first clause are written here, before the clause that finishes the
        ' sentence is chosen.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementScores(5) >= 14 Or StemBranchRules.ElementScores(6) >= 14) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、男命财星旺，女性缘佳，"
            If FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22 Then
                SpouseNotes &= "能多得女性助益。" & vbCrLf
            End If
            ' This test is the exact opposite of the one above, so exactly one ending is appended
            ' and the note always ends with a line break. For example, SpareFlag21 False and
            ' SpareFlag22 True gives the first ending.
            If Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag22 Then
                SpouseNotes &= "但难得女性之助益，相反还会因妻或女性而破财、惹祸。" & vbCrLf
            End If
        End If
        ' Matches "才" or "财" in any of three positions: ColumnLabels(1), ColumnLabels(2) and
        ' PillarStems(2, 1).
        If BaziChart.Gender2 = "男" And (LifeStageCalculator.ColumnLabels(1) = "才" Or LifeStageCalculator.ColumnLabels(1) = "财" Or LifeStageCalculator.ColumnLabels(2) = "才" Or LifeStageCalculator.ColumnLabels(2) = "财" Or LifeStageCalculator.PillarStems(2, 1) = "才" Or LifeStageCalculator.PillarStems(2, 1) = "财") Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、财星离日干近，多异性朋友追求，与异性关系密切，影响较大，缘分也深。" & vbCrLf
        End If
        ' Requires none of the three positions to hold either label, so this note and the previous
        ' one never both appear. The tally sum must also be 1 or 2: tallies 1 and 1 give 2 and
        ' match, while 2 and 1 give 3 and do not.
        If BaziChart.Gender2 = "男" And LifeStageCalculator.ColumnLabels(1) <> "才" And LifeStageCalculator.ColumnLabels(1) <> "财" And LifeStageCalculator.ColumnLabels(2) <> "才" And LifeStageCalculator.ColumnLabels(2) <> "财" And LifeStageCalculator.PillarStems(2, 1) <> "才" And LifeStageCalculator.PillarStems(2, 1) <> "财" And (StemBranchRules.ElementTally26 <> 0 Or StemBranchRules.ElementTally30 <> 0) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 < 3) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、财星离日干远与异性关系较疏，影响较小，缘分也浅。如果自己不主动，恐耽误婚事。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And StemBranchRules.ElementTally26 <> 0 And StemBranchRules.ElementTally30 <> 0 Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、正财和偏财同时出现在命局中，异性缘很旺，但感情较复杂。" & vbCrLf
            ' The two optional endings go on their own lines with no number or indent. When the
            ' two scores are equal, neither ending is added.
            If StemBranchRules.ElementScores(5) > StemBranchRules.ElementScores(6) And StemBranchRules.ElementTally46 > 8 Then
                SpouseNotes &= "本人对配偶情深意浓。" & vbCrLf
            End If
            If StemBranchRules.ElementScores(5) < StemBranchRules.ElementScores(6) And StemBranchRules.ElementTally50 > 8 Then
                SpouseNotes &= "多半宠爱情人而冷落妻子。" & vbCrLf
            End If
        End If
        ' Tests "才" only, and the next rule tests "财" only. Either can fire along with the general
        ' nearness note above, so one chart can produce both.
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally46 > 8 Or LifeStageCalculator.ColumnLabels(1) = "才" Or LifeStageCalculator.ColumnLabels(2) = "才" Or LifeStageCalculator.PillarStems(2, 1) = "才") Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、正财旺或贴近日主，占有欲较强，偏重于感官上的享受，较重视仪表与身段上的关系，而冷漠于感情。" & vbCrLf
        End If
        If BaziChart.Gender2 = "男" And (StemBranchRules.ElementTally50 > 8 Or LifeStageCalculator.ColumnLabels(1) = "财" Or LifeStageCalculator.ColumnLabels(2) = "财" Or LifeStageCalculator.PillarStems(2, 1) = "财") Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、偏财旺或贴近日主，属于风流、慷慨、多情，较潇洒，有情有义之人。" & vbCrLf
        End If
        ' The female rules follow the male ones but use ElementScores(1)/(2) and SpareFlag13/14.
        ' The two endings below are again exact opposites.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementScores(1) >= 14 Or StemBranchRules.ElementScores(2) >= 14) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、女命官星旺者，男性缘佳，"
            If FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14 Then
                SpouseNotes &= "能多得男性助益。" & vbCrLf
            End If
            If Not FourPillarsChart.SpareFlag13 And Not FourPillarsChart.SpareFlag14 Then
                SpouseNotes &= "但难得男性之助益，相反还会因丈夫或男性而吃亏。" & vbCrLf
            End If
        End If
        If BaziChart.Gender2 = "女" And (LifeStageCalculator.ColumnLabels(1) = "官" Or LifeStageCalculator.ColumnLabels(1) = "杀" Or LifeStageCalculator.ColumnLabels(2) = "官" Or LifeStageCalculator.ColumnLabels(2) = "杀" Or LifeStageCalculator.PillarStems(2, 1) = "官" Or LifeStageCalculator.PillarStems(2, 1) = "杀") Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、官星离日干近者，多异性朋友追求，与异性关系密切，影响较大，缘分也深。" & vbCrLf
        End If
        ' This is the opposite of the previous label test, plus a tally that is not zero. Unlike
        ' the male version, it has no upper limit on the tally sum.
        If BaziChart.Gender2 = "女" And LifeStageCalculator.ColumnLabels(1) <> "官" And LifeStageCalculator.ColumnLabels(1) <> "杀" And LifeStageCalculator.ColumnLabels(2) <> "官" And LifeStageCalculator.ColumnLabels(2) <> "杀" And LifeStageCalculator.PillarStems(2, 1) <> "官" And LifeStageCalculator.PillarStems(2, 1) <> "杀" And (StemBranchRules.ElementTally23 <> 0 Or StemBranchRules.ElementTally22 <> 0) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、官星离日干远者，与异性关系较疏，影响较小，缘分也浅。如果自己不主动，恐耽误婚事。" & vbCrLf
        End If
        ' And binds tighter than Or, so the long alternative needs TenGodInStems(1) and (2) plus
        ' at least one row of StemTenGodFlags. Rows 0, 1 and 2 go with stems 1, 3 and 7, and each
        ' row counts only if its stem forms no IsStemCombination with any of the other stems 1, 3,
        ' 5 and 7.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally43 >= 14 Or StemBranchRules.ElementTally42 >= 14 Or (FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(2) And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(5)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), BaziChart.PillarNames(7)) And Not LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), BaziChart.PillarNames(7))))) Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、女性官星不宜太旺，也不宜官杀混杂，大都有感情困扰，要么是自命不凡，孤芳自赏，气傲性慢，刚柔失常，自寻烦恼！要么易受人诱惑，令人摆布，婚后也易受丈夫欺侮、打骂。" & vbCrLf
        End If
        ' Needs exactly one of the two tallies to be 1 and the other 0, with the matching label
        ' and a tally above 8. For example, tally23=1, tally22=0, ColumnLabels(2)="官" and
        ' tally43=9 all match.
        If BaziChart.Gender2 = "女" And ((StemBranchRules.ElementTally23 = 1 And StemBranchRules.ElementTally22 = 0 And (LifeStageCalculator.ColumnLabels(1) = "官" Or LifeStageCalculator.ColumnLabels(2) = "官") And StemBranchRules.ElementTally43 > 8) Or (StemBranchRules.ElementTally22 = 1 And StemBranchRules.ElementTally23 = 0 And (LifeStageCalculator.ColumnLabels(1) = "杀" Or LifeStageCalculator.ColumnLabels(2) = "杀") And StemBranchRules.ElementTally42 > 8)) Then
            NoteCount = NoteCount + 1 : SpouseNotes &= "　　" & NoteCount & "、女性以一位正官或一位七杀为最理想，若是喜神，能近日干或合日干，又坐长生、冠带、建禄或帝旺者，丈夫必发达，婚姻幸福，并能得丈夫之疼爱。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(6) Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、偏财遇伤官，为人多情，异性缘佳，应当妥善处理与异性关系，防患于未然。" & vbCrLf
        End If
        ' PillarNames(4) is the month branch and PillarNames(5) the day stem, so this matches only
        ' the pairs 亥 with 辛 or 子 with 庚.
        If BaziChart.Gender2 = "女" And ((BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(5) = "辛") Or (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(5) = "庚")) Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、金水伤官，聪明且异性缘佳，注意选配偶时不要眼头过高，否则误己。" & vbCrLf
        End If
        ' All four tallies must sum to zero, ElementTotals(2) and (4) must both be zero, tally45
        ' must exceed 8, and tallies 27 and 29 together must reach 2.
        If BaziChart.Gender2 = "女" And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32) = 0 And FourPillarsChart.ElementTotals(2) = 0 And FourPillarsChart.ElementTotals(4) = 0 And StemBranchRules.ElementTally45 > 8 And (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) >= 2 Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、伤官伤尽，无水土混杂，为人操守良好。" & vbCrLf
        End If
        If FourPillarsChart.TenGodInStems(3) And FourPillarsChart.TenGodInStems(8) And StemBranchRules.ElementTally21 >= 3 And FourPillarsChart.ElementTotals(2) = 0 And FourPillarsChart.ElementTotals(4) = 0 Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、伤官见偏印多，感情是非多。" & vbCrLf
        End If
        If BaziChart.Gender2 = "女" And FourPillarsChart.TenGodInStems(3) Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、女命伤官透干，婚姻若想美满，最好远嫁。" & vbCrLf
        End If
        If StemBranchRules.ElementTally29 >= 4 And FourPillarsChart.TenGodInStems(4) Then
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、柱中食神多，易早恋，早婚。" & vbCrLf
        End If
        ' Not binds looser than =, so this reads as PeachBlossomCount <> 0. VB's And/Or do not
        ' short-circuit, so every operand is evaluated.
        If (PillarRelations.ActiveCombinationFlags(0) Or PillarRelations.ActiveCombinationFlags(1) Or PillarRelations.ActiveCombinationFlags(2)) And Not StarRules.PeachBlossomCount = 0 And (PillarRelations.Branch2And4Clashed Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch2And8Clashed Or PillarRelations.Branch4And8Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed) Then
            ' Fires when at least one combination flag is set, the peach blossom count is not
            ' zero, and any of the six branch-pair clash flags is set.
            NoteCount = NoteCount + 1
            SpouseNotes &= "　　" & NoteCount & "、命带桃花，干合支刑，异性缘佳，但交友心意不定，应当妥善处理与异性关系，防患于未然。" & vbCrLf
        End If
    End Sub
End Module
