' Derives stem-branch pillars for a chart by index arithmetic on HeavenlyStems (positions 1 to 10)
' and EarthlyBranches (1 to 12), wrapping sums back into those ranges and writing results to
' shared module state such as FetalPillars, LifePalacePillars, LuckPillars and
' LongTextA/LongTextB. The direction of a sequence comes from a gender flag paired with the yang
' or yin nature of the year. BuildYearlyNotes reads the LuckPillars that FillPillarCycle writes
' and the luck-start values that ComputeBirthDateTime sets, so it must run after both. Smaller
' helpers check a year-month table, label a stem relation and check a registration key.
Partial Module BaziChart

    ''' <summary>
    ''' Returns Short 1 or 0 rather than Boolean. Each year appears once in the table, so at most
    ''' one month of a given year matches, and any year before 1884 or after 2058 always gives 0.
    ''' VB's And and Or do not short-circuit, so every comparison is evaluated on each call.
    ''' </summary>
    Public Function IsSpecialYearMonth(ByRef yearNumber As Short, ByRef monthNumber As Short) As Short
        If (yearNumber = 1884 And monthNumber = 5) Or (yearNumber = 1887 And monthNumber = 4) Or (yearNumber = 1890 And monthNumber = 2) Or (yearNumber = 1892 And monthNumber = 6) Or (yearNumber = 1895 And monthNumber = 5) Or (yearNumber = 1898 And monthNumber = 3) Or (yearNumber = 1900 And monthNumber = 8) Or (yearNumber = 1903 And monthNumber = 5) Or (yearNumber = 1906 And monthNumber = 4) Or (yearNumber = 1909 And monthNumber = 2) Or (yearNumber = 1911 And monthNumber = 6) Or (yearNumber = 1914 And monthNumber = 5) Or (yearNumber = 1917 And monthNumber = 2) Or (yearNumber = 1919 And monthNumber = 7) Or (yearNumber = 1922 And monthNumber = 5) Or (yearNumber = 1925 And monthNumber = 4) Or (yearNumber = 1928 And monthNumber = 2) Or (yearNumber = 1930 And monthNumber = 6) Or (yearNumber = 1933 And monthNumber = 5) Or (yearNumber = 1936 And monthNumber = 3) Or (yearNumber = 1938 And monthNumber = 7) Or (yearNumber = 1941 And monthNumber = 6) Or (yearNumber = 1944 And monthNumber = 4) Or (yearNumber = 1947 And monthNumber = 2) Or (yearNumber = 1949 And monthNumber = 7) Or (yearNumber = 1952 And monthNumber = 5) Or (yearNumber = 1955 And monthNumber = 3) Or (yearNumber = 1957 And monthNumber = 8) Or (yearNumber = 1960 And monthNumber = 6) Or (yearNumber = 1963 And monthNumber = 4) Or (yearNumber = 1966 And monthNumber = 3) Or (yearNumber = 1968 And monthNumber = 7) Or (yearNumber = 1971 And monthNumber = 5) Or (yearNumber = 1974 And monthNumber = 4) Or (yearNumber = 1976 And monthNumber = 8) Or (yearNumber = 1979 And monthNumber = 6) Or (yearNumber = 1982 And monthNumber = 4) Or (yearNumber = 1984 And monthNumber = 10) Or (yearNumber = 1987 And monthNumber = 6) Or (yearNumber = 1990 And monthNumber = 5) Or (yearNumber = 1993 And monthNumber = 3) Or (yearNumber = 1995 And monthNumber = 8) Or (yearNumber = 1998 And monthNumber = 5) Or (yearNumber = 2001 And monthNumber = 4) Or (yearNumber = 2004 And monthNumber = 2) Or (yearNumber = 2006 And monthNumber = 7) Or (yearNumber = 2009 And monthNumber = 5) Or (yearNumber = 2012 And monthNumber = 4) Or (yearNumber = 2014 And monthNumber = 9) Or (yearNumber = 2017 And monthNumber = 6) Or (yearNumber = 2020 And monthNumber = 4) Or (yearNumber = 2023 And monthNumber = 2) Or (yearNumber = 2025 And monthNumber = 6) Or (yearNumber = 2028 And monthNumber = 5) Or (yearNumber = 2031 And monthNumber = 3) Or (yearNumber = 2033 And monthNumber = 11) Or (yearNumber = 2036 And monthNumber = 6) Or (yearNumber = 2039 And monthNumber = 5) Or (yearNumber = 2042 And monthNumber = 2) Or (yearNumber = 2044 And monthNumber = 7) Or (yearNumber = 2047 And monthNumber = 5) Or (yearNumber = 2050 And monthNumber = 3) Or (yearNumber = 2052 And monthNumber = 8) Or (yearNumber = 2055 And monthNumber = 6) Or (yearNumber = 2058 And monthNumber = 4) Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Classifies otherStem against dayStem by combining the relation string GetElementRelation
    ''' gives for their elements with whether their GetStemPolarity values match. Each
    ''' relation-and-polarity pair maps to one label, and the first matching test wins. If no test
    ''' matches, a full-width space is returned, so the result is still a single character.
    ''' </summary>
    Public Function GetTenGodRelation(ByRef dayStem As Object, ByRef otherStem As Object) As String
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "比和") And LifeStageCalculator.GetStemPolarity(dayStem) = LifeStageCalculator.GetStemPolarity(otherStem) Then Return "比"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "比和") And LifeStageCalculator.GetStemPolarity(dayStem) <> LifeStageCalculator.GetStemPolarity(otherStem) Then Return "劫"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "相克") And LifeStageCalculator.GetStemPolarity(dayStem) <> LifeStageCalculator.GetStemPolarity(otherStem) Then Return "才"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "相克") And LifeStageCalculator.GetStemPolarity(dayStem) = LifeStageCalculator.GetStemPolarity(otherStem) Then Return "财"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "相生") And LifeStageCalculator.GetStemPolarity(dayStem) <> LifeStageCalculator.GetStemPolarity(otherStem) Then Return "伤"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(dayStem), LifeStageCalculator.GetStemElement(otherStem)) = "相生") And LifeStageCalculator.GetStemPolarity(dayStem) = LifeStageCalculator.GetStemPolarity(otherStem) Then Return "食"
        ' From here the element arguments are reversed, so these tests ask how otherStem's element
        ' relates to dayStem's rather than the other way round.
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(otherStem), LifeStageCalculator.GetStemElement(dayStem)) = "相克") And LifeStageCalculator.GetStemPolarity(dayStem) <> LifeStageCalculator.GetStemPolarity(otherStem) Then Return "官"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(otherStem), LifeStageCalculator.GetStemElement(dayStem)) = "相克") And LifeStageCalculator.GetStemPolarity(dayStem) = LifeStageCalculator.GetStemPolarity(otherStem) Then Return "杀"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(otherStem), LifeStageCalculator.GetStemElement(dayStem)) = "相生") And LifeStageCalculator.GetStemPolarity(dayStem) <> LifeStageCalculator.GetStemPolarity(otherStem) Then Return "印"
        If (LifeStageCalculator.GetElementRelation(LifeStageCalculator.GetStemElement(otherStem), LifeStageCalculator.GetStemElement(dayStem)) = "相生") And LifeStageCalculator.GetStemPolarity(dayStem) = LifeStageCalculator.GetStemPolarity(otherStem) Then Return "枭"
        Return "　"
    End Function

    ''' <summary>
    ''' Shifts the given pillar forward by one stem and three branches. For example, stem index 10
    ''' becomes 11 and wraps to 1, and branch index 11 becomes 14 and wraps to 2. One subtraction
    ''' wraps correctly while the looked-up indexes are at most 10 and 12.
    ''' </summary>
    Public Sub SetYearPillar(ByRef stemText As String, ByRef branchText As String)
        Dim stemIndex As Short
        Dim branchIndex As Short
        stemIndex = GetStemIndex(stemText) + 1
        branchIndex = GetBranchIndex(branchText) + 3
        If stemIndex > 10 Then stemIndex = stemIndex - 10
        If branchIndex > 12 Then branchIndex = branchIndex - 12
        FetalPillars(0) = HeavenlyStems(stemIndex)
        FetalPillars(1) = EarthlyBranches(branchIndex)
    End Sub

    ''' <summary>
    ''' Keeps 1 fixed and reverses the rest of the cycle, so n from 2 to 12 becomes 14 − n: 2 maps
    ''' to 12 and 12 maps to 2. Anything outside 1–12 returns 0.
    ''' </summary>
    Public Function MapMonthIndex(ByRef monthIndex As Short) As Short
        If monthIndex = 1 Then Return 1
        If monthIndex = 2 Then Return 12
        If monthIndex = 3 Then Return 11
        If monthIndex = 4 Then Return 10
        If monthIndex = 5 Then Return 9
        If monthIndex = 6 Then Return 8
        If monthIndex = 7 Then Return 7
        If monthIndex = 8 Then Return 6
        If monthIndex = 9 Then Return 5
        If monthIndex = 10 Then Return 4
        If monthIndex = 11 Then Return 3
        If monthIndex = 12 Then Return 2
        Return 0
    End Function

    Public Sub SetMonthBranch(ByRef monthBranch As String, ByRef hourBranch As String)
        Dim offset As Short
        Dim branchIndex As Short
        ' The offset counts places from the hour branch to position 4. Index 4 gives 0, 1 gives 3,
        ' 5 gives 11 and 12 gives 4, so it stays in 0–11. The two tests are complementary, so
        ' exactly one of them sets it.
        If GetBranchIndex(hourBranch) > 4 Then
            offset = 12 - GetBranchIndex(hourBranch) + 4
        End If
        If GetBranchIndex(hourBranch) <= 4 Then
            offset = 4 - GetBranchIndex(hourBranch)
        End If
        ' Shifting the month branch back two places and wrapping puts it in 1–12 for
        ' MapMonthIndex. For example, index 3 becomes 1, and index 1 becomes −1 and then 11.
        branchIndex = GetBranchIndex(monthBranch) - 2
        If branchIndex <= 0 Then branchIndex = branchIndex + 12
        ' A mapped value of 1–12 plus an offset of 0–11 is at most 23, so one subtraction of 12
        ' wraps it. For example, month index 3 and hour index 1 give 1 + 3 = 4.
        branchIndex = MapMonthIndex(branchIndex) + offset
        If branchIndex > 12 Then branchIndex = branchIndex - 12
        LifePalacePillars(1) = EarthlyBranches(branchIndex)
    End Sub

    Public Sub SetMonthStem(ByRef stemText As String, ByRef branchText As String)
        Dim stemIndex As Short
        ' Turns the branch into a count of places from position 3, wrapped into 0–11: index 3
        ' gives 0 and index 1 gives 10.
        stemIndex = GetBranchIndex(branchText) - 3
        If stemIndex < 0 Then stemIndex = stemIndex + 12
        ' SetStemValueA fills the shared StemValueA that the next step reads, so this call must
        ' come first. The extra parentheses pass a copy of stemText, so the call cannot change the
        ' caller's variable even if its parameter is ByRef.
        SetStemValueA((stemText))
        stemIndex = StemValueA + stemIndex
        If stemIndex > 10 Then stemIndex = stemIndex - 10
        LifePalacePillars(0) = HeavenlyStems(stemIndex)
    End Sub

    Public Sub FillPillarCycle(ByRef stemText As String, ByRef branchText As String, ByRef yearBranch As String, ByRef genderFlag As Short)
        Dim stemIndexes(8) As Short
        Dim branchIndexes(8) As Short
        Dim yangYear As Short
        ' The branches listed are the six yang branches; any other text counts as yin.
        If yearBranch = "子" Or yearBranch = "寅" Or yearBranch = "辰" Or yearBranch = "午" Or yearBranch = "申" Or yearBranch = "戌" Then
            yangYear = 1
        Else : yangYear = 0
        End If
        Dim index As Short = 0
        ' A genderFlag of 1 with a yang year, or 0 with a yin year, steps forward starting one
        ' place past the given pillar; the opposite pairings step backward. A flag other than 0 or
        ' 1 runs neither loop, so both arrays stay zero and later become position 10 and 12.
        If (genderFlag = 1 And yangYear = 1) Or (genderFlag = 0 And yangYear = 0) Then
            Do While index <> 9
                stemIndexes(index) = GetStemIndex(stemText) + index + 1
                branchIndexes(index) = GetBranchIndex(branchText) + index + 1
                index = index + 1
            Loop
        End If
        If (genderFlag = 1 And yangYear = 0) Or (genderFlag = 0 And yangYear = 1) Then
            Do While index <> 9
                stemIndexes(index) = GetStemIndex(stemText) - index - 1
                branchIndexes(index) = GetBranchIndex(branchText) - index - 1
                index = index + 1
            Loop
        End If
        ' Adding the cycle length before Mod keeps backward values positive, since they drop at
        ' most 9 below the start index. A remainder of 0 maps to the last position because the
        ' tables are used from 1. For example, stem index 2 stepped back three places gives −1,
        ' then 9.
        index = 0
        Do While index <> 9
            stemIndexes(index) = stemIndexes(index) + 10
            stemIndexes(index) = stemIndexes(index) Mod 10
            If stemIndexes(index) = 0 Then stemIndexes(index) = 10
            branchIndexes(index) = branchIndexes(index) + 12
            branchIndexes(index) = branchIndexes(index) Mod 12
            If branchIndexes(index) = 0 Then branchIndexes(index) = 12
            index = index + 1
        Loop
        index = 0
        ' Each of the nine LuckPillars entries is a two-character string of stem then branch;
        ' BuildYearlyNotes later splits them apart with Mid.
        Do While index <> 9
            LuckPillars(index) = HeavenlyStems(stemIndexes(index)) + EarthlyBranches(branchIndexes(index))
            index = index + 1
        Loop
    End Sub

    ''' <summary>
    ''' Measures the span between the start moment and the term moment. It runs forward when the
    ''' polarity of the year branch agrees with GetGenderCode(Gender2), and backward otherwise. The
    ''' span is scaled so that 3 days count as one year, one day as four months and one hour as five
    ''' days.
    ''' </summary>
    Public Sub ComputeBirthDateTime(ByRef startYear As Short, ByRef startMonth As Short, ByRef startDay As Short, ByRef startHour As Short, ByRef startMinute As Short, ByRef termMonth As Short, ByRef termDay As Short, ByRef termHour As Short, ByRef termMinute As Short)
        ' 0.083333 is just under 1/12, so minutes × 0.083333 / 360 is close to minutes / 4320.
        ' Exactly 3 days, or 4320 minutes, gives 0.999996 rather than 1, so Int yields 0 years and
        ' the remainder flows into months, days and hours.
        Dim yearFactor As Single = 0.083333F
        Dim yangYear As Short
        ' The year branch is read from the shared PillarNames(2).
        If PillarNames(2) = "子" Or PillarNames(2) = "寅" Or PillarNames(2) = "辰" Or PillarNames(2) = "午" Or PillarNames(2) = "申" Or PillarNames(2) = "戌" Then
            yangYear = 1
        Else : yangYear = 0
        End If
        Dim dayDiff, minuteDiff As Short
        Dim monthValue, yearValue, hourValue, dayValue As Single
        Dim hourDiff, savedYear, savedMonth, savedDay, savedHour, savedMinute As Short
        Dim roundedValue As Short
        If (yangYear = 1 And GetGenderCode(Gender2) = 1) Or (yangYear = 0 And GetGenderCode(Gender2) = 0) Then
            ' The start fields are saved because the later steps change them through ByRef, and
            ' they are restored at the end. The term fields are not restored, so a borrow that
            ' lowers termHour or termDay stays visible to the caller.
            savedYear = startYear
            savedMonth = startMonth
            savedDay = startDay
            savedHour = startHour
            savedMinute = startMinute
            ' This is subtraction with borrow. A shortfall in minutes adds 60 and takes an hour,
            ' and a shortfall in hours adds 24 and takes a day. For example, start 10:50 and term
            ' 09:20 give 30 minutes, then 22 hours, and termDay drops by one.
            If termMinute >= startMinute Then
                minuteDiff = termMinute - startMinute
            Else : minuteDiff = termMinute + 60 - startMinute
                termHour = termHour - 1
            End If
            If termHour >= startHour Then
                hourDiff = termHour - startHour
            Else : hourDiff = termHour + 24 - startHour
                termDay = termDay - 1
            End If
            ' For the same month, the days are subtracted directly. Counting on from December
            ' takes 31 days and moves startYear on. Otherwise DaysInMonth(startMonth) supplies the
            ' month length. If no case applies, dayDiff keeps its default of 0.
            If termMonth = startMonth Then dayDiff = termDay - startDay
            If (startMonth = 12) And (termMonth <> startMonth) Then
                dayDiff = 31 - startDay + termDay
                startYear = startYear + 1
            End If
            If (startMonth < termMonth) And (startMonth <> 12) Then dayDiff = DaysInMonth(startMonth) - startDay + termDay
        Else
            savedYear = startYear
            savedMonth = startMonth
            savedDay = startDay
            savedHour = startHour
            savedMinute = startMinute
            ' This mirrors the forward case, measuring back from the start moment to the earlier
            ' term moment, so the borrows reduce startHour and startDay instead.
            If startMinute >= termMinute Then
                minuteDiff = startMinute - termMinute
            Else : minuteDiff = startMinute + 60 - termMinute
                startHour = startHour - 1
            End If
            If startHour >= termHour Then
                hourDiff = startHour - termHour
            Else : hourDiff = startHour + 24 - termHour
                startDay = startDay - 1
            End If
            If termMonth = startMonth Then dayDiff = startDay - termDay
            ' Going back from January uses December's 31 days and the previous year; otherwise the
            ' month before startMonth is used. For example, startMonth 3, startDay 4 and termDay
            ' 25 give 7 if DaysInMonth(2) is 28.
            If (startMonth = 1) And (termMonth <> startMonth) Then
                dayDiff = 31 + startDay - termDay
                startYear = startYear - 1
            End If
            If (startMonth > termMonth) And (startMonth <> 1) Then dayDiff = DaysInMonth(startMonth - 1) + startDay - termDay
        End If
        ' Example: 1 day 12 hours is 2160 minutes, about 0.499998 years, giving 0 years, 5 months,
        ' 29 days and an hour value near 23.98. That hour rounds to 24 and carries into the day,
        ' which then rounds to 31. DaysToLuckStart becomes 1 and MonthsToLuckStart 6.
        Dim totalDays As Single = (dayDiff + ((minuteDiff / 60) + hourDiff) / 24)
        Dim totalHours As Single = (totalDays * 24.0)
        Dim totalMinutes As Single = (totalHours * 60.0)
        yearValue = (totalMinutes * yearFactor / 360.0)
        ' Each fractional part is rescaled to the next unit: year fraction × 12 gives months,
        ' month fraction × 30 gives days, and day fraction × 24 gives hours. Months are therefore
        ' taken as 30 days and years as 360.
        monthValue = ((yearValue - Int(yearValue)) * 360.0 / 30.0)
        dayValue = ((monthValue - Int(monthValue)) * 30.0)
        hourValue = ((dayValue - Int(dayValue)) * 24.0)
        If Int(hourValue + 0.5) = 24 Then
            hourValue = 0
            dayValue = dayValue + 1
        Else
            roundedValue = Int(hourValue + 0.5)
        End If
        If Int(dayValue + 0.5) = 31 Then
            dayValue = 1
            DaysToLuckStart = 1
            monthValue = monthValue + 1
        Else : DaysToLuckStart = Int(dayValue)
        End If
        ' MonthsToLuckStart and YearsToLuckStart are read here, before the carries below. Only LuckStartYear
        ' reflects a month that overflows into a year.
        MonthsToLuckStart = Int(monthValue)
        YearsToLuckStart = Int(yearValue)
        ' These carries add the span to the birth moment in TrueSolarHour, LunarBirthDay and
        ' LunarBirthMonth. Hours past 24 add a day, days past 30 add a month, and months past 12
        ' add a year. For example, LunarBirthMonth 10 with monthValue 5.4 gives 15, so
        ' LuckStartYear ends one year later.
        If TrueSolarHour + Int(hourValue + 0.5) < 24 Then
            roundedValue = startHour + Int(hourValue + 0.5)
        Else : roundedValue = startHour + Int(hourValue) - 24
            dayValue = dayValue + 1
        End If
        If LunarBirthDay + Int(dayValue) <= 30 Then
            roundedValue = LunarBirthDay + Int(dayValue)
        Else : roundedValue = LunarBirthDay + Int(dayValue) - 30
            monthValue = monthValue + 1
        End If
        If LunarBirthMonth + Int(monthValue) <= 12 Then
            roundedValue = LunarBirthMonth + Int(monthValue)
        Else : roundedValue = LunarBirthMonth + Int(monthValue) - 12
            yearValue = yearValue + 1.0
        End If
        LuckStartYear = LunarBirthYear + Int(yearValue)
        startYear = savedYear
        startMonth = savedMonth
        startDay = savedDay
        startHour = savedHour
        startMinute = savedMinute
    End Sub

    Public Sub BuildYearlyNotes()
        ' These arrays hold indexes 0 to 91. The loops index up to 79 + startAge, and the
        ' look-ahead at age + 1 reaches 80 + startAge, so they stay in range while startAge is at
        ' most 11.
        Dim luckStems(91) As String
        Dim luckBranches(91) As String
        Dim yearStems(91) As String
        Dim yearBranches(91) As String
        Dim noteCount As Short = 0
        Do While noteCount <> 4
            ElementNames(noteCount) = ""
            noteCount = noteCount + 1
        Loop
        Dim age, branchIndex, startAge As Short
        ' startAge is YearsToLuckStart, plus one while the luck-change date is before LunarBirthMonth/LunarBirthDay.
        If (LuckChangeMonth < LunarBirthMonth) Or (LuckChangeMonth = LunarBirthMonth And LuckChangeDay < LunarBirthDay) Then
            startAge = YearsToLuckStart + 1
        Else
            startAge = YearsToLuckStart
        End If
        age = 0
        Dim yearNumber, luckIndex As Short
        ' Ages up to startAge use PillarNames(3) and PillarNames(4); after that, each ten-year
        ' block takes the next LuckPillars entry. For example, with startAge 4, ages 5–14 use
        ' LuckPillars(0) and ages 15–24 use LuckPillars(1).
        Do While age <> 80 + startAge
            If age <= startAge Then
                luckStems(age) = PillarNames(3)
                luckBranches(age) = PillarNames(4)
            End If
            If age > startAge And age <= startAge + 10 Then
                luckStems(age) = Mid(LuckPillars(0), 1, 1)
                luckBranches(age) = Mid(LuckPillars(0), 2, 1)
            End If
            If age > startAge + 10 And age <= startAge + 20 Then
                luckStems(age) = Mid(LuckPillars(1), 1, 1)
                luckBranches(age) = Mid(LuckPillars(1), 2, 1)
            End If
            If age > startAge + 20 And age <= startAge + 30 Then
                luckStems(age) = Mid(LuckPillars(2), 1, 1)
                luckBranches(age) = Mid(LuckPillars(2), 2, 1)
            End If
            If age > startAge + 30 And age <= startAge + 40 Then
                luckStems(age) = Mid(LuckPillars(3), 1, 1)
                luckBranches(age) = Mid(LuckPillars(3), 2, 1)
            End If
            If age > startAge + 40 And age <= startAge + 50 Then
                luckStems(age) = Mid(LuckPillars(4), 1, 1)
                luckBranches(age) = Mid(LuckPillars(4), 2, 1)
            End If
            If age > startAge + 50 And age <= startAge + 60 Then
                luckStems(age) = Mid(LuckPillars(5), 1, 1)
                luckBranches(age) = Mid(LuckPillars(5), 2, 1)
            End If
            If age > startAge + 60 And age <= startAge + 70 Then
                luckStems(age) = Mid(LuckPillars(6), 1, 1)
                luckBranches(age) = Mid(LuckPillars(6), 2, 1)
            End If
            If age > startAge + 70 And age <= startAge + 80 Then
                luckStems(age) = Mid(LuckPillars(7), 1, 1)
                luckBranches(age) = Mid(LuckPillars(7), 2, 1)
            End If
            ' The year pillar moves one stem and one branch per age from PillarNames(1) and
            ' PillarNames(2). For example, stem index 7 at age 13 gives 20, then 0 after Mod, and
            ' 0 maps to 10.
            Dim stemIndex As Short = GetStemIndex(PillarNames(1)) + age
            If stemIndex > 10 Then stemIndex = stemIndex Mod 10
            If stemIndex = 0 Then stemIndex = 10
            branchIndex = GetBranchIndex(PillarNames(2)) + age
            If branchIndex > 12 Then branchIndex = branchIndex Mod 12
            If branchIndex = 0 Then branchIndex = 12
            yearBranches(age) = EarthlyBranches(branchIndex)
            yearStems(age) = HeavenlyStems(stemIndex)
            age = age + 1
        Loop
        noteCount = 0
        age = 0
        Do While age <> 80 + startAge
            ' / is floating-point division, and assigning to Short rounds half to even. With
            ' startAge 4, age 19 gives 1.5 and luckIndex 2, and age 29 gives 2.5 and also
            ' luckIndex 2. Ages before the first block are clamped to 0.
            luckIndex = Int(age - startAge) / 10
            If luckIndex < 0 Then luckIndex = 0
            Dim sameAsYear As Boolean = (luckStems(age) = yearStems(age)) And (luckBranches(age) = yearBranches(age))
            ' This looks one age ahead because a block's first age, where (age − startAge) Mod 10
            ' is 0, still holds the previous block's luck pillar.
            Dim sameAsNext As Boolean = (age - startAge) Mod 10 = 0 And luckStems(age + 1) = yearStems(age) And luckBranches(age + 1) = yearBranches(age)
            ' Because / is floating-point, (age − startAge) / 10 * 10 equals age − startAge once
            ' rounded to Short, so yearNumber moves one per age. For example, a difference of 13
            ' adds 13.
            yearNumber = LuckStartYear + (age - startAge) / 10 * 10
            If sameAsYear Or (sameAsNext And LifeStageCalculator.GetGanzhiName(yearNumber) = LuckPillars(luckIndex)) Then
                ' + binds tighter than &, so BaseYear and age are added as numbers before the text
                ' is joined, giving their sum, then 年, then the age.
                ElementNames(noteCount) = AlmanacNotes.BaseYear + age & "年" & age & "岁时岁运并临。 "
                noteCount = noteCount + 1
            End If
            age = age + 1
        Loop
    End Sub

    Public Sub FillLuckPillars(ByRef genderFlag As Short, ByRef yearNumber As Short, ByRef stemText As String, ByRef branchText As String)
        ' A genderFlag of 1 with an even yearNumber, or 0 with an odd one, steps forward; every
        ' other combination steps backward. Entries 1 to 100 of LongTextA and LongTextB receive
        ' the stem and branch that many places away, and entry 0 is not written.
        If (genderFlag = 1 And yearNumber Mod 2 = 0) Or (genderFlag = 0 And yearNumber Mod 2 = 1) Then
            Dim startStem As Short = GetStemIndex(stemText)
            Dim startBranch As Short = GetBranchIndex(branchText)
            For offset As Short = 1 To 100
                ' Mod wraps forward steps, and a result of 0 becomes the last position. For
                ' example, start stem 9 at offset 1 gives 0, so 10.
                Dim stemIndex As Short = (startStem + offset) Mod 10
                Dim branchIndex As Short = (startBranch + offset) Mod 12
                If stemIndex = 0 Then stemIndex = 10
                If branchIndex = 0 Then branchIndex = 12
                LongTextA(offset) = HeavenlyStems(stemIndex)
                LongTextB(offset) = EarthlyBranches(branchIndex)
            Next
        Else
            Dim startStem As Short = GetStemIndex(stemText)
            Dim startBranch As Short = GetBranchIndex(branchText)
            For offset As Short = 1 To 100
                ' Repeated addition wraps backward steps however far below 1 they fall, since
                ' offset reaches 100. For example, start stem 3 at offset 15 gives −12, then −2,
                ' then 8.
                Dim stemIndex As Short = startStem - offset
                Do While stemIndex <= 0
                    stemIndex = stemIndex + 10
                Loop
                Dim branchIndex As Short = startBranch - offset
                Do While branchIndex <= 0
                    branchIndex = branchIndex + 12
                Loop
                LongTextA(offset) = HeavenlyStems(stemIndex)
                LongTextB(offset) = EarthlyBranches(branchIndex)
            Next
        End If
    End Sub

    Public Function VerifyRegistrationKey(ByRef sourceText As String, ByRef keyText As String) As Boolean
        ' Either text being empty returns False at once. Otherwise characters 5 to 12 of the built
        ' key must equal keyText, ignoring case.
        If Len(sourceText) = 0 Or Len(keyText) = 0 Then
            VerifyRegistrationKey = False
            Exit Function
        End If
        Dim transformedText As String = TextTransformer.Transform(sourceText)
        ' BuildKey leaves its result in KeyStore.KeyText, which the comparison reads, so it must
        ' run first.
        KeyStore.BuildKey(transformedText)
        If UCase(Mid(KeyStore.KeyText, 5, 8)) = UCase(keyText) Then
            ' On a match KeyStore.KeyText is overwritten with a fixed string; on a mismatch the
            ' built key is left in place.
            KeyStore.KeyText = "a@^*(^*ga$(&%io"
            VerifyRegistrationKey = True
        Else : VerifyRegistrationKey = False
        End If
    End Function

End Module
