' Builds the year-by-year fortune text for ages 0 to 79 and appends Chinese notes to
' SenaryValues(age) without clearing what it already holds. A Do loop first lays out, for each
' age, the governing luck-pillar stem and branch, the year's own stem and branch stepped forward
' from PillarNames(1) and (2), and the ten-god labels of each measured against PillarNames(5). A
' For loop then reads those arrays and runs a long series of independent If rules, so one age can
' gather many notes in rule order. Both loops depend on startAge, and the local flags array
' carries once-per-period state from one age to the next.
Partial Module FortuneReportBuilder
    Public Sub BuildYearlyFortunes()
        ' Local gate bits that persist from one age to the next within a single call. Entries 8, 9
        ' and 10 let their rules fire freely the first time and afterwards only in the first year
        ' of a luck period. Entries 5, 6 and 7 are read or set by the day-branch clash rules.
        ' Because the array is local, every call starts with all gates open.
        Dim flags(100) As Boolean
        ' These hold a luck pillar's stem and branch only at the ages where a ten-year period is
        ' about to begin, startAge + 10k. Every other age keeps the empty string written by the
        ' first For loop. A rule that reads these arrays therefore has a branch to test only at
        ' those transition ages.
        Dim pillarStartStems(100) As String
        Dim pillarStartBranches(100) As String
        ' Stem and branch of the pillar that governs each age. Up to startAge this is the natal
        ' pair at PillarNames(3) and (4). After that it is the first and second characters of the
        ' matching LuckPillars entry.
        Dim luckStems(100) As String
        Dim luckBranches(100) As String
        ' Stem and branch of the calendar year lived at each age. Each is found by stepping one
        ' position per year from PillarNames(1) and (2), so age 0 lands on those natal values
        ' themselves.
        Dim yearStems(100) As String
        Dim yearBranches(100) As String
        ' Ten-god labels, such as 财, 才, 官 or 杀, for the luck and year stems and for the first
        ' hidden stem of the luck and year branches, all measured against PillarNames(5). Most
        ' rules in the second loop compare these strings rather than the stems or branches
        ' themselves.
        Dim luckStemGods(100) As String
        Dim luckBranchGods(100) As String
        Dim yearStemGods(100) As String
        Dim yearBranchGods(100) As String
        ' Age at which the first luck-period marker is placed. Every period boundary, the end of
        ' the Do loop and the once-per-period gates in the second loop are offsets from this
        ' value.
        Dim startAge As Int16
        Dim age As Int16
        Dim index As Int16
        Dim branchIndex As Int16
        Dim stemIndex As Int16
        ' startAge is YearsToLuckStart, plus one when LuckChangeMonth and LuckChangeDay fall before LunarBirthMonth
        ' and LunarBirthDay. Example: with LunarBirthMonth 5 and LunarBirthDay 10, a luck-change date of month 5 day 9
        ' adds one; month 5 day 10 does not.
        If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or (BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay) Then
            startAge = BaziChart.YearsToLuckStart + 1
        Else
            startAge = BaziChart.YearsToLuckStart
        End If
        ' Every slot from 0 to 100 gets an empty string. The later reads of pillarStartBranches at
        ' non-transition ages then pass the helpers an empty string rather than Nothing.
        For index = 0 To 100
            pillarStartStems(index) = ""
            pillarStartBranches(index) = ""
        Next
        ' A freshly dimensioned Boolean array already holds False, so this loop only makes the
        ' starting state explicit. Index 0 is left out, and no rule reads or sets it.
        For index = 1 To 100
            flags(index) = False
        Next
        age = 0
        ' Fills indices 0 through 79 + startAge; with startAge 3 that is ages 0 to 82. The arrays
        ' end at index 100, so these writes fit only while startAge is at most 21. The second loop
        ' reads only ages 0 to 79.
        Do Until age = 80 + startAge
            ' Before the first period starts, the natal pair at PillarNames(3) and (4) fills the
            ' luck slots. With startAge 3, ages 0 to 3 all take it, so luckBranchGods at those
            ' ages describes that natal branch.
            If age <= startAge Then
                luckStems(age) = BaziChart.PillarNames(3)
                luckBranches(age) = BaziChart.PillarNames(4)
            End If
            ' Each period covers the ten ages from startAge + 10k + 1 to startAge + 10k + 10 and
            ' takes LuckPillars(k), using its first character as the stem and its second as the
            ' branch. With startAge 3, LuckPillars(0) covers ages 4 to 13 and LuckPillars(1)
            ' covers ages 14 to 23. The ranges are disjoint and contiguous with the natal range
            ' above, so exactly one of these Ifs assigns each age the loop visits.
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
            ' LuckPillars(7) would run to startAge + 80, but the loop stops at startAge + 79, so
            ' its final year is never written. With startAge 3 it fills ages 74 to 82.
            If age > startAge + 70 And age <= startAge + 80 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(7), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' A marker placed at age startAge + 10k holds LuckPillars(k), one year before
            ' luckStems switches to that pillar. With startAge 3, age 13 still has LuckPillars(0)
            ' in luckBranches but already has LuckPillars(1) in pillarStartBranches. This lets the
            ' first rule of the second loop test the incoming period at that age.
            If age = startAge Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(0), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If age = startAge + 10 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(1), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If age = startAge + 20 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(2), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If age = startAge + 30 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(3), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If age = startAge + 40 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(4), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If age = startAge + 50 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(5), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If age = startAge + 60 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(6), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            ' The last marker sits at startAge + 70 and holds LuckPillars(7). No marker is placed
            ' beyond it.
            If age = startAge + 70 Then
                pillarStartStems(age) = Mid(BaziChart.LuckPillars(7), 1, 1)
                pillarStartBranches(age) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' Year stem position is the natal position plus age, wrapped into 1 to 10. Mod runs
            ' only when the sum is above 10, and a result of 0 becomes 10. Natal 7 at age 3 gives
            ' 10, which is kept. At age 15 it gives 22 and then 2. At age 13 it gives 20, then 0,
            ' then 10.
            stemIndex = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + age
            If stemIndex > 10 Then
                stemIndex = stemIndex Mod 10
            End If
            If stemIndex = 0 Then
                stemIndex = 10
            End If
            ' The same wrap puts branches into 1 to 12. Natal 11 at age 13 gives 24, then 0, then
            ' 12. At age 5 it gives 16 and then 4.
            branchIndex = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + age
            If branchIndex > 12 Then
                branchIndex = branchIndex Mod 12
            End If
            If branchIndex = 0 Then
                branchIndex = 12
            End If
            ' Both tables are indexed from 1, which is why the wraps above produce 1 to 10 and 1
            ' to 12 instead of starting at 0.
            yearBranches(age) = BaziChart.EarthlyBranches(branchIndex)
            yearStems(age) = BaziChart.HeavenlyStems(stemIndex)
            ' Stem gods compare a stem directly with PillarNames(5). Branch gods instead compare
            ' the stem in column 1 of that branch's HiddenStems row.
            luckStemGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), luckStems(age))
            ' luckBranches(age) was set earlier in this same iteration, so GetBranchIndex sees the
            ' current branch. The year-branch label two lines below likewise depends on
            ' yearBranches being filled just above.
            luckBranchGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(luckBranches(age)), 1))
            yearStemGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), yearStems(age))
            yearBranchGods(age) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1))
            age = age + 1
        Loop
        ' Only elements 1 to 4 are used, one for each natal branch at PillarNames(2), (4), (6) and
        ' (8). The closing output labels these 年, 月, 日 and 时, and element 0 stays unused.
        Dim officerIndex(4) As Int16
        ' Every rule here reads arrays filled by the Do loop, so that loop must finish first. The
        ' Ifs are independent and all run for each age, appending in the order they appear. One
        ' age can therefore collect many notes, and moving a rule changes where its note lands in
        ' the text.
        For age = 0 To 79
            ' None of the four triples drawn from natal branches 2, 4, 6 and 8 may satisfy
            ' IsWeakeningPair against PillarNames(5). However, some pair of natal branches
            ' together with the luck branch, or together with the marker, must satisfy it. The
            ' marker is empty except at ages startAge + 10k, so the last six tests matter only at
            ' those ages. PillarIndex must be -5 or lower, and SpareFlag13 and SpareFlag14 must
            ' both be False. VB's And and Or do not short-circuit, so all sixteen calls run every
            ' year.
            If Not FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6)) _
                And Not FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8)) _
                And Not FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) _
                And Not FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8)) _
                And (FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(8), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(8), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(6), BaziChart.PillarNames(8), luckBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(4), pillarStartBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(6), pillarStartBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(2), BaziChart.PillarNames(8), pillarStartBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(6), pillarStartBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(4), BaziChart.PillarNames(8), pillarStartBranches(age)) _
                     Or FourPillarsChart.IsWeakeningPair(BaziChart.PillarNames(5), BaziChart.PillarNames(6), BaziChart.PillarNames(8), pillarStartBranches(age))) _
                And BaZiPatternDeterminer.PillarIndex <= -5 And Not FourPillarsChart.SpareFlag13 And Not FourPillarsChart.SpareFlag14 Then
                ' The age bands are 6 to 19, 20 to 59 split by Gender2, and 60 and over. Ages 0 to
                ' 5 get nothing. Between 20 and 59, a Gender2 other than 男 or 女 also gets nothing.
                If age > 5 And age < 20 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合官局，八字身弱，此年身体状况不好，或学业较差，考试成绩不理想。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age >= 20 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合官局，八字身弱，此年不利，容易降职或失业，或损害名誉等，身体状况也不太好。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" And age >= 20 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合官局，八字身弱，此年不利，容易降职或失业，或损害名誉等，身体状况也不太好，恋爱婚姻烦恼多。" & vbNewLine
                End If
                If age >= 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合官局，八字身弱，此年身体状况不好，是非较多，事多驳杂。" & vbNewLine
                End If
            End If

            ' Element arithmetic replaces the pair predicate here. The element of PillarNames(5)
            ' must overcome none of the four natal triples. It must overcome at least one triple
            ' that brings in the year branch: either one natal branch with both the luck and year
            ' branches, or two natal branches with the year branch. Unlike the first rule, the
            ' period marker plays no part. PillarIndex must be -5 or lower, and SpareFlag21 and
            ' SpareFlag22 must both be False. All fourteen GetTriadElement calls run every year.
            If Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) _
                And (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(6), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(8), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(8), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(8), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(6), BaziChart.PillarNames(8), yearBranches(age)))) _
                And BaZiPatternDeterminer.PillarIndex <= -5 And Not FourPillarsChart.SpareFlag21 And Not FourPillarsChart.SpareFlag22 Then
                ' The bands are 6 to 19, 20 to 59 and 60 and over, with no gender split. Ages 0 to
                ' 5 get nothing.
                If age > 5 And age < 20 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字身弱，此年身体状况不好，或学业较差，考试成绩不理想。" & vbNewLine
                End If
                ' The working-age note here is shared by both genders, unlike the matching band in
                ' the first rule and in the next one.
                If age >= 20 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字身弱，此年较平时有更多的求财机会，但也容易有较大破耗，易有家庭纠纷，不利婚姻。并应慎重选择求财方式，以免惹火烧身。" & vbNewLine
                End If
                If age >= 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字身弱，此年身体状况不好，事多驳杂。" & vbNewLine
                End If
            End If

            ' The same fourteen triad tests are repeated, but this rule requires SpareFlag21 or
            ' SpareFlag22 to be True and has no PillarIndex test. The previous rule needs both
            ' flags False. For a given chart, the flags therefore decide which of the two can
            ' fire, and the two never fire in the same year.
            If Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(6))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), BaziChart.PillarNames(8))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) _
                And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), BaziChart.PillarNames(8))) _
                And (LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(6), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(8), luckBranches(age), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(4), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(6), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(2), BaziChart.PillarNames(8), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(6), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(4), BaziChart.PillarNames(8), yearBranches(age))) _
                     Or LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)), LifeStageCalculator.GetTriadElement(BaziChart.PillarNames(6), BaziChart.PillarNames(8), yearBranches(age)))) _
                And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) Then
                ' This band structure matches the previous rule, but here Gender2 splits only the
                ' 20 to 59 band. The under-20 and 60-and-over notes are shared by both genders.
                If age > 5 And age < 20 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字喜财，此年身体有所好转，学业一般。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age >= 20 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字喜财，此年较平时有更多的求财机会，财运很好，可以获得利益，女性缘很好，易交上女友或结婚成家，有职务者利于官职。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" And age >= 20 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字喜财，此年较平时有更多的求财机会，财运很好，可以获得利益，有职务者利于官职。" & vbNewLine
                End If
                If age >= 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　大运、流年、四柱构成三合财局，八字喜财，此年身体有所好转，因财运很好而老来风光。" & vbNewLine
                End If
            End If

            ' For women aged 26 to 39 only, either the year branch combining with PillarNames(8) or
            ' the year branch clashing with it is enough.
            If (LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(8), yearBranches(age)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), yearBranches(age))) And BaziChart.Gender2 = "女" And age > 25 And age < 40 Then
                SenaryValues(age) = SenaryValues(age) & "　　流年合或冲时支，此年容易怀孕或生子，如果丈夫的时柱是喜用神，更验。" & vbNewLine
            End If

            ' The year branch must clash with PillarNames(6), and its column-1 hidden stem must
            ' match the natal stem at PillarNames(1), (3) or (7), or the current luck stem. Ages
            ' 16 to 40 qualify, and the rule is skipped when LockedFlags(age) is True. When this
            ' fires, the stem condition of one of the next two Ifs is also met, so a second clash
            ' note may follow for the same age.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) _
                And (BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(1) _
                     Or BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(3) _
                     Or BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(7) _
                     Or BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = luckStems(age)) _
                And Not LockedFlags(age) And age > 15 And age < 41 Then
                SenaryValues(age) = SenaryValues(age) & "　　日支与流年冲，透出忌神，恋爱容易失败。" & vbNewLine
                flags(5) = True
            End If
            ' The next three Ifs split a clash year by where the column-1 hidden stem appears. It
            ' may be among PillarNames(1), (3) or (7); absent from those but equal to the luck
            ' stem; or in neither place. These stem conditions exclude one another, so at most one
            ' of the three notes is added for an age.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) _
                And (BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(1) _
                     Or BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(3) _
                     Or BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = BaziChart.PillarNames(7)) _
                And age > 15 And age < 41 And Not flags(6) Then
                SenaryValues(age) = SenaryValues(age) & "　　日支与流年冲，透干在自己八字之内，自己喜欢去寻求暂时性的精神寄托或者自我安慰式的解脱！" & vbNewLine
            End If
            ' Here the hidden stem must be absent from the three natal stems and equal
            ' luckStems(age). Up to startAge, luckStems is PillarNames(3), which the line above
            ' already excludes, so this case can match only once the first period has begun.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(1) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(3) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(7) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) = luckStems(age) _
                And age > 15 And age < 41 And Not flags(7) Then
                SenaryValues(age) = SenaryValues(age) & "　　日支与流年冲，透干在流年干之上，大多是环境造成的恋爱。" & vbNewLine
            End If
            ' When the hidden stem matches neither a natal stem nor the luck stem, no gate bit
            ' applies. The note is added in every clash year from 16 to 40 that meets this stem
            ' test.
            If LifeStageCalculator.IsBranchClash(yearBranches(age), BaziChart.PillarNames(6)) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(1) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(3) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> BaziChart.PillarNames(7) _
                And BaziChart.HiddenStems(BaziChart.GetBranchIndex(yearBranches(age)), 1) <> luckStems(age) _
                And age > 15 And age < 41 Then
                SenaryValues(age) = SenaryValues(age) & "　　日支与流年冲，无天干透出，恋爱只限于欣赏，可能没有实际行动。" & vbNewLine
            End If
            ' VB binds And tighter than Or, so the middle group reads as ((luck stem god 财 or 才)
            ' and the luck-branch element not overcoming the luck-stem element), or luck branch
            ' god 财 or 才. Only men aged 26 to 64 with PillarIndex -20 or lower qualify. The
            ' flags(8) term reduces to Not flags(8) Or (age - startAge - 1) Mod 10 = 0. With
            ' startAge 3, after a first hit at 30 the note can recur only at 34, 44, 54 or 64, the
            ' first years of later periods.
            If BaZiPatternDeterminer.PillarIndex <= -20 _
                And ((luckStemGods(age) = "财" Or luckStemGods(age) = "才") _
                     And Not LifeStageCalculator.ElementOvercomes(LifeStageCalculator.GetBranchElement(luckBranches(age)), LifeStageCalculator.GetStemElement(luckStems(age))) _
                     Or luckBranchGods(age) = "财" Or luckBranchGods(age) = "才") _
                And BaziChart.Gender2 = "男" And age > 25 And age < 65 _
                And (Not flags(8) Or (flags(8) And (age - startAge - 1) Mod 10 = 0)) Then
                SenaryValues(age) = SenaryValues(age) & "　　男命身弱走财运，不利夫妻关系。" & vbNewLine
                ' Once set, this gate stays True for the rest of the call, and nothing in this
                ' method resets it.
                flags(8) = True
            End If

            ' This uses the same once-then-period-start gate, here on flags(9). It needs ages 21
            ' to 64, PillarIndex -5 or lower, TenGodInStems(1) True, ElementTally22 equal to zero
            ' and a luck stem god of 杀.
            If BaZiPatternDeterminer.PillarIndex <= -5 And FourPillarsChart.TenGodInStems(1) And StemBranchRules.ElementTally22 = 0 And luckStemGods(age) = "杀" _
                And age > 20 And age < 65 _
                And (Not flags(9) Or (flags(9) And (age - startAge - 1) Mod 10 = 0)) Then
                SenaryValues(age) = SenaryValues(age) & "　　命有官星，遇杀运，八字身弱，此步运应注意官杀正偏财年，注意身体情况及工作，有官职之人，防小人陷害。女性还要注意婚姻稳定性。" & vbNewLine
                flags(9) = True
            End If
            ' This mirrors the previous rule, using TenGodInStems(2), ElementTally23 and a luck
            ' stem god of 官, with its own flags(10). luckStemGods cannot be both 杀 and 官, so the
            ' two rules never fire in the same year, though each keeps its own gate.
            If BaZiPatternDeterminer.PillarIndex <= -5 And FourPillarsChart.TenGodInStems(2) And StemBranchRules.ElementTally23 = 0 And luckStemGods(age) = "官" _
                And age > 20 And age < 65 _
                And (Not flags(10) Or (flags(10) And (age - startAge - 1) Mod 10 = 0)) Then
                SenaryValues(age) = SenaryValues(age) & "　　命带七杀，遇官运，八字身弱，此步运应注意官杀正偏财年，注意身体情况及工作， 有官职之人，防小人陷害。女性还要注意婚姻稳定性。" & vbNewLine
                flags(10) = True
            End If
            ' Four rules follow for PillarIndex -20 or lower, chosen by the luck and year stem
            ' gods. Women qualify from 23 and men from 24, because one test is >= 23 and the other
            ' > 23. Both stop at 59, and a Gender2 other than 男 or 女 gets nothing.
            If BaZiPatternDeterminer.PillarIndex <= -20 And luckStemGods(age) = "才" And yearStemGods(age) = "才" Then
                ' Inside each of these four rules, only the men's text adds the closing clause;
                ' the rest of the two texts is the same.
                If BaziChart.Gender2 = "女" And age >= 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财大运，正财流年，此年求财欲望强烈，为钱财奔波劳累。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age > 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财大运，正财流年，此年求财欲望强烈，为钱财奔波劳累，还要防因女人惹事。" & vbNewLine
                End If
            End If
            ' This case is luck 才 with year 财. A luck stem god of 财 is not handled by this pair,
            ' and the next two rules exclude luck 财 and 才. A 财 luck stem therefore yields none of
            ' these four notes.
            If BaZiPatternDeterminer.PillarIndex <= -20 And luckStemGods(age) = "才" And yearStemGods(age) = "财" Then
                If BaziChart.Gender2 = "女" And age >= 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财大运，偏财流年，此年求财欲望强烈，为钱财奔波劳累。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age > 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财大运，偏财流年，此年求财欲望强烈，为钱财奔波劳累，还要防因女人惹事。" & vbNewLine
                End If
            End If

            ' These are the year-only cases, reached when the luck stem god is neither 财 nor 才.
            ' They never add a note alongside one of the two luck-based rules above for the same
            ' year.
            If BaZiPatternDeterminer.PillarIndex <= -20 And luckStemGods(age) <> "财" And luckStemGods(age) <> "才" And yearStemGods(age) = "才" Then
                If BaziChart.Gender2 = "女" And age >= 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财流年，此年求财欲望强烈，为钱财奔波劳累。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age > 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇正财流年，此年求财欲望强烈，为钱财奔波劳累，还要防因女人惹事。" & vbNewLine
                End If
            End If

            ' This is year 财 without a 财 or 才 luck stem. Its text differs from the previous rule
            ' only in naming the year's label.
            If BaZiPatternDeterminer.PillarIndex <= -20 And luckStemGods(age) <> "财" And luckStemGods(age) <> "才" And yearStemGods(age) = "财" Then
                If BaziChart.Gender2 = "女" And age >= 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇偏财流年，此年求财欲望强烈，为钱财奔波劳累。" & vbNewLine
                End If
                If BaziChart.Gender2 = "男" And age > 23 And age < 60 Then
                    SenaryValues(age) = SenaryValues(age) & "　　身弱遇偏财流年，此年求财欲望强烈，为钱财奔波劳累，还要防因女人惹事。" & vbNewLine
                End If
            End If

            ' There are twelve pairings of year and luck branch, drawn from the groups 寅, 巳, 申 and
            ' 丑, 戌, 未. Each pairing is accepted in either order and is gated by one nonzero
            ' TwelveStageCounts entry: 3, 6 and 9 for the first group and 2, 8 and 11 for the
            ' second. For example, a 巳 year in a 申 period, or a 申 year in a 巳 period, needs
            ' TwelveStageCounts(3) to be nonzero.
            If (FourPillarsChart.TwelveStageCounts(3) <> 0 And yearBranches(age) = "巳" And luckBranches(age) = "申") _
                Or (FourPillarsChart.TwelveStageCounts(3) <> 0 And yearBranches(age) = "申" And luckBranches(age) = "巳") _
                Or (FourPillarsChart.TwelveStageCounts(6) <> 0 And yearBranches(age) = "寅" And luckBranches(age) = "申") _
                Or (FourPillarsChart.TwelveStageCounts(6) <> 0 And yearBranches(age) = "申" And luckBranches(age) = "寅") _
                Or (FourPillarsChart.TwelveStageCounts(9) <> 0 And yearBranches(age) = "巳" And luckBranches(age) = "寅") _
                Or (FourPillarsChart.TwelveStageCounts(9) <> 0 And yearBranches(age) = "寅" And luckBranches(age) = "巳") _
                Or (FourPillarsChart.TwelveStageCounts(2) <> 0 And yearBranches(age) = "未" And luckBranches(age) = "戌") _
                Or (FourPillarsChart.TwelveStageCounts(2) <> 0 And yearBranches(age) = "戌" And luckBranches(age) = "未") _
                Or (FourPillarsChart.TwelveStageCounts(8) <> 0 And yearBranches(age) = "戌" And luckBranches(age) = "丑") _
                Or (FourPillarsChart.TwelveStageCounts(8) <> 0 And yearBranches(age) = "丑" And luckBranches(age) = "戌") _
                Or (FourPillarsChart.TwelveStageCounts(11) <> 0 And yearBranches(age) = "丑" And luckBranches(age) = "未") _
                Or (FourPillarsChart.TwelveStageCounts(11) <> 0 And yearBranches(age) = "未" And luckBranches(age) = "丑") Then
                SenaryValues(age) = SenaryValues(age) & "　　大运、流年与四柱三刑，多有官非口舌或者刑伤，不是自己无形当中违纪违规踏线，例如交通事故、安全事故等类的事，就是被别人利诱或者受到意识不良的人所陷害，生出麻烦来！" & vbNewLine
            End If
            ' Only three fixed pairings qualify, compared as two-character strings:
            ' PillarGanZhi(3) of 甲子 with a 己丑 year, 甲午 with 己未, and 癸卯 with 戊戌. Concatenating the
            ' year stem and branch gives the same stem-then-branch form that PillarGanZhi holds.
            If (FourPillarsChart.PillarGanZhi(3) = "甲子" And yearStems(age) & yearBranches(age) = "己丑") _
                Or (FourPillarsChart.PillarGanZhi(3) = "甲午" And yearStems(age) & yearBranches(age) = "己未") _
                Or (FourPillarsChart.PillarGanZhi(3) = "癸卯" And yearStems(age) & yearBranches(age) = "戊戌") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年干支与日主干支，形成合财格局，因财坏印，即贪财坏印，不利于考学、升级，不利于功名、事业和仕途，阻碍较多。以许多人的命例看，即使花钱也难于扭转比例不利局面。" & vbNewLine
            End If
            '以下是命局断注中的流年小运断
            If age > 15 And FourPillarsChart.SpareFlag14 = True And yearStemGods(age) = "杀" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐比劫：不吉。范围：伤残、疾病、牢狱、争斗、小人、贫穷，为兄弟朋友多招损失，为担保或投机导致破产。又暗示有陷盗被难、诈谋、不和、疾病的凶象。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = True And yearStemGods(age) = "杀" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐才：大吉，范围：名声、地位、权力、事业、贵人提拔、考试中榜、职务升迁、工商业顺利成功，可获巨利。已婚者，夫妇和睦融洽，子女安乐。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = True And yearStemGods(age) = "杀" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐食伤：大凶。范围：伤残、疾病、牢狱、争斗、小人、贫穷，为长辈劳苦，且受他人连累而遭不幸，有破家之兆。" & vbNewLine
            End If
            ' Entries that split by Gender2 add nothing when it is neither 男 nor 女. The shared
            ' entries do not consult it.
            If age > 15 And FourPillarsChart.SpareFlag14 = True And yearStemGods(age) = "杀" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐官杀：大吉。范围：名声、地位、权力、事业、贵人提拔，财利可得，创业进取。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐官杀：大吉。范围：名声、地位、权力、事业、贵人提拔，财利可得，创业进取。但女命有婚变之象。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = True And yearStemGods(age) = "杀" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐印：大吉。范围：名声、地位、权力、事业、有权有威，业务茂盛。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐印：大吉。范围：名声、地位、权力、事业、有权有威，业务茂盛。女命婚姻美满，可获夫家人疼爱。" & vbNewLine
                End If
            End If
            ' With SpareFlag14 False, the same five branch groups return with a different set of
            ' notes. SpareFlag14 is also one of the two flags the first rule of this loop requires
            ' to be False.
            If age > 15 And FourPillarsChart.SpareFlag14 = False And yearStemGods(age) = "杀" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐比劫：平吉。范围：名声、地位、权力、事业能获得权炳，但为侠义而招破损，夫妻之间苦情甚多。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐比劫：平吉。范围：名声、地位、权力、事业能获得权炳，但为侠义而招破损，夫妻之间苦情甚多。女命有再嫁之虞。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = False And yearStemGods(age) = "杀" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐食伤：大吉。范围：名声、地位、权力、事业，平静安稳，升迁发财，但经商多成败。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐食伤：大吉。范围：名声、地位、权力、事业，平静安稳，升迁发财，但经商多成败。女命婚姻不顺。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = False And yearStemGods(age) = "杀" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐才：大凶。范围：伤残、疾病、牢狱、争斗、小人、贫穷，父缘薄弱。事业不遂心，为金钱而失信用，为钱财困扰。男命因女人或妻子而破财，惹祸。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐才：大凶。范围：伤残、疾病、牢狱、争斗、小人、贫穷，父缘薄弱。事业不遂心，为金钱而失信用，为钱财困扰。女命因父母而受苦。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = False And yearStemGods(age) = "杀" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐官杀：大凶。范围：伤残、伤亡、疾病、牢狱、争斗、小人、贫穷，名利受损，名落孙山，诸事苦恼。为子女辛劳，忧苦不绝。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐官杀：大凶。范围：伤残、伤亡、疾病、牢狱、争斗、小人、贫穷，名利受损，名落孙山，诸事苦恼。为子女辛劳，忧苦不绝。女命受夫累。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag14 = False And yearStemGods(age) = "杀" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年七杀坐印：小凶。范围：伤残、疾病、牢狱、争斗、小人、贫穷，行商异乡，苦乐尝尽，易抗上招灾惹祸。" & vbNewLine
            End If
            ' The 官 block uses SpareFlag13, the other flag the first rule requires to be False. In
            ' any year that rule fires, the 杀 and 官 blocks both read their False halves.
            If age > 15 And FourPillarsChart.SpareFlag13 = True And yearStemGods(age) = "官" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年官坐比劫：不吉。范围：压力、阻力、慢性病、贫穷、官灾、兄弟不睦，被人牵连受害，色情之灾，名利沉浮，财源薄弱，诸事阻滞，易遭破坏。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = True And yearStemGods(age) = "官" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐食伤：大凶。范围：压力、阻力、慢性病、贫穷、官灾、横祸，事事多逆，谓之背禄，降职，因做保而受困，有婚灾。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐食伤：大凶。范围：压力、阻力、慢性病、贫穷、官灾、横祸，事事多逆，谓之背禄，降职，因做保而受困，有婚灾。女命克夫，破财，口舌是非，病灾，血光。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = True And yearStemGods(age) = "官" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐才：大吉。范围：名声、地位、权力、事业，信用卓著，得长辈扶持，经营工商业隆昌发达，自立家业而发财，信誉良好，得他人推崇，物质享受丰裕。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐才：大吉。范围：名声、地位、权力、事业，信用卓著，得长辈扶持，经营工商业隆昌发达，自立家业而发财，信誉良好，得他人推崇，物质享受丰裕。女命旺夫。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = True And yearStemGods(age) = "官" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐官杀：大吉。范围：名声、地位、权力、事业，男命大吉昌，事业非凡。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐官杀：大吉。范围：名声、地位、权力、事业，女命不吉，有婚变之象。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = True And yearStemGods(age) = "官" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年官坐印：凶兆。范围：压力、阻力、慢性病、贫穷、官灾，代人谋事不成，反受打击，工商业失利，担任公职，或为静态之学术研究，能得扬名。" & vbNewLine
            End If
            ' Within one block, the ten Ifs differ only in flag state and branch-god pair. A new
            ' branch-god group needs one If under each flag state, or the one-match property above
            ' no longer holds.
            If age > 15 And FourPillarsChart.SpareFlag13 = False And yearStemGods(age) = "官" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐比劫：吉兆。范围：名声、地位、权力、事业，端庄严谨，有领导才干，可继承祖业。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐比劫：吉兆。范围：名声、地位、权力、事业，端庄严谨，有领导才干，可继承祖业，女命乃属良妇，得配偶贤夫，但稍有凌夫之嫌。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = False And yearStemGods(age) = "官" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐食伤：大吉。范围：名声、地位、权力、事业，信用卓著，上下和睦，子女有缘，子必荣显，有发达之兆。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐食伤：大吉。范围：名声、地位、权力、事业，信用卓著，上下和睦，子女有缘，子必荣显，有发达之兆，女人可获美满婚姻。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = False And yearStemGods(age) = "官" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年官坐才：大凶。范围：压力、阻力、慢性病、贫穷、官灾，名利受损，丢官破财，名落孙山，婚灾、破财等。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = False And yearStemGods(age) = "官" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐官杀：凶兆。范围：压力、阻力、慢性病、贫穷、官灾，少逸多劳，遭人排斥、压制、诽谤。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年官坐官杀：凶兆。范围：压力、阻力、慢性病、贫穷、官灾，少逸多劳，遭人排斥、压制、诽谤，女命有色情之灾。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag13 = False And yearStemGods(age) = "官" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年官坐印：吉兆。范围：名声、地位、权力、事业，名利亨通，可成就伟业。" & vbNewLine
            End If
            ' This is the 比 block under SpareFlag17. Its False half has no gender splits, so there
            ' the note depends only on the two labels.
            If age > 15 And FourPillarsChart.SpareFlag17 = True And yearStemGods(age) = "比" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐比劫：大吉。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，病除身愈，男命有婚配之喜。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐比劫：大吉。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，病除身愈。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = True And yearStemGods(age) = "比" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐食伤：不吉。范围：官司、口舌、破财、病灾、婚灾，助人不利，反被忌弃，为金钱诸事打搅亲朋好友，为养子而破财，婚后家庭风波不断。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = True And yearStemGods(age) = "比" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐才：不吉。范围：官司、口舌、破财、病灾、婚灾，因父亲之故，在经营上多发纷扰，且有疾病、家庭风波及色情之灾。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = True And yearStemGods(age) = "比" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐官杀：大凶。范围：官司、口舌、破财、病灾、婚灾，劳心劳力，昆仲朋友间多烦扰。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐官杀：大凶。范围：官司、口舌、破财、病灾、婚灾，劳心劳力，昆仲朋友间多烦扰，女命为夫劳苦。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = True And yearStemGods(age) = "比" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐印：大吉。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，经商或偏业可获利，且能得贵人扶持，日趋繁荣，可利用他业掌运，或遇提拔之喜。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = False And yearStemGods(age) = "比" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐比劫：大凶。范围：官司、口舌、破财、病灾、婚灾，为亲朋蒙受损害，或合作事业中途解散，兄弟间多矛盾，夫妻间多怒怨，父缘薄。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = False And yearStemGods(age) = "比" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐食伤：吉兆。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，万事顺利，食禄丰厚，有创业之才，唯为钱财苦恼。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = False And yearStemGods(age) = "比" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐才：大吉。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，得财利，诸事顺利。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = False And yearStemGods(age) = "比" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐官杀：大吉。范围：多得兄弟姐妹及朋友助益，竞争得利得名，富裕，争权夺利，是非滋生不绝，但主正论，得人信仰。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag17 = False And yearStemGods(age) = "比" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年比肩坐印：大凶。范围：官司、口舌、破财、病灾、婚灾，压力，经营损失，枉费心力，万事不顺，居无定所，工作无固定岗位，有婚变之灾。" & vbNewLine
            End If
            ' This is the 劫 block under SpareFlag18. Gender2 matters only for 食/伤 and 才/财 when the
            ' flag is True, and for 印/枭 when it is False.
            If age > 15 And FourPillarsChart.SpareFlag18 = True And yearStemGods(age) = "劫" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐比劫：大吉。范围：勤劳致富，竞争得利，手足相助，病除身愈。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = True And yearStemGods(age) = "劫" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐食伤：大凶。范围：争斗、破财、官灾、病灾、婚灾、好赌、贫穷，男命不利妻儿。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐食伤：大凶。范围：争斗、破财、官灾、病灾、婚灾、好赌、贫穷。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = True And yearStemGods(age) = "劫" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐才：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，钱财难聚，男命不利婚姻。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐才：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，钱财难聚，女命会因财引起官司口舌。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = True And yearStemGods(age) = "劫" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐官杀：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，钱财难聚，凡事多成多败，虽具备发达条件，惜不得遇，即使成功终告失败。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = True And yearStemGods(age) = "劫" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐印：不吉。范围：勤劳致富，竞争得利，手足相助，有长辈贵人扶持，逐渐招来好运。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = False And yearStemGods(age) = "劫" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐比劫：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，父亲健康欠佳，钱财难聚，为财惹祸，富而不久，合作事业失败，谋事难成。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = False And yearStemGods(age) = "劫" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐食伤：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，父亲健康欠佳，钱财难聚，为财惹祸，富而不久，合作事业失败，谋事难成。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = False And yearStemGods(age) = "劫" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐才：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，为亲友之事烦恼。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = False And yearStemGods(age) = "劫" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐官杀：大吉。范围：勤劳致富，竞争得利，手足相助，病除身愈。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag18 = False And yearStemGods(age) = "劫" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐印：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，职业不稳定，生活不安定，经营副业多失败，男命易冷落妻子。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年劫财坐印：大凶。范围：争斗、破财、官灾、病灾、婚灾、贫穷，职业不稳定，生活不安定，经营副业多失败。" & vbNewLine
                End If
            End If
            ' This is the 枭 block under SpareFlag16. Gender splits occur only on 食/伤 when the flag
            ' is True and on 印/枭 when it is False.
            If age > 15 And FourPillarsChart.SpareFlag16 = True And yearStemGods(age) = "枭" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐比劫：小吉。范围：偏业、学术、荣誉、地位，贵人暗而不明，劳碌辛酸，常遇波折，经营副业每多损失。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = True And yearStemGods(age) = "枭" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年枭坐食伤：凶兆。范围：病灾、疤痕、破财、休学、失业、克子女，经济不佳，生计困难，家里频发灾害，有破家人散等凶祸。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年枭坐食伤：凶兆。范围：病灾、疤痕、破财、休学、失业、克子女，经济不佳，生计困难，家庭频发灾害，有破家人散等凶祸，女命不利夫。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = True And yearStemGods(age) = "枭" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐才：大凶。范围：病灾、疤痕、破财、休学、失业、克子女，家道萧条，谋事不遇，有招致损失之虑。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = True And yearStemGods(age) = "枭" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐官杀：大吉。范围：偏业、学术、荣誉、地位，吉祥发达，广交多利，稳重塌实，易掌财得位，权力俱重。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = True And yearStemGods(age) = "枭" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐印：大吉。范围：偏业、学术、荣誉、地位，贵人提拔，公职升迁，得利扬名，出人头地，有兼营两种事业或管理两家权力之暗示。但要防过分自信。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = False And yearStemGods(age) = "枭" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐比劫：小凶。范围：病灾、疤痕、破财、休学、失业、克子女，辛苦不断，合作事业双双皆无收获，独营方佳，婚姻不顺。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = False And yearStemGods(age) = "枭" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐食伤：小吉。范围：偏业、学术、荣誉、地位，有信誉，受人尊敬，但会受长辈挈肘，本身不得自由，女命生产不顺或与子女有祸。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = False And yearStemGods(age) = "枭" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐才：吉兆。范围：偏业、学术、荣誉、地位，贵人明显，事业繁忙，家庭圆满，能获长辈或长官提拔，发达迅速，若为偏业可获厚利，艺术方面亦能扬名。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = False And yearStemGods(age) = "枭" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年枭坐官杀：大凶。范围：病灾、疤痕、破财、休学、失业、克子女，入不敷出，易被人利用，不但无功，反而遭害。若柱有贵神可化凶为吉。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag16 = False And yearStemGods(age) = "枭" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年枭坐印：大凶。范围：病灾、疤痕、破财、休学、失业、克子女，生活不稳定，易招盗贼，离家外出，辛苦奔波，且受人欺凌。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年枭坐印：大凶。范围：病灾、疤痕、破财、休学、失业、克子女，生活不稳定，易招盗贼，离家外出，辛苦奔波，且受人欺凌，女命有凌夫之嫌，且子女缘薄。" & vbNewLine
                End If
            End If
            ' This is the 印 block under SpareFlag15. Its True half splits by gender for 才/财, 官/杀
            ' and 印/枭, while its False half never does.
            If age > 15 And FourPillarsChart.SpareFlag15 = True And yearStemGods(age) = "印" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐比劫：吉兆。范围：学历、名利、地位、靠山、贵人。对兄弟朋友善于尽力，万事顺达，但利润有限。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = True And yearStemGods(age) = "印" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐食伤：凶兆。范围：休学、失业、损名、贫苦、疾病，名败利破，百事挫折，与母亲不和。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = True And yearStemGods(age) = "印" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐才：大凶。范围：休学、失业、损名、贫苦、牢狱、疾病，谋事难遇良机，失利伤权，金钱缺乏，忧愁接踵而至，男命母妻不和。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐才：大凶。范围：休学、失业、损名、贫苦、牢狱、疾病，谋事难遇良机，失利伤权，金钱缺乏，忧愁接踵而至。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = True And yearStemGods(age) = "印" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐官杀：大吉。范围：学历、名利、地位、靠山、贵人，能忍辱负重，或获得意外大功，为发达之命。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐官杀：大吉。范围：学历、名利、地位、靠山、贵人，能忍辱负重，或获得意外大功，为发达之命，女命助夫。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = True And yearStemGods(age) = "印" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐印：大吉。范围：学历、名利、地位、靠山、贵人，信用、事业卓著，能忍让，家庭和睦，幸运发达。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年印坐印：大吉。范围：学历、名利、地位、靠山、贵人，信用、事业卓著，能忍让，家庭和睦，幸运发达，女命可配敦厚佳婿，或产麒麟之子。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = False And yearStemGods(age) = "印" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐比劫：小凶。范围：休学、失业、损名、贫苦、懒惰、疾病，虽业务兴隆，因慈善而为亲朋招致损失。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = False And yearStemGods(age) = "印" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐食伤：吉兆。范围：学历、名利、地位、靠山、贵人，受人尊敬，可得提拔。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = False And yearStemGods(age) = "印" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐才：大吉。范围：学历、名利、地位、靠山、贵人，家庭美满，业务繁忙，利益丰厚。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = False And yearStemGods(age) = "印" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐官杀：不吉。范围：休学、失业、损名、贫苦、懒惰、疾病，自尊心过强，欲望高失望大，职业不定，劳苦不断，且子女缘薄。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag15 = False And yearStemGods(age) = "印" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年印坐印：大凶。范围：休学、失业、损名、贫苦、懒惰、疾病，不满足一业，但无决断力，常遭失败，多愁善感，且子女缘薄。" & vbNewLine
            End If
            ' This is the 财 block under SpareFlag22, the same flag the second and third rules of
            ' this loop test, so one chart setting picks both the triad notes and this table's
            ' texts. Its True half has no gender split, and its False half splits on 才/财 and 官/杀.
            If age > 15 And FourPillarsChart.SpareFlag22 = True And yearStemGods(age) = "财" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐比劫：大凶。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，父亲破败，家庭纷扰，有突变之兆。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = True And yearStemGods(age) = "财" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐食伤：大吉。范围：富裕、事业有成、多才多艺，生涯顺遂，多利多益，大富之兆，可得父亲帮助，宦途顺利，经商营业繁荣。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = True And yearStemGods(age) = "财" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐才：大吉。范围：富裕、事业有成、多才多艺，富有经济头脑，发达于他乡，尤其月干见偏才者更佳。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = True And yearStemGods(age) = "财" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐官杀：吉带凶。范围：富裕、事业有成、多才多艺，得父亲之爱，众人之助，诸事发达，本人责任观念甚强，为其美德，但暗中被小人陷害，需加防范。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = True And yearStemGods(age) = "财" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐印：凶兆。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，能得小利，但劳苦不绝，且易受他人拖累。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = False And yearStemGods(age) = "财" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐比劫：大吉。范围：富裕、事业有成、多才多艺，暗示生意兴隆，经营工商可获厚利，并有兼营第二职业之倾向。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = False And yearStemGods(age) = "财" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐食伤：吉兆。范围：富裕、事业有成、多才多艺，他人失败，反变为自己之利。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = False And yearStemGods(age) = "财" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年财坐才：不吉。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，与父缘薄，继承祖业易有纷争。男命易生色情风波。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年财坐才：不吉。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，与父缘薄，继承祖业易有纷争。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = False And yearStemGods(age) = "财" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年财坐官杀：不吉。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，与父缘薄，经营工商业可获利，但辛劳备至，且为女人而散财。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年财坐官杀：不吉。范围：贫苦、疾病、婚灾，玩世不恭，铺张浪费，与父缘薄，经营工商业可获利，但辛劳备至，女命易产生错误婚配。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag22 = False And yearStemGods(age) = "财" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年财坐印：吉兆。范围：富裕、事业有成、多才多艺，天赐之福，幸福圆满，享受平生。" & vbNewLine
            End If
            ' This is the 才 block under SpareFlag21, also shared with the triad rules. Its True
            ' half splits by gender on 比/劫, 才/财 and 官/杀, and its False half never does.
            If age > 15 And FourPillarsChart.SpareFlag21 = True And yearStemGods(age) = "才" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐比劫：不吉。范围：贫困、辛苦、疾病、婚灾，父业衰微，男命克妻。防止财力有碍或者财气不顺，要么是父亲、妻子方面有不愉快的事情发生。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐比劫：不吉。范围：贫困、辛苦、疾病、婚灾，父业衰微，女命破财。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = True And yearStemGods(age) = "才" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐食伤：大吉。范围：富贵、健康、事业有成，得妻助力，子嗣贤孝，幸福发达。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = True And yearStemGods(age) = "才" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐才：大吉。范围：富贵、健康、事业有成，商业兴隆，信用卓著，财源茂盛，但有克母之兆，男命婚姻美满。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐才：大吉。范围：富贵、健康、事业有成，商业兴隆，信用卓著，财源茂盛，但有克母之兆，女命不利子女。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = True And yearStemGods(age) = "才" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐官杀：大吉。范围：富贵、健康、事业有成，品性端正，素孚众望，蒙上提拔，得下援助，职位高升，获取财利。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年才坐官杀：大吉。范围：富贵、健康、事业有成，品性端正，素孚众望，蒙上提拔，得下援助，职位高升，获取财利，女命必配佳婿，家庭美满。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = True And yearStemGods(age) = "才" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐印：半吉凶。范围：贫困、辛苦、疾病、婚灾，耐力较小，欠诚实，但广交朋友，人缘佳，从事偏业，如：保险、建材、股票等可获大利。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = False And yearStemGods(age) = "才" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐比劫：大吉。范围：富贵、健康、事业有成，商业兴隆，男命婚缘好，女命助夫得力。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = False And yearStemGods(age) = "才" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐食伤：大凶。范围：贫困、辛苦、疾病、婚灾、破财，生意不振，子女不宁，父母不安。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = False And yearStemGods(age) = "才" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐才：大凶。范围：贫困、辛苦、疾病、婚灾、破财，生意失意，事业倒退。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = False And yearStemGods(age) = "才" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐官杀：大凶。范围：贫困、辛苦、疾病、婚灾、官灾、牢狱，工作压力大，烦恼多，损失大。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag21 = False And yearStemGods(age) = "才" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年才坐印：小吉。范围：富贵、健康、事业有成，工作顺利，有升职之喜，且利名声。" & vbNewLine
            End If
            ' This is the 伤 block under SpareFlag20. Gender splits occur on 比/劫 and 才/财 when the
            ' flag is True, and on 食/伤 and 才/财 when it is False.
            If age > 15 And FourPillarsChart.SpareFlag20 = True And yearStemGods(age) = "伤" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐比劫：吉。范围：升迁、富裕，理财高手，工作得力，财运很好，男命婚缘好。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐比劫：吉。范围：升迁、富裕，理财高手，工作得力，财运很好。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = True And yearStemGods(age) = "伤" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐食伤：大吉。范围：升迁、富裕，理财高手，能腾达发财，经营能力强，手段高，财源茂盛。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = True And yearStemGods(age) = "伤" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐才：大吉。范围：升迁、富裕，理财高手，能腾达发财，男命可得妻助。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐才：大吉。范围：升迁、富裕，理财高手，能腾达发财。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = True And yearStemGods(age) = "伤" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐官杀：凶兆。范围：官灾、失业、病灾、伤残，有恶作剧及讽刺骂人之癖，万事涩滞，权柄得而复失，夫妻别离。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = True And yearStemGods(age) = "伤" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐印：小凶。范围：官灾、失业、病灾、伤残，本业成功则副业失败，副业成功则本业失败，或长辈失败，累致自己破败，吉凶并存。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = False And yearStemGods(age) = "伤" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐比劫：不吉。范围：官灾、失业、病灾、伤残，家庭不和，亲属不睦，婚姻不顺。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = False And yearStemGods(age) = "伤" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐食伤：大凶。范围：官灾、失业、病灾、伤残，辛苦不绝，事多反复，亲人反目。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐食伤：大凶。范围：官灾、失业、病灾、伤残，辛苦不绝，事多反复，亲人反目，女命则被丈夫冷落。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = False And yearStemGods(age) = "伤" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐才：小凶。范围：官灾、失业、病灾、伤残，精神不爽，甚防怪异之色情或者情感勾引。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年伤坐才：小凶。范围：官灾、失业、病灾、伤残，精神不爽，甚防怪异之色情或者情感勾引，女命不利丈夫。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = False And yearStemGods(age) = "伤" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐官杀：凶兆。范围：官灾、失业、病灾、伤残，辛苦不绝，有恩亦无功，且遭人非议、毁谤，甚至冤狱，夫妻有离别之兆。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag20 = False And yearStemGods(age) = "伤" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年伤坐印：吉兆。范围：升迁、富裕，事业顺利，得贵人助。" & vbNewLine
            End If
            ' This is the 食 block under SpareFlag19, the last of the ten. Gender splits occur on
            ' 比/劫 and 才/财 when the flag is True, and only on 官/杀 when it is False.
            If age > 15 And FourPillarsChart.SpareFlag19 = True And yearStemGods(age) = "食" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐比劫：吉兆。范围：平安、福气、才华、财源，能兴家立业，得贵人助，对兄弟朋友多情义，财源与艳福特佳。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐比劫：吉兆。范围：平安、福气、才华、财源，能兴家立业，得贵人助，对兄弟朋友多情义，财源特佳。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = True And yearStemGods(age) = "食" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐食伤：大吉。范围：平安、福气、才华、财源，福禄丰厚，共同事业可获大利，不宜就任官职，否则是非多。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = True And yearStemGods(age) = "食" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐才：大吉。范围：平安、福气、才华、财源，六亲和睦，进取有功。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐才：大吉。范围：平安、福气、才华、财源，六亲和睦，进取有功，女人可得子嗣。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = True And yearStemGods(age) = "食" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐官杀：大凶。范围：疾病、劳累、贫苦，易生祸端，诸事不顺，且性易怒，脾气不好。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = True And yearStemGods(age) = "食" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐印：大凶。范围：疾病、劳累、贫苦，多成多败，诸事不顺，若同柱有贵人，可化凶为吉。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = False And yearStemGods(age) = "食" And (yearBranchGods(age) = "比" Or yearBranchGods(age) = "劫") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐比劫：小凶。范围：疾病、破财、劳累、贫苦，可继承家业或遗产，并有因祸得福之象。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = False And yearStemGods(age) = "食" And (yearBranchGods(age) = "食" Or yearBranchGods(age) = "伤") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐食伤：大凶。范围：疾病、破财、劳累、贫苦，事业每至中途而障碍频生，且易为子女所累。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = False And yearStemGods(age) = "食" And (yearBranchGods(age) = "才" Or yearBranchGods(age) = "财") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐才：凶兆。范围：疾病、破财、劳累、贫苦，退学失业，子女拖累，身弱多病，降职官灾。" & vbNewLine
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = False And yearStemGods(age) = "食" And (yearBranchGods(age) = "官" Or yearBranchGods(age) = "杀") Then
                If BaziChart.Gender2 = "男" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐官杀：小吉。范围：平安、福气、才华、财源，操行端正，安分守己，获众人信任，福力增强。" & vbNewLine
                End If
                If BaziChart.Gender2 = "女" Then
                    SenaryValues(age) = SenaryValues(age) & "　　流年食坐官杀：小吉。范围：平安、福气、才华、财源，操行端正，安分守己，获众人信任，福力增强，女命可配佳婿，家庭幸福。" & vbNewLine
                End If
            End If
            If age > 15 And FourPillarsChart.SpareFlag19 = False And yearStemGods(age) = "食" And (yearBranchGods(age) = "印" Or yearBranchGods(age) = "枭") Then
                SenaryValues(age) = SenaryValues(age) & "　　流年食坐印：大吉。范围：平安、福气、才华、财源，诚实信用，博得赞誉，且得贵人扶持，业务繁荣，万事顺遂，事业发达。" & vbNewLine
            End If
            ' Twelve star notes follow, each keyed on how far the year branch lies after
            ' PillarNames(2) in the order 子 丑 寅 … 亥 used by the lists. This one is offset 0, the
            ' same branch. The others use offsets 6, 11, 5, 10, 4, 8, 2, 7, 9, 3 and 1, all
            ' different. Above age 15, exactly one of the twelve is therefore added each year when
            ' both branches are among the twelve listed.
            If age > 15 And yearBranches(age) = BaziChart.PillarNames(2) Then
                SenaryValues(age) = SenaryValues(age) & "　　太岁入运多忧愁，婚姻败帛莫强求，口舌疾病难脱身，走失行人不回头，劝君莫把官府进，闭门不出事可休。" & vbNewLine
            End If
            ' This is offset 6, the branch opposite PillarNames(2). A natal 寅 matches in 申 years,
            ' and a natal 申 matches in 寅 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "巳") Then
                SenaryValues(age) = SenaryValues(age) & "　　栏干大耗犯年冲，官司盗贼极易生，不然破败遭凶事，水火之灾落门庭，在外需防人拐骗，在家必防疾病生。" & vbNewLine
            End If
            ' This is offset 11, the branch just before PillarNames(2). Natal 子 matches 亥 years,
            ' and natal 丑 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "戌") Then
                SenaryValues(age) = SenaryValues(age) & "　　病符入局厄运生，天灾人祸身多病，办事处处心不顺，一天到晚无笑容，不怕你是硬身汉，也得用上好药功。" & vbNewLine
            End If
            ' This is offset 5. Natal 子 matches 巳 years, and natal 午 matches 亥 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "辰") Then
                SenaryValues(age) = SenaryValues(age) & "　　小耗遇之多烦恼，谨防灾祸小人告，官非易起气宜消，金银财帛多损耗，遇事速把贵人找，不然官司定要遭。" & vbNewLine
            End If
            ' This is offset 10, two branches back. Natal 子 matches 戌 years, and natal 寅 matches 子
            ' years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "酉") Then
                SenaryValues(age) = SenaryValues(age) & "　　吊客之年必有凶，谨防睡的枕头空，不是守丧便守病，必防亲人不太平，不是阴功修得深，也要阎王留人情。" & vbNewLine
            End If
            ' This is offset 4. Natal 子 matches 辰 years, and natal 申 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "卯") Then
                SenaryValues(age) = SenaryValues(age) & "　　命犯官符运气衰，是非无故找上来，闭门不出家中坐，不长疾病怕破财。" & vbNewLine
            End If
            ' The six-combination is decided by the helper rather than by a table, and only for
            ' ages 16 to 64. It is not one of the twelve offsets above, so it can add its note in
            ' the same year as any of them. This rule appends two lines at once.
            If age > 15 And age < 65 And LifeStageCalculator.IsBranchSixCombination(BaziChart.PillarNames(2), yearBranches(age)) Then
                SenaryValues(age) = SenaryValues(age) & "　　命逢六合运气行，出外求财保安宁，添人进口生贵子，吉庆有余喜重生，生意兴隆千倍利，营业茂盛事亨通。" & vbNewLine & _
                                    "　　当年遇六合，诸事逍遥过，添人又进口，出入贵人多。" & vbNewLine
            End If
            ' This is offset 8. Natal 子 matches 申 years, and natal 辰 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "未") Then
                SenaryValues(age) = SenaryValues(age) & "　　白虎入命祸非轻，血光之灾兼生病，不是内丧必外孝，不然天灾横祸生，白虎之年不太平，一年四季防不停。" & vbNewLine
            End If
            ' This is offset 2. Natal 子 matches 寅 years, and natal 戌 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "丑") Then
                SenaryValues(age) = SenaryValues(age) & "　　丧门之星遇岁上，不是破财定见丧，倘若家中无内孝，外孝也得见一场，求名谋望难如意，一年之内多悲伤。" & vbNewLine
            End If
            ' This is not a fixed offset. Counting 子 as 1, the natal and year positions sum to 5
            ' or 17, so 子 (1) pairs with 卯 (4) and 辰 (5) with 亥 (12). Only ages 23 to 49 qualify.
            ' For natal 子 and 午, the year branch is also three ahead, so the offset-3 note further
            ' down is added alongside this one.
            If age > 22 And age < 50 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "辰") Then
                SenaryValues(age) = SenaryValues(age) & "　　红鸾原是天喜星，逄吉发动必迎亲，男逢财神女逢官，不现婚嫁也添丁。" & vbNewLine
            End If
            ' This is offset 7. Natal 子 matches 未 years, and natal 巳 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "午") Then
                SenaryValues(age) = SenaryValues(age) & "　　紫微吉利星入命中，光照门庭福禄增，求名求利好安排，天宫化解不见凶，虽说无有高官坐，添人进口喜事逢。" & vbNewLine
            End If
            ' This is offset 9. Natal 子 matches 酉 years, and natal 卯 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "申") Then
                SenaryValues(age) = SenaryValues(age) & "　　天德福星喜洋洋，坐地生财财放光，凡事都遇贵人助，婚姻顺利定成双，求官求名必风顺，一举成名天下扬。" & vbNewLine
            End If
            ' This is offset 3. Natal 子 matches 卯 years, and natal 酉 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "子" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "寅") Then
                SenaryValues(age) = SenaryValues(age) & "　　太阴女吉男不祥，男女分论不可忘，女逢事事多如意，男遇需把口舌防，吉得亲友来扶助，凶者平地起风浪。" & vbNewLine
            End If
            ' This is offset 1, the branch just after PillarNames(2). Natal 子 matches 丑 years, and
            ' natal 亥 matches 子 years.
            If age > 15 And (BaziChart.PillarNames(2) = "子" And yearBranches(age) = "丑" _
                             Or BaziChart.PillarNames(2) = "丑" And yearBranches(age) = "寅" _
                             Or BaziChart.PillarNames(2) = "寅" And yearBranches(age) = "卯" _
                             Or BaziChart.PillarNames(2) = "卯" And yearBranches(age) = "辰" _
                             Or BaziChart.PillarNames(2) = "辰" And yearBranches(age) = "巳" _
                             Or BaziChart.PillarNames(2) = "巳" And yearBranches(age) = "午" _
                             Or BaziChart.PillarNames(2) = "午" And yearBranches(age) = "未" _
                             Or BaziChart.PillarNames(2) = "未" And yearBranches(age) = "申" _
                             Or BaziChart.PillarNames(2) = "申" And yearBranches(age) = "酉" _
                             Or BaziChart.PillarNames(2) = "酉" And yearBranches(age) = "戌" _
                             Or BaziChart.PillarNames(2) = "戌" And yearBranches(age) = "亥" _
                             Or BaziChart.PillarNames(2) = "亥" And yearBranches(age) = "子") Then
                SenaryValues(age) = SenaryValues(age) & "　　太阳之年大吉祥，出门谋事有人帮，家中喜事一件件，即使遇祸也无恙，哪怕路途遇风险，必有贵人化吉祥。" & vbNewLine
            End If
            ' The branch at PillarNames(8) must sit exactly two positions after PillarNames(6),
            ' taken as a plain difference with no wrap. The year branch must sit seven positions
            ' after PillarNames(6), with wrap. Day 3, hour 5, year 10 matches because 10 - 3 = 7,
            ' and day 9, hour 11, year 4 matches through 4 + 12 - 9 = 7. Day 11 with hour 1 gives
            ' -10, not 2, so it does not match. Only ages 18 to 64 qualify.
            If age > 17 And age < 65 _
                And BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) = 2 _
                And (BaziChart.GetBranchIndex(yearBranches(age)) - BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) = 7 Or BaziChart.GetBranchIndex(yearBranches(age)) + 12 - BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) = 7) Then
                SenaryValues(age) = SenaryValues(age) & "　　此年冲隔角煞，防牢狱之灾。" & vbNewLine
            End If
            ' The branch that StarRules.GetGuanfuBranch returns for PillarNames(2) must sit in
            ' PillarNames(4), (6) or (8) and must also be the year branch; ages 18 to 64.
            If (BaziChart.PillarNames(4) = StarRules.GetGuanfuBranch(BaziChart.PillarNames(2)) Or BaziChart.PillarNames(6) = StarRules.GetGuanfuBranch(BaziChart.PillarNames(2)) Or BaziChart.PillarNames(8) = StarRules.GetGuanfuBranch(BaziChart.PillarNames(2))) _
                And yearBranches(age) = StarRules.GetGuanfuBranch(BaziChart.PillarNames(2)) And age > 17 And age < 65 Then
                ' GetGuanfuBranch is evaluated four times with the same argument, because the
                ' non-short-circuit Or and And call it in every test.
                SenaryValues(age) = SenaryValues(age) & "　　命局有官符，此年再遇官符，防牢狱之灾。" & vbNewLine
            End If
            ' This rule and the next both need PillarWeights(1) below 15, PillarWeights(3) above
            ' 30, TenGodInStems(2) or BranchTenGodFlags(2, 2), a luck branch god of 杀, and ages 11
            ' to 74. This one adds a clash between the luck and year branches; the next adds a
            ' year branch god of 杀. A year meeting both gets both notes.
            If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(3) > 30 And (FourPillarsChart.TenGodInStems(2) Or FourPillarsChart.BranchTenGodFlags(2, 2)) And luckBranchGods(age) = "杀" And LifeStageCalculator.IsBranchClash(luckBranches(age), yearBranches(age)) And age > 10 And age < 75 Then
                SenaryValues(age) = SenaryValues(age) & "　　命局杀旺身弱，大运行杀运，与流年相冲，防疾病、意外灾祸等。" & vbNewLine
            End If
            If BaZiPatternDeterminer.PillarWeights(1) < 15 And BaZiPatternDeterminer.PillarWeights(3) > 30 And (FourPillarsChart.TenGodInStems(2) Or FourPillarsChart.BranchTenGodFlags(2, 2)) And luckBranchGods(age) = "杀" And yearBranchGods(age) = "杀" And age > 10 And age < 75 Then
                SenaryValues(age) = SenaryValues(age) & "　　命局杀旺身弱，大运行杀运，流年再遇杀，防疾病、意外灾祸等。" & vbNewLine
            End If
            ' This gives the position of each natal branch counted from the year branch, from 1 to
            ' 12: (natal - year + 1 + 12) Mod 12, with 0 turned into 12. Natal 5 in year 3 gives
            ' 15 Mod 12 = 3. The same branch gives 13 Mod 12 = 1. Natal 2 in year 3 gives 0, which
            ' becomes 12. The + 12 keeps the sum at 2 or more, so Mod never sees a negative.
            officerIndex(1) = (BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) - BaziChart.GetBranchIndex(yearBranches(age)) + 1 + 12) Mod 12
            officerIndex(2) = (BaziChart.GetBranchIndex(BaziChart.PillarNames(4)) - BaziChart.GetBranchIndex(yearBranches(age)) + 1 + 12) Mod 12
            officerIndex(3) = (BaziChart.GetBranchIndex(BaziChart.PillarNames(6)) - BaziChart.GetBranchIndex(yearBranches(age)) + 1 + 12) Mod 12
            officerIndex(4) = (BaziChart.GetBranchIndex(BaziChart.PillarNames(8)) - BaziChart.GetBranchIndex(yearBranches(age)) + 1 + 12) Mod 12
            Dim palaceOfficerIndex As Int16
            palaceOfficerIndex = (BaziChart.GetBranchIndex(BaziChart.LifePalacePillars(1)) - BaziChart.GetBranchIndex(yearBranches(age)) + 1 + 12) Mod 12
            If officerIndex(1) = 0 Then officerIndex(1) = 12
            If officerIndex(2) = 0 Then officerIndex(2) = 12
            If officerIndex(3) = 0 Then officerIndex(3) = 12
            If officerIndex(4) = 0 Then officerIndex(4) = 12
            If palaceOfficerIndex = 0 Then palaceOfficerIndex = 12
            ' Ages 0 and 1 get no closing lines. Later ages receive the four natal officers from
            ' DayOfficerNames in 年, 月, 日, 时 order, the palace star from LookupStarName, the year
            ' pillar from GetPillar, and twelve month entries.
            If age > 1 Then
                ' The twelve month entries come from GetBranchByOffset with the year stem,
                ' LastBranch and offsets 0 through 11 for 正月 to 十二月. They therefore change from
                ' year to year only through the year stem and whatever LastBranch holds.
                SenaryValues(age) = SenaryValues(age) & "　　此年八字临的十二神是：" & BaziChart.DayOfficerNames(officerIndex(1)) & "（年）、" & BaziChart.DayOfficerNames(officerIndex(2)) & "（月）、" & BaziChart.DayOfficerNames(officerIndex(3)) & "（日）、" & BaziChart.DayOfficerNames(officerIndex(4)) & "（时）" & vbNewLine & _
                                    "　　此年命宫临的十二神是：" & LookupStarName(BaziChart.LifePalacePillars(1), yearBranches(age)) & vbNewLine & _
                                    "　　此年小限是：" & GetPillar(yearStems(age), yearBranches(age)) & vbNewLine & _
                                    "　　此年流月限是：正月" & GetBranchByOffset(yearStems(age), LastBranch, 0) & "，二月" & GetBranchByOffset(yearStems(age), LastBranch, 1) & "，三月" & GetBranchByOffset(yearStems(age), LastBranch, 2) & _
                                    "，四月" & GetBranchByOffset(yearStems(age), LastBranch, 3) & "，五月" & GetBranchByOffset(yearStems(age), LastBranch, 4) & "，六月" & GetBranchByOffset(yearStems(age), LastBranch, 5) & _
                                    "，七月" & GetBranchByOffset(yearStems(age), LastBranch, 6) & "，八月" & GetBranchByOffset(yearStems(age), LastBranch, 7) & "，九月" & GetBranchByOffset(yearStems(age), LastBranch, 8) & _
                                    "，十月" & GetBranchByOffset(yearStems(age), LastBranch, 9) & "，十一月" & GetBranchByOffset(yearStems(age), LastBranch, 10) & "，十二月" & GetBranchByOffset(yearStems(age), LastBranch, 11) & vbNewLine
            End If
        Next
    End Sub
End Module
