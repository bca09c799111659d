' Builds year-by-year text notes for the first eighty years of a chart and appends them to
' QuinaryValues, indexed by age. GenerateYearlyNotes works in two passes. The first pass
' tabulates, for each age, the governing luck-pillar stem and branch, the pillar due to start next
' year, the cyclic year stem and branch, and the ten-god codes each of these has against the day
' stem from BaziChart. The second pass runs a long fixed sequence of independent rule tests over
' those tables, together with flags, counts and tallies read from FourPillarsChart,
' StemBranchRules, StarRules and BaZiPatternDeterminer and with predicates from
' LifeStageCalculator. All of those must already hold the chart's results, because nothing here
' computes them. A few rules are limited by local noted markers so they do not repeat every year.
Partial Module FortuneReportBuilder
    ''' <summary>
    ''' Ages count years from birth, so age 0 pairs with the birth year's own stem and branch,
    ''' because the offset added to the year stem and branch indices is zero. All tables are local
    ''' and rebuilt on each call. The only lasting effect is the text appended to QuinaryValues(0)
    ''' through QuinaryValues(79). Nothing in this method clears those entries first, so any earlier
    ''' text is kept in front, and a second call appends every matching note again.
    ''' </summary>
    Public Sub GenerateYearlyNotes()
        ' Per-call markers for rules that should not fire every year. The slots in use lie between
        ' 11 and 27. A rule that tests only Not noted(k) fires at its first matching age and then
        ' never again. A throttled rule also accepts noted(k) together with (age - startAge - 1)
        ' Mod 10 = 0, so after its first line it can fire again only in the first year of a later
        ' luck pillar.
        Dim noted(100) As Boolean
        ' Only the entry at age startAge + 10k is filled, and it holds the stem, or in the next
        ' array the branch, of LuckPillars(k), the pillar that takes over the following year.
        ' Rules test luckStartBranches beside luckBranches, so the last year under one pillar also
        ' counts for the incoming one. Every other entry stays an empty string.
        Dim luckStartStems As String() = New String(100) {}
        Dim luckStartBranches As String() = New String(100) {}
        ' Stem and branch, one character each, of the pillar that governs each age: the natal
        ' month pillar up to startAge, then one LuckPillars entry per ten-year band.
        Dim luckStems As String() = New String(100) {}
        Dim luckBranches As String() = New String(100) {}
        ' Year stem and branch for each age, stepped forward from the birth-year pillar by the age
        ' and wrapped around the ten stems and the twelve branches.
        Dim yearStems As String() = New String(100) {}
        Dim yearBranches As String() = New String(100) {}
        ' Ten-god codes from GetTenGodRelation with the day stem PillarNames(5) as the first
        ' argument. The rules below compare them with single-character codes such as 比, 劫, 财, 才,
        ' 官, 杀, 印, 枭, 伤 and 食. A branch is rated only through its first hidden stem,
        ' HiddenStems(index, 1).
        Dim luckStemGods As String() = New String(100) {}
        Dim luckBranchGods As String() = New String(100) {}
        Dim yearStemGods As String() = New String(100) {}
        Dim yearBranchGods As String() = New String(100) {}
        Dim startAge As Short
        ' startAge is the age after which LuckPillars(0) takes over. It is YearsToLuckStart, plus one
        ' when the luck-change month and day fall before LunarBirthMonth and LunarBirthDay. Example: YearsToLuckStart 3
        ' with LuckChangeMonth 2 and LunarBirthMonth 5 gives 4. YearsToLuckStart 3 with LuckChangeMonth equal to
        ' LunarBirthMonth, LuckChangeDay 20 and LunarBirthDay 10 stays 3.
        If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or (BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay) Then
            startAge = BaziChart.YearsToLuckStart + 1S
        Else
            startAge = BaziChart.YearsToLuckStart
        End If
        ' Sets the boundary arrays to empty strings over the full 0..100 range. Rules compare
        ' these entries with = and pass them to LifeStageCalculator and StarRules helpers, so
        ' every year that is not a pillar boundary hands those helpers an empty string.
        Dim index As Short = 0S
        Do
            luckStartStems(index) = ""
            luckStartBranches(index) = ""
            index += 1S
        Loop While index <= 100S
        ' Clears the once-only markers for slots 1 to 100 before the rule pass. Slot 0 keeps the
        ' Boolean default of False and is never used below.
        index = 1S
        Do
            noted(index) = False
            index += 1S
        Loop While index <= 100S
        ' Tabulates ages 0 through 79 + startAge, although the rule pass reads only ages 0 to 79.
        ' The highest index written is 79 + startAge, and every array here is declared with bounds
        ' 0..100. This pass therefore needs startAge of 21 or less for every write to land inside
        ' the arrays.
        Dim age As Short = 0S
        While age <> 80 + startAge
            ' Up to and including startAge, the natal month pillar stands in for a luck pillar:
            ' PillarNames(3) as the stem and PillarNames(4) as the branch. Example: with startAge
            ' 4, ages 0 to 4 all use the month pillar.
            If Not age > startAge Then
                luckStems(age) = BaziChart.PillarNames(3)
                luckBranches(age) = BaziChart.PillarNames(4)
            End If
            ' Each band from startAge + 10k + 1 through startAge + 10k + 10 takes LuckPillars(k).
            ' Mid with position 1 gives its stem and position 2 gives its branch. Example:
            ' startAge 4 gives ages 5 to 14 from LuckPillars(0), 15 to 24 from LuckPillars(1), and
            ' 75 to 84 from LuckPillars(7). The bands and the month-pillar case do not overlap and
            ' cover every tabulated age, so exactly one of these Ifs writes each entry.
            If age > startAge And age <= startAge + 10 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(0), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If age > startAge + 10 And age <= startAge + 20 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(1), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If age > startAge + 20 And age <= startAge + 30 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(2), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If age > startAge + 30 And age <= startAge + 40 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(3), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If age > startAge + 40 And age <= startAge + 50 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(4), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If age > startAge + 50 And age <= startAge + 60 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(5), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If age > startAge + 60 And age <= startAge + 70 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(6), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If age > startAge + 70 And age <= startAge + 80 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(7), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' Boundary markers. At age startAge + 10k the pillar LuckPillars(k), which begins the
            ' next year, is recorded. Example with startAge 4: age 4 has the month branch in
            ' luckBranches and LuckPillars(0)'s branch in luckStartBranches. Age 14 has
            ' LuckPillars(0) in luckBranches and LuckPillars(1) in luckStartBranches.
            If age = startAge Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(0), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If age = startAge + 10 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(1), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If age = startAge + 20 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(2), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If age = startAge + 30 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(3), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If age = startAge + 40 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(4), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If age = startAge + 50 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(5), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If age = startAge + 60 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(6), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If age = startAge + 70 Then
                luckStartStems(age) = Mid(BaziChart.LuckPillars(7), 1, 1)
                luckStartBranches(age) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' The year stem index is the birth-year stem index plus the age, wrapped into 1..10.
            ' Sums from 1 to 10 are kept as they are, larger sums are reduced Mod 10, and a result
            ' of 0 becomes 10. Example: index 7 at age 15 gives 22, then 2. Index 7 at age 13
            ' gives 20, then 0, then 10. Index 7 at age 3 gives 10, which is kept. For any
            ' non-negative sum the result lies in 1..10, which is the range HeavenlyStems is read
            ' with.
            Dim stemIndex As Short = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + age
            If stemIndex > 10S Then
                stemIndex = CShort(stemIndex Mod 10S)
            End If
            If stemIndex = 0S Then
                stemIndex = 10S
            End If
            ' Same wrap for branches, into 1..12. Example: branch index 11 at age 13 gives 24,
            ' then Mod 12 gives 0, then 12. Index 11 at age 1 gives 12, which is kept. Index 3 at
            ' age 14 gives 17, then 5.
            Dim branchIndex As Short = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + age
            If branchIndex > 12S Then
                branchIndex = CShort(branchIndex Mod 12S)
            End If
            If branchIndex = 0S Then
                branchIndex = 12S
            End If
            ' EarthlyBranches and HeavenlyStems are read at the 1-based positions produced by the
            ' wraps above. The stem and branch therefore advance together by one position for each
            ' year of age.
            yearBranches(age) = BaziChart.EarthlyBranches(branchIndex)
            yearStems(age) = BaziChart.HeavenlyStems(stemIndex)
            ' The luck stem and year stem are rated directly against the day stem. The branches
            ' are first converted to their first hidden stem through GetBranchIndex and
            ' HiddenStems column 1, so a branch's code reflects that one stem only.
            luckStemGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), luckStems(age))
            luckBranchGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(luckBranches(age)), 1))
            yearStemGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), yearStems(age))
            yearBranchGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1))
            age += 1S
        End While
        ' Rule pass over ages 0 to 79. Each If is independent, several can fire for one age, and
        ' each appends one indented line ending in vbCrLf, so the order of the Ifs sets the line
        ' order within a year. VB And and Or do not short-circuit, so every helper call in a
        ' condition runs each year, including calls given empty luckStartBranches entries. And
        ' binds tighter than Or, which sets how the long conditions group.
        age = 0S
        Do
            ' For Gender2 = 女 at ages 27 to 64, with SpareFlag13 or SpareFlag14 set.
            ' StemTenGodFlags rows 0, 1 and 2 line up with PillarNames(1), (3) and (7), so the day
            ' stem is skipped. For at least one row flagged at column 1 or 2, both the luck stem
            ' and the year stem must control that natal stem according to IsStemControlling.
            If (FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14) And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(1)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(1)) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(3)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(7)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(7))) And BaziChart.Gender2 = "女" And age > 26 And age < 65 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命官杀为喜用，若被大运、流年克，婚姻也会发生很大危机。" & vbCrLf
            End If
            ' Same gate, rows and ages as the rule above, but the test is on combination.
            ' GetStemCombinationElement of the luck stem with the natal stem, and of the year stem
            ' with the natal stem, must both give one element, and that element's SpareFlag must
            ' be clear. Throughout this method the element-to-flag pairing is 土 with 27, 火 with
            ' 26, 金 with 23, 水 with 25 and 木 with 24.
            If (FourPillarsChart.SpareFlag13 Or FourPillarsChart.SpareFlag14) And ((FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "木" And Not FourPillarsChart.SpareFlag24) Or (FourPillarsChart.StemTenGodFlags(1, 1) Or FourPillarsChart.StemTenGodFlags(1, 2)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "木" And Not FourPillarsChart.SpareFlag24) Or (FourPillarsChart.StemTenGodFlags(2, 1) Or FourPillarsChart.StemTenGodFlags(2, 2)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "木" And Not FourPillarsChart.SpareFlag24)) And BaziChart.Gender2 = "女" And age > 26 And age < 65 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命官杀为喜用，若被大运、流年合化为忌神，婚姻也会发生很大危机。" & vbCrLf
            End If
            ' For Gender2 = 男 at ages 21 to 32. A natal stem flagged at column 5 or 6 of
            ' StemTenGodFlags must form a stem combination with the year stem according to
            ' IsStemCombination. Rows 0 to 2 pair with PillarNames(1), (3) and (7), as in the
            ' rules above.
            If ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), yearStems(age)) Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), yearStems(age)) Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), yearStems(age))) And BaziChart.Gender2 = "男" And age > 20 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合财，此年有交女友信息或结婚信息。已婚者与妻子关系较好。" & vbCrLf
            End If
            ' Branch form of the previous rule. BranchTenGodFlags rows 0 to 3 pair with the
            ' branches PillarNames(2), (4), (6) and (8), tested by IsBranchSixCombination. Its age
            ' floor is one lower, so it covers ages 20 to 32. When both this rule and the stem
            ' rule hold in one year, the same sentence is appended twice.
            If ((FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), yearBranches(age)) Or (FourPillarsChart.BranchTenGodFlags(1, 5) Or FourPillarsChart.BranchTenGodFlags(1, 6)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), yearBranches(age)) Or (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), yearBranches(age)) Or (FourPillarsChart.BranchTenGodFlags(3, 5) Or FourPillarsChart.BranchTenGodFlags(3, 6)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), yearBranches(age))) And BaziChart.Gender2 = "男" And age > 19 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合财，此年有交女友信息或结婚信息。已婚者与妻子关系较好。" & vbCrLf
            End If
            ' Year-branch clash rule. It applies only when PillarNames(2) differs from the month,
            ' day and hour branches. The year branch must also equal the current luck branch or
            ' the incoming one, so the clash comes from luck and year together. There is no age
            ' window.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) And (yearBranches(age) = luckBranches(age) Or yearBranches(age) = luckStartBranches(age)) And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(2)) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年支冲克年支，此年不利长辈或年支所临六亲。" & vbCrLf
            End If
            ' Month-branch counterpart of the rule above. Its distinctness test compares
            ' PillarNames(4) with the day and hour branches, and compares PillarNames(2) with the
            ' month branch.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(8) And (yearBranches(age) = luckBranches(age) Or yearBranches(age) = luckStartBranches(age)) And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(4)) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年支冲克月支，此年不利长辈或兄弟姐妹或月支所临六亲。" & vbCrLf
            End If
            ' Day-branch counterpart, limited to ages above 22. The same luck-equals-year
            ' requirement applies. The rule near the end of the pass that appends a similar
            ' day-branch note requires the opposite, so the two cannot both fire in one year.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(6) <> BaziChart.PillarNames(8) And (yearBranches(age) = luckBranches(age) Or yearBranches(age) = luckStartBranches(age)) And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) And age > 22 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年支冲克日支，此年不利配偶或日支所临六亲。" & vbCrLf
            End If
            ' Hour-branch counterpart, limited to ages above 28. The later hour-branch clash rule
            ' has no luck-branch exclusion, so both notes can appear in the same year.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(6) <> BaziChart.PillarNames(8) And (yearBranches(age) = luckBranches(age) Or yearBranches(age) = luckStartBranches(age)) And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(8)) And age > 28 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年支冲克时支，此年不利子女或时支所临六亲。" & vbCrLf
            End If
            ' Three marriage-year rules gated on SpareFlag17 or SpareFlag18. This one needs
            ' Gender2 = 男, day stem 丙 or 丁, year branch 巳 and TwelveStageCounts(2) of at least 1,
            ' at ages 20 to 33. The next rule uses 戊 or 己 with branch 辰 and TwelveStageCounts(9).
            ' The one after that is for 女, with 戊 or 己, branch 未 and TwelveStageCounts(12), at
            ' ages 20 to 29.
            If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And BaziChart.Gender2 = "男" And (BaziChart.PillarNames(5) = "丙" Or BaziChart.PillarNames(5) = "丁") And yearBranches(age) = "巳" And FourPillarsChart.TwelveStageCounts(2) >= 1 And age >= 20 And age < 34 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇禄刃帮身，又与八字拱财，此年可结婚。" & vbCrLf
            End If
            If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And BaziChart.Gender2 = "男" And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And yearBranches(age) = "辰" And FourPillarsChart.TwelveStageCounts(9) >= 1 And age >= 20 And age < 34 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇比劫帮身，又与八字拱财，此年可结婚。" & vbCrLf
            End If
            If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And BaziChart.Gender2 = "女" And (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And yearBranches(age) = "未" And FourPillarsChart.TwelveStageCounts(12) >= 1 And age >= 20 And age < 30 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇比劫帮身，又与八字拱官星，此年可结婚。" & vbCrLf
            End If
            ' Ages 17 to 43. The year branch must clash or six-combine with the day branch, or
            ' form a three-harmony or directional triad with the day branch and one other natal
            ' branch. In each triad case the year branch must also differ from the two natal
            ' branches outside that trio. Clash and six-combination have no such exclusion.
            If (LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsBranchSixCombination(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.IsThreeHarmony(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And yearBranches(age) <> BaziChart.PillarNames(8) And yearBranches(age) <> BaziChart.PillarNames(4) Or LifeStageCalculator.IsThreeHarmony(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(4)) And yearBranches(age) <> BaziChart.PillarNames(8) And yearBranches(age) <> BaziChart.PillarNames(2) Or LifeStageCalculator.IsThreeHarmony(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And yearBranches(age) <> BaziChart.PillarNames(2) And yearBranches(age) <> BaziChart.PillarNames(4) Or LifeStageCalculator.IsDirectionalTriad(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And yearBranches(age) <> BaziChart.PillarNames(8) And yearBranches(age) <> BaziChart.PillarNames(4) Or LifeStageCalculator.IsDirectionalTriad(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(4)) And yearBranches(age) <> BaziChart.PillarNames(8) And yearBranches(age) <> BaziChart.PillarNames(2) Or LifeStageCalculator.IsDirectionalTriad(yearBranches(age), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And yearBranches(age) <> BaziChart.PillarNames(2) And yearBranches(age) <> BaziChart.PillarNames(4)) And age > 16 And age < 44 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　凡流年与日支成三合、六合、六冲或三会时，就容易碰到恋爱，尤其是对冲之年，更是魅力十足。如男命日主合财，女命日主合官杀流年，未婚者可顺利成婚。" & vbCrLf
            End If
            ' The day branch's element, from GetBranchElement, selects one SpareFlag through the
            ' element pairing noted above. With that flag set and the year branch clashing with
            ' the day branch, the note is added at ages 26 to 59.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "土" And FourPillarsChart.SpareFlag27 And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "金" And FourPillarsChart.SpareFlag23 And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "水" And FourPillarsChart.SpareFlag25 And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "木" And FourPillarsChart.SpareFlag24 And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "火" And FourPillarsChart.SpareFlag26 And LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6))) And age > 25 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　日支为喜用，遭冲较严重，夫妻之间易产生较大矛盾或身体不好，严重者有离婚可能。" & vbCrLf
            End If
            ' PillarIndex at or below -20 with Gender2 = 女. The year branch must be 子, 卯, 午 or 酉.
            ' Ages 16 to 39.
            If BaZiPatternDeterminer.PillarIndex <= -20 And (yearBranches(age) = "子" Or yearBranches(age) = "卯" Or yearBranches(age) = "午" Or yearBranches(age) = "酉") And BaziChart.Gender2 = "女" And age > 15 And age < 40 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命身弱，走桃花运易在子午卯酉年。" & vbCrLf
            End If
            ' Four rules for Gender2 = 女 at ages 20 to 32. Column 2 of StemTenGodFlags or
            ' BranchTenGodFlags pairs with the text that cites 杀, and column 1 pairs with the text
            ' that cites 官. The stem rules use IsStemCombination against the year stem, and the
            ' branch rules use IsBranchSixCombination against the year branch.
            If (FourPillarsChart.StemTenGodFlags(0, 2) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), yearStems(age)) Or FourPillarsChart.StemTenGodFlags(1, 2) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), yearStems(age)) Or FourPillarsChart.StemTenGodFlags(2, 2) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), yearStems(age))) And BaziChart.Gender2 = "女" And age > 19 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合杀，此年有交男友信息或结婚信息。已婚者与丈夫关系较好。" & vbCrLf
            End If
            If (FourPillarsChart.StemTenGodFlags(0, 1) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), yearStems(age)) Or FourPillarsChart.StemTenGodFlags(1, 1) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), yearStems(age)) Or FourPillarsChart.StemTenGodFlags(2, 1) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), yearStems(age))) And BaziChart.Gender2 = "女" And age > 19 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合官，此年有交男友信息或结婚信息。已婚者与丈夫关系较好。" & vbCrLf
            End If
            If (FourPillarsChart.BranchTenGodFlags(0, 2) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(1, 2) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(2, 2) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(3, 2) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), yearBranches(age))) And BaziChart.Gender2 = "女" And age > 19 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合杀，此年有交男友信息或结婚信息。已婚者与丈夫关系较好。" & vbCrLf
            End If
            ' Branch form with column 1. Because the branch rules cover four rows and the stem
            ' rules three, one year can produce both a stem line and a branch line with the same
            ' wording.
            If (FourPillarsChart.BranchTenGodFlags(0, 1) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(1, 1) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(2, 1) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), yearBranches(age)) Or FourPillarsChart.BranchTenGodFlags(3, 1) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), yearBranches(age))) And BaziChart.Gender2 = "女" And age > 19 And age < 33 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年合官，此年有交男友信息或结婚信息。已婚者与丈夫关系较好。" & vbCrLf
            End If
            ' Six rules share one base test: ElementTally25 + ElementTally28 of at least 3,
            ' ElementTally49 or ElementTally47 above 8, and PillarIndex of at least 20. They split
            ' on the luck-stem and year-stem codes 比 and 劫. Here the luck stem is 比 and the year
            ' stem is 劫. The bands are ages 1 to 29 for anyone, 30 to 49 for 女, 31 to 49 for 男,
            ' and 51 up for 男. A 男 chart at exactly 30 or 50 gets no line, and a 女 chart gets none
            ' from 50 on.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) = "比" And yearStemGods(age) = "劫" Then
                If age < 30 And age > 0 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、劫财流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "女" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、劫财流年，对父亲不利，防父亲有病灾，还需防破财之事。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、劫财流年，此年不利父亲，也不利妻子，还需防破财之事。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、劫财流年，此年不利妻子，还需防破财之事。" & vbCrLf
                End If
            End If
            ' Luck stem 劫 with year stem 比. The first inner test covers ages 1 to 29 for anyone,
            ' or 30 to 49 for 女. 男 charts get a second text at 31 to 49 and a third at 51 to 69,
            ' so ages 30, 50 and 70 up get no line for 男.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) = "劫" And yearStemGods(age) = "比" Then
                If age < 30 And age > 0 Or BaziChart.Gender2 = "女" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、比肩流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、比肩流年，此年不利父亲，也不利妻子。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 50 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、比肩流年，此年不利妻子。" & vbCrLf
                End If
            End If
            ' Both stems 劫. Ages 1 to 29 for anyone, 30 to 49 by gender, and 51 to 69 for 男. Here
            ' the 男 band starts at 30 inclusive, unlike the two rules above, while age 50 still
            ' gets no line.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) = "劫" And yearStemGods(age) = "劫" Then
                If age < 30 And age > 0 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、劫财流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "女" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、劫财流年，对父亲不利，防父亲有病灾，还需防破财之事。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、劫财流年，此年不利父亲，也不利妻子，还需防破财之事。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 50 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财大运、劫财流年，此年不利妻子，还需防破财之事。" & vbCrLf
                End If
            End If
            ' The luck stem is neither 比 nor 劫 and the year stem is 比. Ages 1 to 29 for anyone or
            ' 30 to 49 for 女, then 30 to 49 and 50 to 69 for 男. These 男 bands meet without a gap.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) <> "比" And luckStemGods(age) <> "劫" And yearStemGods(age) = "比" Then
                If age < 30 And age > 0 Or BaziChart.Gender2 = "女" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩流年，对父亲不利，此年也不利妻子。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age >= 50 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩流年，此年不利妻子。" & vbCrLf
                End If
            End If
            ' The luck stem is neither 比 nor 劫 and the year stem is 劫. The first band ends
            ' earlier, at 21. Ages 22 to 49 are split by gender, and 男 continues from 50 to 69.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) <> "比" And luckStemGods(age) <> "劫" And yearStemGods(age) = "劫" Then
                If age < 22 And age > 0 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "女" And age >= 22 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财流年，对父亲不利，防父亲有病灾，防破财之事，在感情方面，有波折的事情发生。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age >= 22 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财流年，对父亲不利，此年也不利妻子，防破财之事，在感情方面，有波折的事情发生。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age >= 50 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇劫财流年，此年不利妻子，防破财之事。" & vbCrLf
                End If
            End If
            ' Both stems 比. Ages 1 to 29 for anyone or 30 to 49 for 女, then 31 to 49 and 51 up for
            ' 男. As in the first rule of this group, a 男 chart at 30 or 50 gets nothing.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (StemBranchRules.ElementTally49 > 8 Or StemBranchRules.ElementTally47 > 8) And BaZiPatternDeterminer.PillarIndex >= 20 And luckStemGods(age) = "比" And yearStemGods(age) = "比" Then
                If age < 30 And age > 0 Or BaziChart.Gender2 = "女" And age >= 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、比肩流年，对父亲不利，防父亲有病灾。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 30 And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、比肩流年，此年不利父亲，也不利妻子。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　命旺比劫旺，遇比肩大运、比肩流年，此年不利妻子。" & vbCrLf
                End If
            End If
            ' The hour branch must be 金, 木, 水 or 火 by GetBranchElement, with its SpareFlag set; 土
            ' is not tested here. It must clash with the year branch, and the year branch must
            ' also clash with the luck branch or the incoming luck branch. Ages 3 to 79.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "金" And FourPillarsChart.SpareFlag23 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "木" And FourPillarsChart.SpareFlag24 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "水" And FourPillarsChart.SpareFlag25 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(8)) = "火" And FourPillarsChart.SpareFlag26 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age))) And (LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsBranchClash(luckStartBranches(age), yearBranches(age))) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　时支为喜神，遇流年相冲，则此年不顺难免，或不利时支所临之六亲。" & vbCrLf
            End If
            ' Nothing in this condition depends on age, so the note appears under age 0 or not at
            ' all. It needs ElementTotals(2) of at least 4 and a month branch of 亥 or 子. Setting
            ' noted(11) then blocks every later age.
            If FourPillarsChart.ElementTotals(2) >= 4 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And Not noted(11) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱中水多，行大运前以防身体不佳，尤防水厄。" & vbCrLf
                noted(11) = True
            End If
            ' Gated on HasHeavenNet or HasEarthNet. The year branch is tested against both the
            ' year branch and the day branch with IsHeavenNet and IsEarthNet. Ages 21 to 59.
            If (StarRules.HasHeavenNet Or StarRules.HasEarthNet) And (StarRules.IsHeavenNet(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsHeavenNet(BaziChart.PillarNames(6), yearBranches(age)) Or StarRules.IsEarthNet(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsEarthNet(BaziChart.PillarNames(6), yearBranches(age))) And age > 20 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱有罗网，流年再遇罗网，以防身体健康状况不佳或者意外伤害，此年也要注意遵纪守法和按规矩办事，不可越雷池一步。" & vbCrLf
            End If
            ' PillarIndex at or below -15, and PillarGanZhi(3) is one of four listed pillars whose
            ' branch the year branch repeats: 丙戌 with 戌, 乙未 with 未, 壬辰 with 辰, 辛丑 with 丑. Ages 2
            ' up.
            If BaZiPatternDeterminer.PillarIndex <= -15 And (FourPillarsChart.PillarGanZhi(3) = "丙戌" And yearBranches(age) = "戌" Or FourPillarsChart.PillarGanZhi(3) = "乙未" And yearBranches(age) = "未" Or FourPillarsChart.PillarGanZhi(3) = "壬辰" And yearBranches(age) = "辰" Or FourPillarsChart.PillarGanZhi(3) = "辛丑" And yearBranches(age) = "丑") And age > 1 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身弱坐墓库，逢墓库之年，防灾厄。" & vbCrLf
            End If
            ' SpareFlag17 or SpareFlag18 set, and the year branch is a prosperity branch of the
            ' day stem according to IsProsperityBranch. Ages 25 to 53. The inner test chooses one
            ' of two texts.
            If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), yearBranches(age)) And age > 24 And age < 54 Then
                ' IsTravelHorse is compared with 0 here. A zero for both the year and day
                ' branches selects the wording without the horse-star clause.
                If StarRules.IsTravelHorse(BaziChart.PillarNames(2), yearBranches(age)) = 0 And StarRules.IsTravelHorse(BaziChart.PillarNames(6), yearBranches(age)) = 0 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　八字喜比劫，遇流年禄地，此年顺利。" & vbCrLf
                Else
                    QuinaryValues(age) = QuinaryValues(age) & "　　八字喜比劫，遇流年禄地，此年顺利，流年临马星，有奋进之象。" & vbCrLf
                End If
            End If
            ' Needs both SpareFlag17 and SpareFlag18 clear, which is the opposite of the gate used
            ' just above. ElementTally25 + ElementTally28 must be at least 3 and the year stem
            ' code must be 劫. Ages 21 to 63.
            If Not FourPillarsChart.SpareFlag17 And Not FourPillarsChart.SpareFlag18 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And yearStemGods(age) = "劫" And age > 20 And age < 64 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　八字忌比劫，遇劫财流年，此年花消大，或借钱他人，或购置大件物品。否则有意外损财之事。" & vbCrLf
            End If
            ' Same four PillarGanZhi(3) pillars as the rule further up, but each is paired with a
            ' different year branch: 丙戌 with 辰, 乙未 with 丑, 壬辰 with 戌, 辛丑 with 未. Ages 2 up.
            If BaZiPatternDeterminer.PillarIndex <= -15 And (FourPillarsChart.PillarGanZhi(3) = "丙戌" And yearBranches(age) = "辰" Or FourPillarsChart.PillarGanZhi(3) = "乙未" And yearBranches(age) = "丑" Or FourPillarsChart.PillarGanZhi(3) = "壬辰" And yearBranches(age) = "戌" Or FourPillarsChart.PillarGanZhi(3) = "辛丑" And yearBranches(age) = "未") And age > 1 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身弱坐墓库，逢冲墓库之年，防灾厄。" & vbCrLf
            End If
            ' PillarIndex of at least 15, ElementTally25 + ElementTally28 of at least 2,
            ' ElementTally47 or ElementTally49 above 8, and TenGodStrengthFlags(6, 0) clear. The
            ' year stem code must be 比 or 劫. Ages 2 up.
            If BaZiPatternDeterminer.PillarIndex >= 15 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 2 And (StemBranchRules.ElementTally47 > 8 Or StemBranchRules.ElementTally49 > 8) And Not FourPillarsChart.TenGodStrengthFlags(6, 0) And (yearStemGods(age) = "比" Or yearStemGods(age) = "劫") And age > 1 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身旺比劫旺，偏财弱，遇比劫年，此年不利父亲。" & vbCrLf
            End If
            ' Throttled by noted(12). The luck part passes when the luck stem is 财 or 才 and the
            ' luck branch's element does not overcome the luck stem's element, or when the luck
            ' branch code is itself 财 or 才. Example with startAge 4: if the rule first fires at
            ' 22, later lines can appear only at 25, 35, 45 and 55, where age - startAge - 1 is a
            ' multiple of 10, within ages 21 to 59.
            If BaZiPatternDeterminer.PillarIndex >= 10 And FourPillarsChart.BranchTenGodFlags(2, 1) And ((luckStemGods(age) = "财" Or luckStemGods(age) = "才") And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(luckBranches(age)), LifeStageCalculator.GetStemElement(luckStems(age))) Or luckBranchGods(age) = "财" Or luckBranchGods(age) = "才") And age > 20 And age < 60 And (Not noted(12) Or noted(12) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　日坐官星，主聪颖能干，具谋事应变力，身旺遇财运大发，也主配偶多贵。" & vbCrLf
                noted(12) = True
            End If
            ' Same luck part and throttle as the rule above, using noted(13). It needs PillarIndex
            ' at or below -20, TenGodInStems(7) or TenGodInStems(8), and ElementTally44 and
            ' ElementTally41 both at most 8.
            If BaZiPatternDeterminer.PillarIndex <= -20 And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And StemBranchRules.ElementTally44 <= 8 And StemBranchRules.ElementTally41 <= 8 And ((luckStemGods(age) = "财" Or luckStemGods(age) = "才") And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(luckBranches(age)), LifeStageCalculator.GetStemElement(luckStems(age))) Or luckBranchGods(age) = "财" Or luckBranchGods(age) = "才") And age > 20 And age < 60 And (Not noted(13) Or noted(13) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身弱印弱，行财运官职不稳。" & vbCrLf
                noted(13) = True
            End If
            ' For each natal branch that IsGeneralStar marks against the day branch or the year
            ' branch, the year branch must complete a three-harmony with that branch and one of:
            ' the luck branch, the incoming luck branch or another natal branch. The year branch
            ' is tested only against the day branch, and the day branch only against the year
            ' branch. Month and hour are tested against both. Ages 24 to 51.
            If (StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), luckStartBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(2), BaziChart.PillarNames(8), yearBranches(age))) Or (StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), luckStartBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), BaziChart.PillarNames(2), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(4), BaziChart.PillarNames(8), yearBranches(age))) Or StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(6), luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(6), luckStartBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(6), BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(6), BaziChart.PillarNames(2), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(6), BaziChart.PillarNames(8), yearBranches(age))) Or (StarRules.IsGeneralStar(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(8), luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(8), luckStartBranches(age), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(8), BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(8), BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.IsThreeHarmony(BaziChart.PillarNames(8), BaziChart.PillarNames(2), yearBranches(age)))) And age > 23 And age < 52 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　三合将星局，此年工作顺利，甚至还有进职之喜。" & vbCrLf
            End If
            ' Both SpareFlag17 and SpareFlag18 clear, with ElementTally25 + ElementTally28 of at
            ' least 3. IsSameElementPair must hold for the day stem with one natal branch, the
            ' year branch, and either the luck branch or the incoming luck branch. Ages 24 to 63.
            If Not FourPillarsChart.SpareFlag17 And Not FourPillarsChart.SpareFlag18 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And (FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), yearBranches(age), luckBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), yearBranches(age), luckStartBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), yearBranches(age), luckBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), yearBranches(age), luckStartBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(6), yearBranches(age), luckBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(6), yearBranches(age), luckStartBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(8), yearBranches(age), luckBranches(age)) Or FourPillarsChart.IsSameElementPair(BaziChart.PillarNames(5), BaziChart.PillarNames(8), yearBranches(age), luckStartBranches(age))) And age > 23 And age < 64 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　三合比劫局，命局忌比劫，此年花消大。在经济上，务必当心，不要做担保！" & vbCrLf
            End If
            ' ElementTotals(3) and ElementTotals(4) must both be nonzero and add up to exactly 8,
            ' and TwelveStageCounts(2) + TwelveStageCounts(5) must be 0. The luck pillar and the
            ' year pillar must each bring 水, through branch element, stem element, or a branch of
            ' 丑 or 辰. Ages 21 to 39.
            If FourPillarsChart.ElementTotals(3) >= 1 And FourPillarsChart.ElementTotals(4) >= 1 And FourPillarsChart.ElementTotals(3) + FourPillarsChart.ElementTotals(4) = 8 And FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) = 0 And (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "水" Or luckBranches(age) = "丑" Or luckBranches(age) = "辰" Or LifeStageCalculator.GetStemElement(luckStems(age)) = "水") And (LifeStageCalculator.GetBranchElement(yearBranches(age)) = "水" Or yearBranches(age) = "丑" Or yearBranches(age) = "辰" Or LifeStageCalculator.GetStemElement(yearStems(age)) = "水") And age > 20 And age < 40 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　四柱全火土，而无滴水，大运与流年有水有子女。" & vbCrLf
            End If
            ' Gender2 = 男, PillarIndex of at least 10, and day-branch flags BranchTenGodFlags(2,
            ' 9) or (2, 10). The luck part passes on a 比 or 劫 stem not overcome by its own
            ' branch's element, or on a 比 or 劫 branch code. Throttled by noted(14), at ages 21 to
            ' 59.
            If BaZiPatternDeterminer.PillarIndex >= 10 And BaziChart.Gender2 = "男" And (FourPillarsChart.BranchTenGodFlags(2, 9) Or FourPillarsChart.BranchTenGodFlags(2, 10)) And ((luckStemGods(age) = "比" Or luckStemGods(age) = "劫") And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(luckBranches(age)), LifeStageCalculator.GetStemElement(luckStems(age))) Or luckBranchGods(age) = "比" Or luckBranchGods(age) = "劫") And age > 20 And age < 60 And (Not noted(14) Or noted(14) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　男命身强，日支又坐比劫，离婚机率大，若再走比劫运，则对婚姻极为不利。" & vbCrLf
                noted(14) = True
            End If
            ' 男 mirror of the 官杀 rules near the top of the pass. It is gated on SpareFlag21 or
            ' SpareFlag22 and uses StemTenGodFlags columns 5 and 6 on rows 0 to 2. Both the luck
            ' stem and the year stem must control the flagged natal stem. Ages 27 to 64.
            If (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(1)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(1)) Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(3)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(3)) Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And LifeStageCalculator.IsStemControlling(luckStems(age), BaziChart.PillarNames(7)) And LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.PillarNames(7))) And BaziChart.Gender2 = "男" And age > 26 And age < 65 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　男命财星为喜用，若被大运、流年克，婚姻也会发生很大危机。" & vbCrLf
            End If
            ' Combination form of the rule above, with the same element-to-SpareFlag pairing. The
            ' luck stem and the year stem must each combine with the flagged natal stem into one
            ' element whose flag is clear.
            If (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And ((FourPillarsChart.StemTenGodFlags(0, 5) Or FourPillarsChart.StemTenGodFlags(0, 6)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(1)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(1)) = "木" And Not FourPillarsChart.SpareFlag24) Or (FourPillarsChart.StemTenGodFlags(1, 5) Or FourPillarsChart.StemTenGodFlags(1, 6)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(3)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(3)) = "木" And Not FourPillarsChart.SpareFlag24) Or (FourPillarsChart.StemTenGodFlags(2, 5) Or FourPillarsChart.StemTenGodFlags(2, 6)) And (LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "土" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "土" And Not FourPillarsChart.SpareFlag27 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "火" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "火" And Not FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "金" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "金" And Not FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "水" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "水" And Not FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemCombinationElement(luckStems(age), BaziChart.PillarNames(7)) = "木" And LifeStageCalculator.GetStemCombinationElement(yearStems(age), BaziChart.PillarNames(7)) = "木" And Not FourPillarsChart.SpareFlag24)) And BaziChart.Gender2 = "男" And age > 26 And age < 65 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　男命财星为喜用，若被大运、流年合化为忌神，婚姻也会发生很大危机。" & vbCrLf
            End If
            ' ElementTally23 + ElementTally22 must be 0, with Gender2 = 女, at ages 23 to 47. This
            ' rule takes year 杀 with luck 官, and the next takes the reverse. The two append the
            ' same sentence, but they need opposite codes, so only one can fire in a year.
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And yearStemGods(age) = "杀" And BaziChart.Gender2 = "女" And luckStemGods(age) = "官" And age > 22 And age < 48 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女性大运与流年出现官杀混杂，此年易有外遇或感情困扰，要注意婚姻稳定性。" & vbCrLf
            End If
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 And yearStemGods(age) = "官" And BaziChart.Gender2 = "女" And luckStemGods(age) = "杀" And age > 22 And age < 48 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女性大运与流年出现官杀混杂，此年易有外遇或感情困扰，要注意婚姻稳定性。" & vbCrLf
            End If
            ' TwelveStageCounts(9) exactly 1, SpareFlag23 set, and both the luck branch and the
            ' year branch equal to 巳. The day stem then chooses the text. A day stem outside 癸, 丙,
            ' 丁, 戊 and 己 gets nothing here, and 丁 gets a line only for 男.
            If FourPillarsChart.TwelveStageCounts(9) = 1 And FourPillarsChart.SpareFlag23 And yearBranches(age) = luckBranches(age) And luckBranches(age) = "巳" Then
                If BaziChart.PillarNames(5) = "癸" And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　大运流年两巳刑一申，刑入正印，此年不利母亲。" & vbCrLf
                End If
                If BaziChart.PillarNames(5) = "丙" And age < 50 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　大运流年两巳刑一申，刑入偏财，此年不利父亲。" & vbCrLf
                End If
                If BaziChart.PillarNames(5) = "丁" And BaziChart.Gender2 = "男" And age > 26 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　大运流年两巳刑一申，刑入正财，此年不利妻子。" & vbCrLf
                End If
                If (BaziChart.PillarNames(5) = "戊" Or BaziChart.PillarNames(5) = "己") And age > 26 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　大运流年两巳刑一申，刑入食伤，此年不利子女。" & vbCrLf
                End If
            End If
            ' The year branch must be a peach-blossom branch for the year branch or the day
            ' branch. Either the luck branch equals the year branch and is peach-blossom, or the
            ' incoming luck branch does. The element of the luck branch or the incoming branch
            ' must then have its SpareFlag set. Ages 16 to 39.
            If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), yearBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), yearBranches(age))) And ((StarRules.IsPeachBlossom(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), luckBranches(age))) And luckBranches(age) = yearBranches(age) Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), luckStartBranches(age))) And luckStartBranches(age) = yearBranches(age)) And ((LifeStageCalculator.GetBranchElement(luckBranches(age)) = "土" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "土") And FourPillarsChart.SpareFlag27 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "金" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "金") And FourPillarsChart.SpareFlag23 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "水" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "水") And FourPillarsChart.SpareFlag25 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "木" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "木") And FourPillarsChart.SpareFlag24 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "火" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "火") And FourPillarsChart.SpareFlag26) And age > 15 And age < 40 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年遇桃花，又是喜神，则应酬多，桃花运机遇多。" & vbCrLf
            End If
            ' Uses the flags cleared rather than set, and also needs luck branch code 杀. In the
            ' incoming-branch alternative the equality test is joined by Or. That alternative
            ' therefore passes either when the incoming branch is peach-blossom, or when the luck
            ' branch equals the year branch, with no peach-blossom test on the luck branch in the
            ' latter case.
            If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), yearBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), yearBranches(age))) And ((StarRules.IsPeachBlossom(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), luckBranches(age))) And luckBranches(age) = yearBranches(age) Or (StarRules.IsPeachBlossom(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(6), luckStartBranches(age)) Or luckBranches(age) = yearBranches(age))) And ((LifeStageCalculator.GetBranchElement(luckBranches(age)) = "土" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "土") And Not FourPillarsChart.SpareFlag27 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "金" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "金") And Not FourPillarsChart.SpareFlag23 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "水" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "水") And Not FourPillarsChart.SpareFlag25 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "木" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "木") And Not FourPillarsChart.SpareFlag24 Or (LifeStageCalculator.GetBranchElement(luckBranches(age)) = "火" Or LifeStageCalculator.GetBranchElement(luckStartBranches(age)) = "火") And Not FourPillarsChart.SpareFlag26) And luckBranchGods(age) = "杀" And age > 15 And age < 40 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年遇桃花，是忌神，又是七杀的话，容易引出桃花纠纷。" & vbCrLf
            End If
            ' These four pairs each split on one flag and its negation, so for a matching year
            ' stem exactly one text of each pair is added. SpareFlag21 or SpareFlag22 with 才 or 财
            ' applies to 男 at ages 17 to 44. SpareFlag13 with 官 and SpareFlag14 with 杀 apply to 女
            ' at ages 16 to 44.
            If (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And (yearStemGods(age) = "才" Or yearStemGods(age) = "财") And BaziChart.Gender2 = "男" And age > 16 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　男命逢财星流年，未婚者易有恋爱机会，财为喜用神，对象比较满意。" & vbCrLf
            End If
            If Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag22 And (yearStemGods(age) = "才" Or yearStemGods(age) = "财") And BaziChart.Gender2 = "男" And age > 16 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　男命逢财星流年，未婚者易有恋爱机会，财为忌神，对象不甚满意。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag13 And yearStemGods(age) = "官" And BaziChart.Gender2 = "女" And age > 15 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命逢正官流年，未婚者易有恋爱机会；正官为喜用神，较易结识温文儒雅型男士。" & vbCrLf
            End If
            If Not FourPillarsChart.SpareFlag13 And yearStemGods(age) = "官" And BaziChart.Gender2 = "女" And age > 15 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命逢正官流年，未婚者易有恋爱机会，正官为忌神，结识的男士保守甚至懦弱，优柔寡断。" & vbCrLf
            End If
            If FourPillarsChart.SpareFlag14 And yearStemGods(age) = "杀" And BaziChart.Gender2 = "女" And age > 15 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命逢七杀流年，未婚者易有恋爱机会；七杀为喜用神，结识的男士个性较强，豪气勇敢。" & vbCrLf
            End If
            If Not FourPillarsChart.SpareFlag14 And yearStemGods(age) = "杀" And BaziChart.Gender2 = "女" And age > 15 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命逢七杀流年，未婚者易有恋爱机会，七杀为忌神，结识的男士个性偏激急躁。" & vbCrLf
            End If
            ' GetPairElement of the day branch and the year branch names an element. That
            ' element's SpareFlag must be set, and the element must show either in a nonzero
            ' TenGodCounts pair or in the year stem being one of its two stems. The index pairs
            ' are 金 7/8, 木 1/2, 水 9/10, 火 3/4 and 土 5/6. Ages 18 to 44.
            If (LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "金" And FourPillarsChart.SpareFlag23 And (FourPillarsChart.TenGodCounts(7) <> 0 Or FourPillarsChart.TenGodCounts(8) <> 0 Or yearStems(age) = "庚" Or yearStems(age) = "辛") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "木" And FourPillarsChart.SpareFlag24 And (FourPillarsChart.TenGodCounts(1) <> 0 Or FourPillarsChart.TenGodCounts(2) <> 0 Or yearStems(age) = "甲" Or yearStems(age) = "乙") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "水" And FourPillarsChart.SpareFlag25 And (FourPillarsChart.TenGodCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0 Or yearStems(age) = "壬" Or yearStems(age) = "癸") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "火" And FourPillarsChart.SpareFlag26 And (FourPillarsChart.TenGodCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(4) <> 0 Or yearStems(age) = "丙" Or yearStems(age) = "丁") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "土" And FourPillarsChart.SpareFlag27 And (FourPillarsChart.TenGodCounts(5) <> 0 Or FourPillarsChart.TenGodCounts(6) <> 0 Or yearStems(age) = "戊" Or yearStems(age) = "己")) And age > 17 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年与日支合喜用神透干，未婚者易有恋爱机会，且交往顺利甜蜜，适婚者也有结婚信息。" & vbCrLf
            End If
            ' Negated-flag twin of the rule above, with the same element, count and stem tests.
            ' For any single element only one of the two can pass.
            If (LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "金" And Not FourPillarsChart.SpareFlag23 And (FourPillarsChart.TenGodCounts(7) <> 0 Or FourPillarsChart.TenGodCounts(8) <> 0 Or yearStems(age) = "庚" Or yearStems(age) = "辛") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "木" And Not FourPillarsChart.SpareFlag24 And (FourPillarsChart.TenGodCounts(1) <> 0 Or FourPillarsChart.TenGodCounts(2) <> 0 Or yearStems(age) = "甲" Or yearStems(age) = "乙") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "水" And Not FourPillarsChart.SpareFlag25 And (FourPillarsChart.TenGodCounts(9) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0 Or yearStems(age) = "壬" Or yearStems(age) = "癸") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "火" And Not FourPillarsChart.SpareFlag26 And (FourPillarsChart.TenGodCounts(3) <> 0 Or FourPillarsChart.TenGodCounts(4) <> 0 Or yearStems(age) = "丙" Or yearStems(age) = "丁") Or LifeStageCalculator.GetPairElement(BaziChart.PillarNames(6), yearBranches(age)) = "土" And Not FourPillarsChart.SpareFlag27 And (FourPillarsChart.TenGodCounts(5) <> 0 Or FourPillarsChart.TenGodCounts(6) <> 0 Or yearStems(age) = "戊" Or yearStems(age) = "己")) And age > 17 And age < 45 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年与日支合忌神透干，未婚者容易失恋，或单相思。" & vbCrLf
            End If
            ' IsVoidBranch is compared with 0, and any nonzero result adds the note. This rule has
            ' no age window and can fire at any age from 0 to 79.
            If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), yearBranches(age)) <> 0 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇空亡。凡空亡，老幼空亡岁运命，欲望虽高阻碍多，眼前金银万事空，命有吉神随空去，命有凶杀灾减轻， 五行细推空亡去，土木怕空空有失，金响火燃水自流。" & vbCrLf
            End If
            ' The first of ten rules, one for each TenGodInStems index from 1 to 10. Each needs
            ' the luck stem and the year stem to share one element, chosen from the day stem's
            ' element by a fixed table, and needs BranchTally for that element below 10.
            ' BranchTally indices pair with elements as 火 1, 金 2, 土 3, 水 4 and 木 5. Example: a 金
            ' day stem with TenGodInStems(1) fires when both stems are 水 and BranchTally(4) is
            ' below 10.
            If FourPillarsChart.TenGodInStems(1) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　官星太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' Uses the same element table as the rule above; only the gating index and the text
            ' differ. Indices 3 and 4, 5 and 6, 7 and 8, and 9 and 10 likewise share tables.
            If FourPillarsChart.TenGodInStems(2) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　七杀太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' Table for indices 3 and 4, by day stem element: 金 needs 土, 木 needs 水, 水 needs 金, 火
            ' needs 木, and 土 needs 火. The BranchTally index follows the needed element as above.
            If FourPillarsChart.TenGodInStems(3) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　伤官太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(4) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' Table for indices 5 and 6: the luck stem and the year stem must share the day stem's
            ' own element. Example: a 木 day stem needs both stems to be 木 and BranchTally(5) below
            ' 10.
            If FourPillarsChart.TenGodInStems(5) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正财太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(6) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　偏财太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' Table for indices 7 and 8, by day stem element: 金 needs 木, 木 needs 土, 水 needs 火, 火
            ' needs 金, and 土 needs 水.
            If FourPillarsChart.TenGodInStems(7) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正印太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(8) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　偏印太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' Table for indices 9 and 10, by day stem element: 金 needs 火, 木 needs 金, 水 needs 土, 火
            ' needs 水, and 土 needs 木. None of these ten rules has an age window.
            If FourPillarsChart.TenGodInStems(9) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　比肩太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(10) And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And LifeStageCalculator.GetStemElement(yearStems(age)) = "火" And LifeStageCalculator.GetStemElement(luckStems(age)) = "火" And BaZiPatternDeterminer.BranchTally(1) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And LifeStageCalculator.GetStemElement(yearStems(age)) = "金" And LifeStageCalculator.GetStemElement(luckStems(age)) = "金" And BaZiPatternDeterminer.BranchTally(2) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And LifeStageCalculator.GetStemElement(yearStems(age)) = "土" And LifeStageCalculator.GetStemElement(luckStems(age)) = "土" And BaZiPatternDeterminer.BranchTally(3) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And LifeStageCalculator.GetStemElement(yearStems(age)) = "水" And LifeStageCalculator.GetStemElement(luckStems(age)) = "水" And BaZiPatternDeterminer.BranchTally(4) < 10 Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And LifeStageCalculator.GetStemElement(yearStems(age)) = "木" And LifeStageCalculator.GetStemElement(luckStems(age)) = "木" And BaZiPatternDeterminer.BranchTally(5) < 10) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　劫财太弱，受大运流年之克，此年易有不顺之事发生。" & vbCrLf
            End If
            ' TenGodInStems(4) and SpareFlag19 set, with year stem code 枭. The year branch is
            ' chosen by the day stem's element: 金 with 辰, 木 with 戌, 水 with 未, and 土 with 丑. A 火
            ' day stem never matches. There is no age window.
            If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag19 And yearStemGods(age) = "枭" And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And yearBranches(age) = "辰" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And yearBranches(age) = "戌" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And yearBranches(age) = "未" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And yearBranches(age) = "丑") Then
                QuinaryValues(age) = QuinaryValues(age) & "　　枭神夺食，食神入墓，此年很不利，或健康不佳，或工作难保，或不利子女。如果食神无救，也会丧失名誉、地位、财产等。" & vbCrLf
            End If
            ' Any of SlotFlags 0 to 2 set, and YangBladeScore nonzero. The luck branch or the
            ' incoming luck branch, and also the year branch, must each be a yang-blade branch of
            ' the day stem according to IsYangBlade. Ages 21 to 66.
            If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StarRules.YangBladeScore <> 0 And (StarRules.IsYangBlade(BaziChart.PillarNames(5), luckBranches(age)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), luckStartBranches(age))) And StarRules.IsYangBlade(BaziChart.PillarNames(5), yearBranches(age)) And age > 20 And age < 67 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱中羊刃，运行羊刃岁运相逢，财物耗散。柱有财重，无财轻。" & vbCrLf
            End If
            ' For Gender2 = 女 with SlotFlags 0 or 1 set, when only the year branch is a yang-blade
            ' branch of the day stem. Ages 26 to 66.
            If ((StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And BaziChart.Gender2 = "女") And StarRules.IsYangBlade(BaziChart.PillarNames(5), yearBranches(age)) And age > 25 And age < 67 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命身旺，逢羊刃年，此年防丈夫有外遇。" & vbCrLf
            End If
            ' ElementTally23 sits directly in the And chain, so a zero tally blocks the rule. It
            ' also needs ElementTally26 + ElementTally30 nonzero, Gender2 = 女, and a luck stem of
            ' 伤 or 劫. Throttled by noted(15) within ages 21 to 39.
            If StemBranchRules.ElementTally23 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 And BaziChart.Gender2 = "女" And (luckStemGods(age) = "伤" Or luckStemGods(age) = "劫") And age > 20 And age < 40 And (Not noted(15) Or noted(15) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女逢财官两全，行伤官劫财运克夫，运过而嫁比较好。" & vbCrLf
                noted(15) = True
            End If
            ' This rule tests only Not noted(16), so it fires at the first matching age and never
            ' again, even in a later 官 luck pillar. It needs ElementTally25 + ElementTally28 of at
            ' least 3 and Gender2 = 女, within ages 21 to 66.
            If StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And BaziChart.Gender2 = "女" And luckStemGods(age) = "官" And age > 20 And age < 67 And Not noted(16) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　女命柱中比劫成群，行官运克夫。" & vbCrLf
                noted(16) = True
            End If
            ' Needs StemTenGodFlags(0, 3), an hour branch that is a yang-blade branch of the day
            ' stem, and Gender2 = 女. The year branch and also the luck or incoming luck branch
            ' must each clash or six-combine with the hour branch. ElementTally29 and
            ' ElementTally21 must both be nonzero. Ages 21 to 39.
            If FourPillarsChart.StemTenGodFlags(0, 3) And StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And BaziChart.Gender2 = "女" And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age)) Or LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), yearBranches(age))) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), luckBranches(age)) Or LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), luckBranches(age)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), luckStartBranches(age)) Or LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), luckStartBranches(age))) And StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally21 <> 0 And age > 20 And age < 40 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神逢重枭，生年干为伤官，时为羊刃，流年及运冲合羊刃，如果生小孩，则极为不顺。" & vbCrLf
            End If
            ' Needs day stem 甲, Gender2 = 女, and nonzero TenGodCounts(8) and TwelveStageCounts(2).
            ' The year branch and the luck or incoming luck branch must both be 丑. Ages 21 to 69.
            If BaziChart.PillarNames(5) = "甲" And BaziChart.Gender2 = "女" And FourPillarsChart.TenGodCounts(8) <> 0 And FourPillarsChart.TwelveStageCounts(2) <> 0 And yearBranches(age) = "丑" And (luckBranches(age) = "丑" Or luckStartBranches(age) = "丑") And age > 20 And age < 70 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱中辛为官星，有丑为夫库，岁运至丑，克夫甚重。" & vbCrLf
            End If
            ' Needs Gender2 = 女, TenGodInStems 3 or 4, TenGodInStems 7 or 8, PillarWeights(4)
            ' below 15 and PillarWeights(2) above 30. The year stem code must be 印 or 枭, and the
            ' year branch code must be 印, 枭, 官 or 杀. Ages 24 to 44.
            If BaziChart.Gender2 = "女" And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) And BaZiPatternDeterminer.PillarWeights(4) < 15 And BaZiPatternDeterminer.PillarWeights(2) > 30 And age > 23 And age < 45 And (yearStemGods(age) = "印" Or yearStemGods(age) = "枭") And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭" Or yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食伤弱而印重，遇印旺流年，怀孕者防流产。" & vbCrLf
            End If
            ' ElementTally27, ElementTally24 and ElementTally25 must all be nonzero, with
            ' ElementTally46 and ElementTally50 below 8 and a luck stem of 财 or 才. Throttled by
            ' noted(17) within ages 24 to 54.
            If StemBranchRules.ElementTally27 <> 0 And StemBranchRules.ElementTally24 <> 0 And StemBranchRules.ElementTally25 <> 0 And StemBranchRules.ElementTally46 < 8 And StemBranchRules.ElementTally50 < 8 And (luckStemGods(age) = "财" Or luckStemGods(age) = "才") And age > 23 And age < 55 And (Not noted(17) Or noted(17) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　伤官印比，柱内财星弱，行财运发财。" & vbCrLf
                noted(17) = True
            End If
            ' GoldenGodCount sits in the And chain, so a zero count blocks the rule. It also needs
            ' SpareFlag26 and a luck or incoming luck branch of 巳 or 午. Throttled by noted(18)
            ' within ages 21 to 59.
            If StarRules.GoldenGodCount And FourPillarsChart.SpareFlag26 And (luckBranches(age) = "巳" Or luckBranches(age) = "午" Or luckStartBranches(age) = "巳" Or luckStartBranches(age) = "午") And age > 20 And age < 60 And (Not noted(18) Or noted(18) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　金神遇火乡，富贵天下响。" & vbCrLf
                noted(18) = True
            End If
            ' IsGouSha must hold for the year branch paired with the day branch, with the luck
            ' branch and with the year branch. Every call also passes the gender code and the
            ' parity of the year branch index: index 1 gives 1, index 12 gives 0. The incoming
            ' luck branch is not considered. Ages 3 to 79.
            If StarRules.IsGouSha(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And StarRules.IsGouSha(BaziChart.PillarNames(2), luckBranches(age), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And StarRules.IsGouSha(BaziChart.PillarNames(2), yearBranches(age), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　勾煞临日遇岁运逢之，主伤身破财等灾。" & vbCrLf
            End If
            ' The day branch must be a prosperity branch of the day stem, and the year branch must
            ' clash with the day branch. Ages 29 to 65.
            If StarRules.IsProsperityBranch(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(age)) And age > 28 And age < 66 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年地支与日干禄地相冲，已经结婚的人，不利夫妻婚姻；一般人的信息反馈，钱财有比较大的变化。" & vbCrLf
            End If
            ' Same three-way shape and arguments as the IsGouSha rule above, using IsJiaoSha
            ' instead.
            If StarRules.IsJiaoSha(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And StarRules.IsJiaoSha(BaziChart.PillarNames(2), luckBranches(age), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And StarRules.IsJiaoSha(BaziChart.PillarNames(2), yearBranches(age), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　绞煞临日遇岁运逢之，主伤身破财等灾。" & vbCrLf
            End If
            ' The luck branch, or the incoming luck branch, must be a yang-blade branch of the day
            ' stem and must clash with the year branch. SpareFlag17 or SpareFlag18 must be set.
            ' Ages 3 to 79.
            If (StarRules.IsYangBlade(BaziChart.PillarNames(5), luckBranches(age)) And LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) Or StarRules.IsYangBlade(BaziChart.PillarNames(5), luckStartBranches(age)) And LifeStageCalculator.IsBranchClash(luckStartBranches(age), yearBranches(age))) And (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　运支为羊刃，流年冲之，主此年有伤病破财或其它不顺。" & vbCrLf
            End If
            ' Year-branch counterpart of the hour-branch rule further up. The natal branch's
            ' element must be 金, 木, 水 or 火 with its flag set, the natal branch must clash with the
            ' year branch, and the year branch must also clash with the luck or incoming luck
            ' branch. Ages 3 to 79.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And FourPillarsChart.SpareFlag23 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And FourPillarsChart.SpareFlag24 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And FourPillarsChart.SpareFlag25 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" And FourPillarsChart.SpareFlag26 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), yearBranches(age))) And (LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsBranchClash(luckStartBranches(age), yearBranches(age))) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　年支为喜神，遇流年相冲，则此年不顺难免，或不利年支所临之六亲。" & vbCrLf
            End If
            ' Month-branch counterpart, with the same element list and the same luck clash
            ' requirement.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" And FourPillarsChart.SpareFlag23 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" And FourPillarsChart.SpareFlag24 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And FourPillarsChart.SpareFlag25 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.SpareFlag26 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), yearBranches(age))) And (LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsBranchClash(luckStartBranches(age), yearBranches(age))) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　月支为喜神，遇流年相冲，则此年不顺难免，或不利月支所临之六亲。" & vbCrLf
            End If
            ' Day-branch counterpart. It differs from the earlier day-branch clash rule because it
            ' leaves out 土, needs the luck-and-year clash as well, and covers ages 3 to 79. Both
            ' rules can fire in one year.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "金" And FourPillarsChart.SpareFlag23 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "木" And FourPillarsChart.SpareFlag24 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "水" And FourPillarsChart.SpareFlag25 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(age)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "火" And FourPillarsChart.SpareFlag26 And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), yearBranches(age))) And (LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) Or LifeStageCalculator.IsBranchClash(luckStartBranches(age), yearBranches(age))) And age > 2 And age < 80 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　日支为喜神，遇流年相冲，则此年不顺难免，或不利日支所临之六亲。" & vbCrLf
            End If
            ' Needs TenGodInStems(6), ElementTally50 at most 8, and age 50 or under. Each day stem
            ' maps to the stem four places after it in stem order, wrapping around: 甲 to 戊, and 庚
            ' to 甲. GetLifeStage2 of that stem must be 绝 on both the luck branch and the year
            ' branch. The incoming luck branch is not tested.
            If FourPillarsChart.TenGodInStems(6) And StemBranchRules.ElementTally50 <= 8 And age <= 50 And (BaziChart.PillarNames(5) = "甲" And LifeStageCalculator.GetLifeStage2("戊", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("戊", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "乙" And LifeStageCalculator.GetLifeStage2("己", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("己", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "丙" And LifeStageCalculator.GetLifeStage2("庚", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("庚", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "丁" And LifeStageCalculator.GetLifeStage2("辛", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("辛", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "戊" And LifeStageCalculator.GetLifeStage2("壬", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("壬", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "己" And LifeStageCalculator.GetLifeStage2("癸", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("癸", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "庚" And LifeStageCalculator.GetLifeStage2("甲", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("甲", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "辛" And LifeStageCalculator.GetLifeStage2("乙", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("乙", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "壬" And LifeStageCalculator.GetLifeStage2("丙", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("丙", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "癸" And LifeStageCalculator.GetLifeStage2("丁", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("丁", yearBranches(age)) = "绝") Then
                QuinaryValues(age) = QuinaryValues(age) & "　　偏财绝于岁运，此年不利父亲。" & vbCrLf
            End If
            ' Same shape, gated on TenGodInStems(7) and ElementTally44 at most 8. The
            ' day-stem-to-stem mapping is the ten pairs written out in the condition, and unlike
            ' the rule above it is not a fixed offset. Ages up to 50.
            If FourPillarsChart.TenGodInStems(7) And StemBranchRules.ElementTally44 <= 8 And age <= 50 And (BaziChart.PillarNames(5) = "甲" And LifeStageCalculator.GetLifeStage2("癸", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("癸", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "乙" And LifeStageCalculator.GetLifeStage2("壬", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("壬", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "丙" And LifeStageCalculator.GetLifeStage2("乙", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("乙", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "丁" And LifeStageCalculator.GetLifeStage2("甲", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("甲", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "戊" And LifeStageCalculator.GetLifeStage2("丁", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("丁", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "己" And LifeStageCalculator.GetLifeStage2("丙", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("丙", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "庚" And LifeStageCalculator.GetLifeStage2("己", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("己", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "辛" And LifeStageCalculator.GetLifeStage2("戊", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("戊", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "壬" And LifeStageCalculator.GetLifeStage2("辛", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("辛", yearBranches(age)) = "绝" Or BaziChart.PillarNames(5) = "癸" And LifeStageCalculator.GetLifeStage2("庚", luckBranches(age)) = "绝" And LifeStageCalculator.GetLifeStage2("庚", yearBranches(age)) = "绝") Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正印绝于岁运，此年不利母亲。" & vbCrLf
            End If
            ' PillarIndex below -10, with ElementTally25, ElementTally28, ElementTally35 and
            ' ElementTally38 summing to 0. The month branch must be flagged at
            ' BranchTenGodFlags(1, 1) or (1, 2), and both the luck stem and the year stem must be
            ' 杀. Ages 26 to 59.
            If BaZiPatternDeterminer.PillarIndex < -10 And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 + StemBranchRules.ElementTally35 + StemBranchRules.ElementTally38 = 0 And (FourPillarsChart.BranchTenGodFlags(1, 1) Or FourPillarsChart.BranchTenGodFlags(1, 2)) And luckStemGods(age) = "杀" And yearStemGods(age) = "杀" And age > 25 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　日干弱，不见比劫，官杀为月令，行七杀大运流年，此年兄弟有牢狱之灾或诉讼之累。" & vbCrLf
            End If
            ' The year branch must clash with the day branch with IsBranchCompoundSetReversed
            ' true, and must differ from both the luck branch and the incoming luck branch. That
            ' is the complement of the luck-and-year day clash rule, so the two never fire
            ' together. Ages 23 up.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchCompoundSetReversed(yearBranches(age), BaziChart.PillarNames(6)) And yearBranches(age) <> luckBranches(age) And yearBranches(age) <> luckStartBranches(age) And age > 22 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年冲克日支，此年不利配偶或日支所临六亲。" & vbCrLf
            End If
            ' SpareFlag15 set, a year stem code of 印, and a year branch of 子, 午, 卯 or 酉. Ages 17
            ' up.
            If FourPillarsChart.SpareFlag15 And yearStemGods(age) = "印" And (yearBranches(age) = "子" Or yearBranches(age) = "午" Or yearBranches(age) = "卯" Or yearBranches(age) = "酉") And age > 16 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　命局喜印，流年正印带将星，此年较为顺利之年。" & vbCrLf
            End If
            ' Hour-branch counterpart of the day-branch rule above, at ages 26 up. It has no
            ' luck-branch exclusion, so it can fire in the same year as the luck-and-year hour
            ' clash rule.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchCompoundSetReversed(yearBranches(age), BaziChart.PillarNames(8)) And age > 25 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年冲克时支，此年不利子女或时支所临六亲。此年易购置不动产。" & vbCrLf
            End If
            ' Any of SlotFlags 0 to 2 set, and ElementTally23, ElementTally22, ElementTally33 and
            ' ElementTally32 summing to 0. ElementTally45 must be above 8 and ElementTally27 +
            ' ElementTally29 at least 2. The luck stem or luck branch code must be 财. Throttled by
            ' noted(20) within ages 21 to 64.
            If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32 = 0 And StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 And (luckStemGods(age) = "财" Or luckBranchGods(age) = "财") And age > 20 And age < 65 And (Not noted(20) Or noted(20) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身旺而四柱伤尽官星，行财运当发福。" & vbCrLf
                noted(20) = True
            End If
            ' Twin of the rule above for code 才, with its own noted(21). Both rules can fire in
            ' one year when the luck stem and the luck branch carry different codes.
            If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32 = 0 And StemBranchRules.ElementTally45 > 8 And StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 >= 2 And (luckStemGods(age) = "才" Or luckBranchGods(age) = "才") And age > 20 And age < 65 And (Not noted(21) Or noted(21) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身旺而四柱伤尽官星，行才运当发福。" & vbCrLf
                noted(21) = True
            End If
            ' ElementTally23 must be 0, with ElementTally22 + ElementTally27 of at least 3 and
            ' ElementTally42 and ElementTally45 each at least 8. The luck stem or luck branch code
            ' must be 官. Throttled by noted(22) within ages 3 to 74.
            If StemBranchRules.ElementTally23 = 0 And StemBranchRules.ElementTally22 + StemBranchRules.ElementTally27 >= 3 And StemBranchRules.ElementTally42 >= 8 And StemBranchRules.ElementTally45 >= 8 And (luckStemGods(age) = "官" Or luckBranchGods(age) = "官") And age > 2 And age < 75 And (Not noted(22) Or noted(22) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱无官星而伤杀重，运入官地，不目疾也有灾。" & vbCrLf
                noted(22) = True
            End If
            ' PillarGanZhi(3) must be 己卯, with ElementTally22 of at least 2, ElementTally42 above
            ' 8, and a luck stem or luck branch code of 杀. Throttled by noted(23) within ages 31
            ' to 49.
            If FourPillarsChart.PillarGanZhi(3) = "己卯" And StemBranchRules.ElementTally22 >= 2 And StemBranchRules.ElementTally42 > 8 And (luckStemGods(age) = "杀" Or luckBranchGods(age) = "杀") And age > 30 And age < 50 And (Not noted(23) Or noted(23) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　己卯日遇杀旺，再逢杀地，中年多灰心。" & vbCrLf
                noted(23) = True
            End If
            ' Once-only through noted(24). It needs TenGodInStems(8), a nonzero YangBladeScore, a
            ' luck stem of 枭, and a luck branch that is a yang-blade branch of the day stem. Ages
            ' 2 to 79.
            If FourPillarsChart.TenGodInStems(8) And StarRules.YangBladeScore <> 0 And luckStemGods(age) = "枭" And StarRules.IsYangBlade(BaziChart.PillarNames(5), luckBranches(age)) And age > 1 And age < 80 And Not noted(24) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　枭刃复行枭刃，主防奇祸。" & vbCrLf
                noted(24) = True
            End If
            ' SpareFlag16 must be clear. Either the luck stem and the luck branch are both 枭 or
            ' both 印, and the year shows 枭 or 印 on its stem or branch, or the reverse holds. The
            ' two sides need not match: a luck pillar of 枭 and 枭 with a year stem of 印 passes.
            ' Ages 2 up.
            If Not FourPillarsChart.SpareFlag16 And ((luckStemGods(age) = "枭" And luckBranchGods(age) = "枭" Or luckStemGods(age) = "印" And luckBranchGods(age) = "印") And (yearStemGods(age) = "枭" Or yearBranchGods(age) = "枭" Or yearStemGods(age) = "印" Or yearBranchGods(age) = "印") Or (luckStemGods(age) = "枭" Or luckBranchGods(age) = "枭" Or luckStemGods(age) = "印" Or luckBranchGods(age) = "印") And (yearStemGods(age) = "枭" And yearBranchGods(age) = "枭" Or yearStemGods(age) = "印" And yearBranchGods(age) = "印")) And age > 1 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　命局忌印，遇大运、流年枭印多而旺，此年本人身体不好或家中有不顺之事，甚至是灾祸。" & vbCrLf
            End If
            ' Three rules, each requiring one star on both the luck pillar and the year. The star
            ' is IsFuneralDoor here, then IsMourningGuest, then IsSackcloth. The luck side accepts
            ' the luck branch or the incoming one, and every test is made against the year branch
            ' and the day branch. Ages 2 to 59.
            If (StarRules.IsFuneralDoor(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(6), luckBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(6), luckStartBranches(age))) And (StarRules.IsFuneralDoor(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(6), yearBranches(age))) And age > 1 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年遇丧门，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            If (StarRules.IsMourningGuest(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), luckBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), luckStartBranches(age))) And (StarRules.IsMourningGuest(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), yearBranches(age))) And age > 1 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年遇吊客，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            If (StarRules.IsSackcloth(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(6), luckBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(6), luckStartBranches(age))) And (StarRules.IsSackcloth(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(6), yearBranches(age))) And age > 1 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　大运流年遇披麻，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            ' Three year-only rules, each needing two different stars on the year branch, checked
            ' against the year branch and the day branch. Ages 5 to 49.
            If (StarRules.IsMourningGuest(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), yearBranches(age))) And (StarRules.IsSackcloth(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(6), yearBranches(age))) And age > 4 And age < 50 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇披麻吊客，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            If (StarRules.IsFuneralDoor(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(6), yearBranches(age))) And (StarRules.IsSackcloth(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsSackcloth(BaziChart.PillarNames(6), yearBranches(age))) And age > 4 And age < 50 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇披麻丧门，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            If (StarRules.IsMourningGuest(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsMourningGuest(BaziChart.PillarNames(6), yearBranches(age))) And (StarRules.IsFuneralDoor(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsFuneralDoor(BaziChart.PillarNames(6), yearBranches(age))) And age > 4 And age < 50 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年遇丧门吊客，此年家中可能有丧事或其他不顺之事。" & vbCrLf
            End If
            ' The year branch must clash with the luck branch or the incoming luck branch, and the
            ' two stems must differ. The stem test fails only when each stem controls the other.
            ' Age 40 splits the two texts, so every matching year gets exactly one.
            If (LifeStageCalculator.IsBranchClash(yearBranches(age), luckBranches(age)) Or LifeStageCalculator.IsBranchClash(yearBranches(age), luckStartBranches(age))) And yearStems(age) <> luckStems(age) And (Not LifeStageCalculator.IsStemControlling(yearStems(age), luckStems(age)) Or Not LifeStageCalculator.IsStemControlling(luckStems(age), yearStems(age))) Then
                If age < 40 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　流年与大运相冲，此年防口舌和家中老人或其他亲人有不顺之事。" & vbCrLf
                End If
                If Not age < 40 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　流年与大运相冲，此年防口舌和孩子或其他亲人有不顺之事。" & vbCrLf
                End If
            End If
            ' Once-only through noted(25). ProsperityCount sits in the And chain, so zero blocks
            ' the rule. It needs TenGodInStems(1), and the luck branch or the incoming luck branch
            ' must be a prosperity branch of the day stem. Ages 25 to 49.
            If FourPillarsChart.TenGodInStems(1) And StarRules.ProsperityCount And (StarRules.IsProsperityBranch(BaziChart.PillarNames(5), luckBranches(age)) Or StarRules.IsProsperityBranch(BaziChart.PillarNames(5), luckStartBranches(age))) And age > 24 And age < 50 And Not noted(25) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　命中带官禄，行运又遇禄，加官晋职。" & vbCrLf
                noted(25) = True
            End If
            ' Travel-horse test on the year branch against the year branch and the day branch,
            ' further requiring LockedFlags(age). The next rule has the same test and ages without
            ' LockedFlags, so every year that passes here gets both lines. Ages 15 to 55.
            If (StarRules.IsTravelHorse(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), yearBranches(age))) And LockedFlags(age) And age > 14 And age < 56 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年驿马喜用神到位，此年多有学业或工作变动或升职发财等喜事。" & vbCrLf
            End If
            If (StarRules.IsTravelHorse(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), yearBranches(age))) And age > 14 And age < 56 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年逢驿马，此年多有学业或工作变动或较大的财务变化，出差旅游机会多。" & vbCrLf
            End If
            ' SpareFlag17 or SpareFlag18 set, and the year branch a prosperity branch of the day
            ' stem. This overlaps the earlier prosperity rule at ages 25 to 53, so those years get
            ' both lines. Ages 15 to 55.
            If (FourPillarsChart.SpareFlag17 Or FourPillarsChart.SpareFlag18) And StarRules.IsProsperityBranch(BaziChart.PillarNames(5), yearBranches(age)) And age > 14 And age < 56 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年是日主禄地，此年较为顺利，并且有喜事。" & vbCrLf
            End If
            ' ActiveFlags and LockedFlags are read at this same age index and both must hold. Ages
            ' 16 to 64.
            If ActiveFlags(age) And LockedFlags(age) And age > 15 And age < 65 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年喜用神到位，此年称心快意，求学有成，或有论文及科研成果发表；求财大发；工作顺利，调级升职，或职务升迁等喜事。" & vbCrLf
            End If
            ' TenGodInStems(1) with ElementTally26 or ElementTally30 nonzero, or TenGodInStems 5
            ' or 6 with ElementTally23 nonzero. The luck stem or luck branch code must be 财 or 才,
            ' and SpareFlag21 or SpareFlag22 must be set. Throttled by noted(26) within ages 25 to
            ' 59.
            If (FourPillarsChart.TenGodInStems(1) And (StemBranchRules.ElementTally26 Or StemBranchRules.ElementTally30) Or (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And StemBranchRules.ElementTally23) And (luckStemGods(age) = "财" Or luckStemGods(age) = "才" Or luckBranchGods(age) = "财" Or luckBranchGods(age) = "才") And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And age > 24 And age < 60 And (Not noted(26) Or noted(26) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱有财官，行财运成就名利。" & vbCrLf
                noted(26) = True
            End If
            ' SlotFlags 0 or 1 set, ElementTally25 + ElementTally28 of at least 3, ElementTally46
            ' and ElementTally50 at most 8, and ElementTally26 + ElementTally30 nonzero. The luck
            ' stem or luck branch code must be 比 or 劫. Throttled by noted(27) within ages 21 to
            ' 75.
            If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1)) And StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28 >= 3 And StemBranchRules.ElementTally46 <= 8 And StemBranchRules.ElementTally50 <= 8 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 And (luckStemGods(age) = "比" Or luckStemGods(age) = "劫" Or luckBranchGods(age) = "劫" Or luckBranchGods(age) = "比") And age > 20 And age < 76 And (Not noted(27) Or noted(27) And (age - startAge - 1) Mod 10 = 0) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身旺财弱，运行比劫，有疾病或破财之忧。" & vbCrLf
                noted(27) = True
            End If
            ' Ten day-stem and year-stem pairs, each pair five places apart in stem order: 甲 with
            ' 己, 乙 with 庚, 丙 with 辛, 丁 with 壬, and 戊 with 癸, in both directions. Each pair needs
            ' its own TenGodCounts index to be exactly 1. Ages 16 to 27.
            If (FourPillarsChart.TenGodCounts(1) = 1 And BaziChart.PillarNames(5) = "己" And yearStems(age) = "甲" Or FourPillarsChart.TenGodCounts(6) = 1 And BaziChart.PillarNames(5) = "甲" And yearStems(age) = "己" Or FourPillarsChart.TenGodCounts(2) = 1 And BaziChart.PillarNames(5) = "庚" And yearStems(age) = "乙" Or FourPillarsChart.TenGodCounts(7) = 1 And BaziChart.PillarNames(5) = "乙" And yearStems(age) = "庚" Or FourPillarsChart.TenGodCounts(3) = 1 And BaziChart.PillarNames(5) = "辛" And yearStems(age) = "丙" Or FourPillarsChart.TenGodCounts(8) = 1 And BaziChart.PillarNames(5) = "丙" And yearStems(age) = "辛" Or FourPillarsChart.TenGodCounts(4) = 1 And BaziChart.PillarNames(5) = "壬" And yearStems(age) = "丁" Or FourPillarsChart.TenGodCounts(9) = 1 And BaziChart.PillarNames(5) = "丁" And yearStems(age) = "壬" Or FourPillarsChart.TenGodCounts(5) = 1 And BaziChart.PillarNames(5) = "癸" And yearStems(age) = "戊" Or FourPillarsChart.TenGodCounts(10) = 1 And BaziChart.PillarNames(5) = "戊" And yearStems(age) = "癸") And age > 15 And age < 28 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　命局与流年争合日主，此年如果有恋爱，则易因多角恋产生感情烦恼。" & vbCrLf
            End If
            ' TenGodInStems(1) and TenGodInStems(3) both set. This rule takes a year stem of 伤 and
            ' the next takes 官. Both cover ages 11 up.
            If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(3) And yearStemGods(age) = "伤" And age > 10 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱中伤官见官，遇伤官流年，则此年多伤灾或官非口舌之争。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.TenGodInStems(3) And yearStemGods(age) = "官" And age > 10 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱中伤官见官，遇正官流年，则此年多伤灾或官非口舌之争；女性则不利丈夫。" & vbCrLf
            End If
            ' TenGodInStems(1) and SpareFlag13 set, with both the year stem and the luck stem 伤,
            ' at ages 17 to 69. Gender2 chooses the text, and a value that is neither 男 nor 女 gets
            ' none.
            If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.SpareFlag13 And yearStemGods(age) = "伤" And luckStemGods(age) = "伤" And age > 16 And age < 70 Then
                If BaziChart.Gender2 = "男" Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官大运、流年，应预防此年有伤灾或官非口舌之争。" & vbCrLf
                End If
                If BaziChart.Gender2 = "女" Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官大运、流年，应预防此年有伤灾或官非口舌之争，也不利丈夫。" & vbCrLf
                End If
            End If
            ' Luck 伤 with year 官, and the next rule the reverse, at ages 17 to 69. The broader
            ' rules further down need only TenGodInStems(1) or TenGodInStems(3) and age 10 or
            ' more. Any year matching one of these two therefore also gets that second line.
            If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.SpareFlag13 And yearStemGods(age) = "官" And luckStemGods(age) = "伤" And age > 16 And age < 70 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官大运，正官流年，应预防此年有伤灾或官非口舌之争；女性会和男友或丈夫发生摩擦，严重者有分离可能。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(1) And FourPillarsChart.SpareFlag13 And yearStemGods(age) = "伤" And luckStemGods(age) = "官" And age > 16 And age < 70 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官流年，正官大运，应预防此年有伤灾或官非口舌之争；女性会和男友或丈夫发生摩擦，严重者有分离可能。" & vbCrLf
            End If
            ' TenGodInStems(1) set and SpareFlag20 clear, with a year stem of 伤. Ages under 22 get
            ' the first text whatever the gender. From 22 to 69 Gender2 chooses, and from 70 up
            ' nothing is added.
            If FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.SpareFlag20 And yearStemGods(age) = "伤" Then
                If age < 22 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　八字正官透出，遇伤官流年且伤官为忌神，应预防此年有伤灾之事。" & vbCrLf
                End If
                If BaziChart.Gender2 = "男" And age > 21 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官流年且伤官为忌神，应预防此年有伤灾或官非口舌之争。" & vbCrLf
                End If
                If BaziChart.Gender2 = "女" And age > 21 And age < 70 Then
                    QuinaryValues(age) = QuinaryValues(age) & "　　正官透出为喜用，遇伤官流年且伤官为忌神，应预防此年有伤灾或官非口舌之争；女性则不利丈夫。" & vbCrLf
                End If
            End If
            ' Luck 伤 with year 官, and the next rule the reverse. There is no flag and no upper age
            ' limit, only age 10 or more.
            If (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(3)) And luckStemGods(age) = "伤" And yearStemGods(age) = "官" And age >= 10 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　伤官大运，正官流年，伤官见官，本人或家人不顺。" & vbCrLf
            End If
            If (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(3)) And luckStemGods(age) = "官" And yearStemGods(age) = "伤" And age >= 10 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　正官大运，伤官流年，伤官见官，本人或家人不顺。" & vbCrLf
            End If
            ' Three rules gated on TenGodInStems(4) and SpareFlag19 at ages 23 to 59. They pair 枭
            ' and 食 between the luck stem and the year stem: both 枭, luck 枭 with year 食, or luck 食
            ' with year 枭.
            If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag19 And yearStemGods(age) = "枭" And luckStemGods(age) = "枭" And age > 22 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神透出为喜用，遇枭神大运、流年，应预防此年工作不顺或不利子女。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag19 And yearStemGods(age) = "食" And luckStemGods(age) = "枭" And age > 22 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神透出为喜用，遇枭神大运，食神流年，应预防此年工作不顺或不利子女。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(4) And FourPillarsChart.SpareFlag19 And yearStemGods(age) = "枭" And luckStemGods(age) = "食" And age > 22 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神透出为喜用，遇食神大运、枭神流年，应预防此年工作不顺或不利子女。" & vbCrLf
            End If
            ' Negated gate: TenGodInStems(4) and SpareFlag16 both clear. Ages 21 to 59, and the 食
            ' and 枭 split is as above.
            If Not FourPillarsChart.TenGodInStems(4) And Not FourPillarsChart.SpareFlag16 And yearStemGods(age) = "食" And luckStemGods(age) = "枭" And age > 20 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　忌枭，遇枭运之食神流年，防失业或自己及长辈有病灾，有子女者要防子女不宁。" & vbCrLf
            End If
            If Not FourPillarsChart.TenGodInStems(4) And Not FourPillarsChart.SpareFlag16 And yearStemGods(age) = "枭" And luckStemGods(age) = "食" And age > 20 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　忌枭，遇食神运之枭神流年，防失业或自己及长辈有病灾，有子女者要防子女不宁。" & vbCrLf
            End If
            ' GeneralStarCount of at least 1. The year stem and the luck stem must split 杀 and 食
            ' in either order. Ages 27 to 53.
            If StarRules.GeneralStarCount >= 1 And (yearStemGods(age) = "杀" And luckStemGods(age) = "食" Or yearStemGods(age) = "食" And luckStemGods(age) = "杀") And age > 26 And age < 54 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　食神制杀，带将星，工作顺达，有升职或工作变动之事。" & vbCrLf
            End If
            ' Any of SlotFlags 0 to 2 set, and SpareFlag21 or SpareFlag22 set. ElementOvercomes
            ' must hold from the day stem's element onto the element that
            ' GetStemCombinationElement gives for the day stem and the year stem. Ages 26 to 69.
            If (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetStemCombinationElement(BaziChart.PillarNames(5), yearStems(age))) And age > 25 And age < 70 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　身旺，日干和流年干合财，则此年财运不错。" & vbCrLf
            End If
            ' The month stem must combine with the year stem, and the month branch must
            ' six-combine with the year branch. Ages 3 up.
            If LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), yearStems(age)) And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(4), yearBranches(age)) And age > 2 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年和月柱天合地合，主此年家里有喜事。" & vbCrLf
            End If
            ' IsKuiGang must hold both for the day pillar, PillarNames(5) with (6), and for the
            ' year pillar. Ages 26 to 60 inclusive.
            If StarRules.IsKuiGang(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsKuiGang(yearStems(age), yearBranches(age)) And age > 25 And age <= 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　柱有魁罡，再遇魁罡流年，有提升之事。" & vbCrLf
            End If
            ' Applies only before luck starts, while age is below startAge. LongTextA and
            ' LongTextB are read at index age + 1, so age 0 uses entry 1. The stems must control
            ' each other in either direction, and the branches must clash.
            If (LifeStageCalculator.IsStemControlling(BaziChart.LongTextA(age + 1), yearStems(age)) Or LifeStageCalculator.IsStemControlling(yearStems(age), BaziChart.LongTextA(age + 1))) And LifeStageCalculator.IsBranchClash(BaziChart.LongTextB(age + 1), yearBranches(age)) And age < startAge Then
                QuinaryValues(age) = QuinaryValues(age) & "　　行大运前，流年与小运天克地冲，此年多有疾病。也有部分命例遇吉利之动。" & vbCrLf
            End If
            ' The year branch must be a travel-horse branch, and so must the luck branch or the
            ' incoming luck branch, each checked against the year branch and the day branch. Ages
            ' 51 up.
            If (StarRules.IsTravelHorse(BaziChart.PillarNames(2), yearBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), yearBranches(age))) And (StarRules.IsTravelHorse(BaziChart.PillarNames(2), luckBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), luckBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), luckStartBranches(age)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), luckStartBranches(age))) And age > 50 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　老年岁运遇马星，主气虚，腰脚之疾。" & vbCrLf
            End If
            ' TenGodInStems(9) set. A year stem of 才 with a 阳 day stem applies to 男, and in the
            ' next rule a year stem of 官 with a 阴 day stem applies to 女. Ages 17 to 59.
            If FourPillarsChart.TenGodInStems(9) And yearStemGods(age) = "才" And BaziChart.Gender2 = "男" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阳" And age > 16 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　比肩争合正财，未婚者有争女友现象，已婚者防第三者，避免婚姻危机。" & vbCrLf
            End If
            If FourPillarsChart.TenGodInStems(9) And yearStemGods(age) = "官" And BaziChart.Gender2 = "女" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(5)) = "阴" And age > 16 And age < 60 Then
                QuinaryValues(age) = QuinaryValues(age) & "　　比肩争合正官，未婚者有争男友现象，已婚者防第三者，避免婚姻危机。" & vbCrLf
            End If
            ' The day stem must combine with the year stem, and the day branch must six-combine
            ' with the year branch. Ages 19 to 54.
            If age > 18 And age < 55 And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(6), yearBranches(age)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(5), yearStems(age)) Then
                QuinaryValues(age) = QuinaryValues(age) & "　　流年与日支成天地德合，该年易有恋爱、结婚等喜事。已婚者会有其它喜事。" & vbCrLf
            End If
            ' The pass stops after age 79, so ages above 79 that the tabulation pass filled are
            ' never read here.
            age += 1S
        Loop While age <= 79S
    End Sub
End Module
