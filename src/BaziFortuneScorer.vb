''' <summary>
''' Builds a year-by-year text table of five-element scores from the chart held in BaziChart.
''' BuildFortuneReport first settles, for each age, the luck pillar in force and the year pillar. In
''' a second pass it turns each pillar into five element weights through ApplyPillarElements, which
''' writes into the shared PillarElements array that the caller reads straight after each call. The
''' weights of both pillars plus the BaZiPatternDeterminer.BranchTally values are summed into
''' ElementCounts for that age and split into same-kind and other-kind totals against the element of
''' PillarNames(5). Each age then becomes one line of ReportText, with a heading line opening each
''' ten-year block; BaziChart, AlmanacNotes and BranchTally are only read here, so they must hold
''' the chart before the call.
''' </summary>
Module BaziFortuneScorer
    ''' <summary>
    ''' Output of BuildFortuneReport; it is reassigned with the title line at the start of each run,
    ''' so text from an earlier run is dropped.
    ''' </summary>
    Public ReportText As String
    ''' <summary>
    ''' First index is the age from 0 to 90; second index is the element slot 1 to 5 in the order
    ''' the report prints them (金, 木, 水, 火, 土). Column 0 is never written or read.
    ''' </summary>
    Public ElementCounts(90, 5) As Short
    ''' <summary>
    ''' Scratch result of the last ApplyPillarElements call, in the same slot order as
    ''' ElementCounts; callers must copy from it before the next call overwrites it.
    ''' </summary>
    Public PillarElements(5) As Short

    ''' <summary>
    ''' Runs two passes over ages 0 to 79 + startAge: the first only fills the per-age pillar
    ''' strings, the second scores them and writes the report lines, so every string is in place
    ''' before any scoring starts.
    ''' </summary>
    Public Sub BuildFortuneReport()
        '根据八字五行评分五行强弱
        Dim stemIndex, branchIndex As Short
        ' Per-age single characters, stem and branch kept apart so the luck pillar and the year
        ' pillar can each be rejoined as a two-character key for ApplyPillarElements.
        Dim luckStems(90) As String
        Dim luckBranches(90) As String
        Dim yearStems(90) As String
        Dim yearBranches(90) As String
        ' Declared once for the whole method, so when the day element matches none of the five
        ' cases below, a row prints the previous age's values (zero on the first row).
        Dim sameCount, diffCount As Short
        Dim startAge, age As Short
        ' The start moves one year later when the luck-change month and day fall before the base month
        ' and day.
        If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or (BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay) Then
            ' Example: YearsToLuckStart 3, luck change in month 2, lunar birth in month 5 gives
            ' startAge 4.
            startAge = BaziChart.YearsToLuckStart + 1
        Else
            startAge = BaziChart.YearsToLuckStart
        End If
        ' Clears every age slot up to 90 because the scoring pass adds with += into these cells;
        ' without the reset a second call would stack onto the totals of the first.
        For age = 0 To 90
            ElementCounts(age, 1) = 0
            ElementCounts(age, 2) = 0
            ElementCounts(age, 3) = 0
            ElementCounts(age, 4) = 0
            ElementCounts(age, 5) = 0
        Next
        ' The title replaces ReportText outright, which is what discards any earlier report.
        ReportText = "十一、八字、大运、流年五行综合得分：" & vbCrLf
        age = 0
        ' Fills ages 0 to 79 + startAge. The arrays end at index 90, so this loop and the scoring
        ' loop stay in range only while startAge is at most 11.
        Do Until age = 80 + startAge
            ' Ages up to and including startAge take PillarNames(3) and PillarNames(4) as their
            ' luck pillar. After that each block covers the ten ages above its lower bound, e.g.
            ' with startAge 4, ages 5 to 14 use LuckPillars(0) and 15 to 24 use LuckPillars(1).
            ' The ranges do not overlap, so each age is assigned once.
            If age <= startAge Then
                luckStems(age) = BaziChart.PillarNames(3)
                luckBranches(age) = BaziChart.PillarNames(4)
            End If
            If age > startAge And age <= startAge + 10 Then
                ' Mid takes the first and second characters, so each LuckPillars entry must hold
                ' the stem first and the branch second.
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
            ' The loop stops before age 80 + startAge, so this last block receives nine ages,
            ' startAge + 71 to startAge + 79.
            If age > startAge + 70 And age <= startAge + 80 Then
                luckStems(age) = Mid(BaziChart.LuckPillars(7), 1, 1)
                luckBranches(age) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' The year pillar moves one stem and one branch per age from PillarNames(1) and
            ' PillarNames(2). Wrapping keeps the index in 1 to 10: index 7 at age 5 gives 12, and
            ' 12 Mod 10 is 2; a sum of exactly 10 is left alone, and a sum of 20 becomes 0 and
            ' then 10.
            stemIndex = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + age
            If stemIndex > 10 Then stemIndex = stemIndex Mod 10
            If stemIndex = 0 Then stemIndex = 10
            ' Same wrap into 1 to 12: index 11 at age 3 gives 14, then 2; index 12 at age 12 gives
            ' 24, then 0, then 12.
            branchIndex = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + age
            If branchIndex > 12 Then branchIndex = branchIndex Mod 12
            If branchIndex = 0 Then branchIndex = 12
            yearStems(age) = BaziChart.HeavenlyStems(stemIndex)
            yearBranches(age) = BaziChart.EarthlyBranches(branchIndex)
            age += 1
        Loop
        ' Covers exactly the ages the first pass filled.
        For age = 0 To 80 + startAge - 1
            ' The luck pillar's weights are added first. If the key matches no entry in the table,
            ' PillarElements still holds the values from the previous call and those get added.
            ApplyPillarElements(luckStems(age) & luckBranches(age))
            ElementCounts(age, 1) += PillarElements(1)
            ElementCounts(age, 2) += PillarElements(2)
            ElementCounts(age, 3) += PillarElements(3)
            ElementCounts(age, 4) += PillarElements(4)
            ElementCounts(age, 5) += PillarElements(5)
            ' The year pillar's weights go in next, plus the BranchTally slot of the same element.
            ' The same BranchTally slots are added at every age, so they shift every row equally.
            ApplyPillarElements(yearStems(age) & yearBranches(age))
            ElementCounts(age, 1) = ElementCounts(age, 1) + PillarElements(1) + BaZiPatternDeterminer.BranchTally(1)
            ElementCounts(age, 2) = ElementCounts(age, 2) + PillarElements(2) + BaZiPatternDeterminer.BranchTally(2)
            ElementCounts(age, 3) = ElementCounts(age, 3) + PillarElements(3) + BaZiPatternDeterminer.BranchTally(3)
            ElementCounts(age, 4) = ElementCounts(age, 4) + PillarElements(4) + BaZiPatternDeterminer.BranchTally(4)
            ElementCounts(age, 5) = ElementCounts(age, 5) + PillarElements(5) + BaZiPatternDeterminer.BranchTally(5)
            ' Same-kind is the day element's own slot plus one other: for 金, slots 1 and 5; for 木,
            ' 2 and 3; for 水, 3 and 1; for 火, 4 and 2; for 土, 5 and 4. Other-kind is the sum of
            ' the remaining three slots. Example: day element 金 with counts 10, 6, 4, 8, 12 gives
            ' same 22 and other 18.
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" Then
                sameCount = ElementCounts(age, 1) + ElementCounts(age, 5)
                diffCount = ElementCounts(age, 2) + ElementCounts(age, 3) + ElementCounts(age, 4)
            End If
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" Then
                sameCount = ElementCounts(age, 2) + ElementCounts(age, 3)
                diffCount = ElementCounts(age, 1) + ElementCounts(age, 4) + ElementCounts(age, 5)
            End If
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" Then
                sameCount = ElementCounts(age, 3) + ElementCounts(age, 1)
                diffCount = ElementCounts(age, 2) + ElementCounts(age, 4) + ElementCounts(age, 5)
            End If
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" Then
                sameCount = ElementCounts(age, 4) + ElementCounts(age, 2)
                diffCount = ElementCounts(age, 1) + ElementCounts(age, 3) + ElementCounts(age, 5)
            End If
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" Then
                sameCount = ElementCounts(age, 5) + ElementCounts(age, 4)
                diffCount = ElementCounts(age, 1) + ElementCounts(age, 2) + ElementCounts(age, 3)
            End If
            ' Headings use FirstLuckAge as the offset within each decade. With FirstLuckAge 3, age 23 opens
            ' LuckPillars(2) labelled 23-33. Arithmetic binds tighter than &, so each bound is
            ' summed before being joined.
            If age Mod 10 = BaziChart.FirstLuckAge Then
                ReportText += vbCrLf & BaziChart.LuckPillars(Int(age / 10)) & "运(" & 10 * Int(age / 10) + BaziChart.FirstLuckAge & "-" & 10 * Int(age / 10) + 10 + BaziChart.FirstLuckAge & ")：" & vbCrLf
            End If
            ' When FirstLuckAge is 10, age Mod 10 never equals it, so this branch writes the heading
            ' instead. It fires at each multiple of ten after zero and names the block before: age
            ' 20 heads LuckPillars(1) as 20-30.
            If age Mod 10 = 0 And BaziChart.FirstLuckAge = 10 And age > 0 Then
                ReportText += vbCrLf & BaziChart.LuckPillars(Int(age / 10 - 1)) & "运(" & 10 * Int(age / 10 - 1) + BaziChart.FirstLuckAge & "-" & 10 * Int(age / 10 - 1) + 10 + BaziChart.FirstLuckAge & ")：" & vbCrLf
            End If
            ' The printed year is AlmanacNotes.BaseYear plus age, summed before being joined. Each
            ' number is padded to four characters with Space(4 - length), so any value printing
            ' wider than four characters would pass Space a negative count. The last column 相差 is
            ' same-kind minus other-kind, e.g. 22 - 18 gives 4.
            ReportText = ReportText & AlmanacNotes.BaseYear + age & " " & yearStems(age) & yearBranches(age) & "年：金：" & _
                ElementCounts(age, 1) & Space(4 - Len(CStr(ElementCounts(age, 1)))) & "木：" & _
                ElementCounts(age, 2) & Space(4 - Len(CStr(ElementCounts(age, 2)))) & "水：" & _
                ElementCounts(age, 3) & Space(4 - Len(CStr(ElementCounts(age, 3)))) & "火：" & _
                ElementCounts(age, 4) & Space(4 - Len(CStr(ElementCounts(age, 4)))) & "土：" & _
                ElementCounts(age, 5) & Space(4 - Len(CStr(ElementCounts(age, 5)))) & "同类：" & _
                sameCount & Space(4 - Len(CStr(sameCount))) & "异类：" & _
                diffCount & Space(4 - Len(CStr(diffCount))) & "相差：" & _
                sameCount - diffCount & vbCrLf
        Next
    End Sub
    ''' <summary>
    ''' Looks the two-character pillar up in a fixed table and writes all five PillarElements slots
    ''' for it. The pillar parameter is only read. Entries compare the whole string, so at most one
    ''' matches; a string matching none leaves PillarElements exactly as the previous call left it.
    ''' </summary>
    Public Sub ApplyPillarElements(ByRef pillar As String)
        ' Keys are stem then branch, matching how BuildFortuneReport joins luckStems with
        ' luckBranches and yearStems with yearBranches; a key with the characters in the other
        ' order matches nothing.
        If pillar = "癸亥" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 28
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "壬戌" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 6
            PillarElements(4) = 4
            PillarElements(5) = 14
        End If
        If pillar = "辛酉" Then
            PillarElements(1) = 28
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        ' Entry totals are not normalised: 辛酉 sums to 28 while 庚申 sums to 36, so a row's overall
        ' total depends on which pillars fall in that age.
        If pillar = "庚申" Then
            PillarElements(1) = 28
            PillarElements(2) = 0
            PillarElements(3) = 4
            PillarElements(4) = 0
            PillarElements(5) = 4
        End If
        If pillar = "己未" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 25
        End If
        If pillar = "戊午" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 20
        End If
        If pillar = "丁巳" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 28
            PillarElements(5) = 4
        End If
        If pillar = "丙辰" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 4
            PillarElements(4) = 6
            PillarElements(5) = 11
        End If
        If pillar = "乙卯" Then
            PillarElements(1) = 0
            PillarElements(2) = 28
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        ' Every entry sets all five slots, including the zeros, which is what keeps a matched call
        ' from carrying over values left by the previous pillar.
        If pillar = "甲寅" Then
            PillarElements(1) = 0
            PillarElements(2) = 28
            PillarElements(3) = 0
            PillarElements(4) = 4
            PillarElements(5) = 4
        End If
        If pillar = "癸丑" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 11
        End If
        If pillar = "壬子" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 28
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "辛亥" Then
            PillarElements(1) = 6
            PillarElements(2) = 4
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "庚戌" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 4
            PillarElements(5) = 14
        End If
        If pillar = "己酉" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 6
        End If
        If pillar = "戊申" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 4
            PillarElements(4) = 0
            PillarElements(5) = 11
        End If
        If pillar = "丁未" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 14
        End If
        If pillar = "丙午" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 28
            PillarElements(5) = 4
        End If
        If pillar = "乙巳" Then
            PillarElements(1) = 4
            PillarElements(2) = 6
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 4
        End If
        If pillar = "甲辰" Then
            PillarElements(1) = 0
            PillarElements(2) = 18
            PillarElements(3) = 4
            PillarElements(4) = 0
            PillarElements(5) = 11
        End If
        If pillar = "癸卯" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "壬寅" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 6
            PillarElements(4) = 4
            PillarElements(5) = 4
        End If
        If pillar = "辛丑" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 11
        End If
        If pillar = "庚子" Then
            PillarElements(1) = 6
            PillarElements(2) = 0
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "己亥" Then
            PillarElements(1) = 0
            PillarElements(2) = 6
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 6
        End If
        ' As above, slots 1 to 5 here feed the 金, 木, 水, 火 and 土 columns of the report in that
        ' order.
        If pillar = "戊戌" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 28
        End If
        If pillar = "丁酉" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 0
        End If
        If pillar = "丙申" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 4
            PillarElements(4) = 6
            PillarElements(5) = 4
        End If
        If pillar = "乙未" Then
            PillarElements(1) = 0
            PillarElements(2) = 11
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 14
        End If
        If pillar = "甲午" Then
            PillarElements(1) = 0
            PillarElements(2) = 8
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 4
        End If
        If pillar = "癸巳" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 4
            PillarElements(4) = 14
            PillarElements(5) = 4
        End If
        If pillar = "壬辰" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 11
        End If
        If pillar = "辛卯" Then
            PillarElements(1) = 6
            PillarElements(2) = 14
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "庚寅" Then
            PillarElements(1) = 6
            PillarElements(2) = 14
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 4
        End If
        If pillar = "己丑" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 17
        End If
        If pillar = "戊子" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 6
        End If
        If pillar = "丁亥" Then
            PillarElements(1) = 0
            PillarElements(2) = 6
            PillarElements(3) = 14
            PillarElements(4) = 4
            PillarElements(5) = 0
        End If
        If pillar = "丙戌" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 11
            PillarElements(5) = 14
        End If
        If pillar = "乙酉" Then
            PillarElements(1) = 14
            PillarElements(2) = 4
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "甲申" Then
            PillarElements(1) = 14
            PillarElements(2) = 4
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 4
        End If
        If pillar = "癸未" Then
            PillarElements(1) = 0
            PillarElements(2) = 4
            PillarElements(3) = 4
            PillarElements(4) = 6
            PillarElements(5) = 11
        End If
        If pillar = "壬午" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 4
            PillarElements(4) = 14
            PillarElements(5) = 6
        End If
        If pillar = "辛巳" Then
            PillarElements(1) = 11
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 6
        End If
        ' This entry spreads its weight over four slots, 8, 6, 4 and 8, for a total of 26, while
        ' entries such as 壬子 put all 28 into one slot.
        If pillar = "庚辰" Then
            PillarElements(1) = 8
            PillarElements(2) = 6
            PillarElements(3) = 4
            PillarElements(4) = 0
            PillarElements(5) = 8
        End If
        If pillar = "己卯" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 0
            PillarElements(4) = 0
            PillarElements(5) = 6
        End If
        If pillar = "戊寅" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 11
        End If
        If pillar = "丁丑" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 6
            PillarElements(4) = 4
            PillarElements(5) = 8
        End If
        If pillar = "丙子" Then
            PillarElements(1) = 0
            PillarElements(2) = 0
            PillarElements(3) = 14
            PillarElements(4) = 4
            PillarElements(5) = 0
        End If
        If pillar = "乙亥" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "甲戌" Then
            PillarElements(1) = 4
            PillarElements(2) = 8
            PillarElements(3) = 0
            PillarElements(4) = 4
            PillarElements(5) = 14
        End If
        If pillar = "癸酉" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 11
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
        If pillar = "壬申" Then
            PillarElements(1) = 14
            PillarElements(2) = 0
            PillarElements(3) = 20
            PillarElements(4) = 0
            PillarElements(5) = 3
        End If
        If pillar = "辛未" Then
            PillarElements(1) = 6
            PillarElements(2) = 4
            PillarElements(3) = 0
            PillarElements(4) = 6
            PillarElements(5) = 11
        End If
        If pillar = "庚午" Then
            PillarElements(1) = 6
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 6
        End If
        If pillar = "己巳" Then
            PillarElements(1) = 4
            PillarElements(2) = 0
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 14
        End If
        If pillar = "戊辰" Then
            PillarElements(1) = 0
            PillarElements(2) = 3
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 25
        End If
        If pillar = "丁卯" Then
            PillarElements(1) = 0
            PillarElements(2) = 14
            PillarElements(3) = 0
            PillarElements(4) = 8
            PillarElements(5) = 0
        End If
        If pillar = "丙寅" Then
            PillarElements(1) = 0
            PillarElements(2) = 11
            PillarElements(3) = 0
            PillarElements(4) = 14
            PillarElements(5) = 4
        End If
        If pillar = "乙丑" Then
            PillarElements(1) = 4
            PillarElements(2) = 11
            PillarElements(3) = 6
            PillarElements(4) = 0
            PillarElements(5) = 8
        End If
        ' The table runs through the sixty pairs from 癸亥 back to 甲子; each If is tested even after
        ' a match, which costs time but never changes the result, since no later key equals an
        ' earlier one.
        If pillar = "甲子" Then
            PillarElements(1) = 0
            PillarElements(2) = 11
            PillarElements(3) = 14
            PillarElements(4) = 0
            PillarElements(5) = 0
        End If
    End Sub
End Module
