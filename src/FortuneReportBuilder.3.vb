' Builds the year-by-year section of a chart report for eighty offsets, where offset n is the year
' AlmanacNotes.BaseYear + n. A first pass works out, for every offset, which luck pillar is in
' force and which one starts there. It also derives the annual stem and branch by stepping forward
' from the year pillar, and the relation of each of these to the day stem PillarNames(5). A second
' pass rebuilds per-offset stem and branch tallies from the chart counts plus these values, writes
' a numbered year line into PrimaryValues, and puts luck-period headings and one-time ten-god
' texts into SecondaryValues. Rule-triggered texts are appended to QuaternaryValues, while local
' flag arrays and IsInitialized limit several texts to once per report or once per luck period.
Partial Module FortuneReportBuilder

    ''' <summary>
    ''' Reads BaziChart, FourPillarsChart, BaZiPatternDeterminer, StarRules, PillarRelations,
    ''' LockedFlags and ActiveFlags but assigns none of them, so they must already describe the
    ''' current chart when this runs. All outputs are indexed by offset 0 to 79.
    ''' </summary>
    Public Sub BuildFortuneReport2()
        ' One-shot flags for rules allowed to fire once per report; only slots 1 to 4, 8, 10 and
        ' 11 are used, each by the rule that sets it.
        Dim 合刑冲(100) As Boolean
        ' Stem and branch of the luck pillar that begins at an offset. Only offsets 推算流年始点 + 10k
        ' (k = 0 to 7) receive a value; every other slot keeps the empty string set in the
        ' clearing loop.
        Dim 倒序词干(100) As String
        Dim 倒序词综(100) As String
        ' Stem and branch of the pillar in force at each offset: the month pillar up to and
        ' including 推算流年始点, then the luck pillars in ten-offset blocks. Slots from 80 + 推算流年始点 on
        ' are not written.
        Dim 顺序词干(100) As String
        Dim 顺序词综(100) As String
        ' Stem and branch of the year at each offset, stepped cyclically from the year pillar's
        ' indices.
        Dim 岁运模糊干(100) As String
        Dim 岁运模糊综(100) As String
        ' Results of GetTenGodRelation with the day stem PillarNames(5) for four inputs: the
        ' in-force luck stem, the first hidden stem of the in-force luck branch, the annual stem,
        ' and the first hidden stem of the annual branch. The ten-god texts and several later
        ' rules compare these with single characters such as "官" or "枭".
        Dim 大运干六亲(100) As String
        Dim 大运支六亲(100) As String
        Dim 流年干六亲(100) As String
        Dim 流年支六亲(100) As String
        ' Per-offset tallies: stem slots 1 to 10 count 甲 to 癸 and branch slots 1 to 12 count 子 to
        ' 亥, as the increments below show; slot 0 is unused.
        Dim 天干统计(10) As Short
        Dim 地支统计(12) As Short
        ' Once-only flags for the twenty ten-god texts: odd slots for the favoured text of a
        ' relation, even slots for the disfavoured one.
        Dim 差(20) As Boolean
        ' Cleared here and set by the first study-year rule. The second study-year rule requires
        ' it to be False, and nothing in the loop clears it again.
        IsInitialized = False
        Dim 推算流年始点 As Short
        ' This is the offset where luck periods begin. When LuckChangeMonth and LuckChangeDay fall
        ' before LunarBirthMonth and LunarBirthDay, it moves one offset later. The loop at 45 writes index 79
        ' plus this value into arrays that end at 100, so it must not exceed 21.
        If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or (BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay) Then
            推算流年始点 = BaziChart.YearsToLuckStart + 1
        Else
            推算流年始点 = BaziChart.YearsToLuckStart
        End If
        Dim 临时计数 As Short
        Dim i As Short
        For i = 1 To 20
            差(i) = False
        Next
        ' Clears the starting-period arrays and the two output arrays this method rebuilds, over 0
        ' to 100. QuaternaryValues is not cleared here, so every rule below appends to whatever
        ' that array already holds at the offset.
        For i = 0 To 100
            倒序词干(i) = ""
            倒序词综(i) = ""
            PrimaryValues(i) = ""
            SecondaryValues(i) = ""
        Next
        For i = 1 To 100
            合刑冲(i) = False
        Next
        ' Running stem index (kept in 1 to 10) and branch index (kept in 1 to 12) of the annual
        ' pillar for the current offset.
        Dim 顺序词年 As Short, 顺序词月 As Short
        临时计数 = 0
        ' The loop covers 80 + 推算流年始点 offsets, more than the 80 reported, so that all eight period
        ' starts up to 推算流年始点 + 70 fall inside it.
        Do Until 临时计数 = 80 + 推算流年始点
            ' Up to and including 推算流年始点 no luck pillar is running yet, so the month pillar
            ' PillarNames(3)/(4) stands in as the pillar in force.
            If 临时计数 <= 推算流年始点 Then
                顺序词干(临时计数) = BaziChart.PillarNames(3)
                顺序词综(临时计数) = BaziChart.PillarNames(4)
            End If
            ' Luck pillar k covers offsets 推算流年始点 + 10k + 1 through 推算流年始点 + 10k + 10. Example:
            ' with 推算流年始点 = 3, offsets 4 to 13 use LuckPillars(0) and 14 to 23 use LuckPillars(1).
            ' Entries are read as two characters, stem first and branch second. The last block,
            ' LuckPillars(7), gets only nine offsets because the loop stops at 79 + 推算流年始点.
            If 临时计数 > 推算流年始点 And 临时计数 <= 推算流年始点 + 10 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(0), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 10 And 临时计数 <= 推算流年始点 + 20 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(1), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 20 And 临时计数 <= 推算流年始点 + 30 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(2), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 30 And 临时计数 <= 推算流年始点 + 40 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(3), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 40 And 临时计数 <= 推算流年始点 + 50 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(4), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 50 And 临时计数 <= 推算流年始点 + 60 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(5), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 60 And 临时计数 <= 推算流年始点 + 70 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(6), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If 临时计数 > 推算流年始点 + 70 And 临时计数 <= 推算流年始点 + 80 Then
                顺序词干(临时计数) = Mid(BaziChart.LuckPillars(7), 1, 1)
                顺序词综(临时计数) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If
            ' At a boundary offset 推算流年始点 + 10k both views exist. The in-force arrays still hold
            ' the ending pillar (the month pillar when k = 0), while these arrays hold
            ' LuckPillars(k). Example: with 推算流年始点 = 3, offset 13 has 顺序 = LuckPillars(0) and 倒序 =
            ' LuckPillars(1). Rules that test "either luck value" rely on this overlap.
            If 临时计数 = 推算流年始点 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(0), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(0), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 10 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(1), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(1), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 20 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(2), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(2), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 30 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(3), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(3), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 40 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(4), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(4), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 50 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(5), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(5), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 60 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(6), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(6), 2, 1)
            End If
            If 临时计数 = 推算流年始点 + 70 Then
                倒序词干(临时计数) = Mid(BaziChart.LuckPillars(7), 1, 1)
                倒序词综(临时计数) = Mid(BaziChart.LuckPillars(7), 2, 1)
            End If

            顺序词年 = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + 临时计数
            ' Wraps the stem index into 1 to 10 with Mod, mapping 0 to 10. Example: index 7 at
            ' offset 5 gives 12 → 2; index 3 at offset 7 gives 10 and stays; index 5 at offset 15
            ' gives 20 → 0 → 10. At offset 0 the index is the year stem's own index.
            If 顺序词年 > 10 Then 顺序词年 = 顺序词年 Mod 10
            If 顺序词年 = 0 Then 顺序词年 = 10
            顺序词月 = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + 临时计数
            ' The same wrap for branches into 1 to 12, so stem and branch each advance by one per
            ' offset. Example: index 11 at offset 13 gives 24 → 0 → 12; index 4 at offset 9 gives
            ' 13 → 1.
            If 顺序词月 > 12 Then 顺序词月 = 顺序词月 Mod 12
            If 顺序词月 = 0 Then 顺序词月 = 12
            岁运模糊干(临时计数) = BaziChart.HeavenlyStems(顺序词年)
            岁运模糊综(临时计数) = BaziChart.EarthlyBranches(顺序词月)
            大运干六亲(临时计数) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), 顺序词干(临时计数))
            大运支六亲(临时计数) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(顺序词综(临时计数)), 1))
            流年干六亲(临时计数) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), 岁运模糊干(临时计数))
            流年支六亲(临时计数) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), BaziChart.HiddenStems(BaziChart.GetBranchIndex(岁运模糊综(临时计数)), 1))
            临时计数 += 1
        Loop

        ' The second pass covers only the 80 reported offsets. For each one it rebuilds the
        ' tallies, writes the year line and headings, then evaluates the rule blocks in source
        ' order, so texts land in QuaternaryValues(临时计数) in that order.
        For 临时计数 = 0 To 79
            '统计命局(流年)天干、地支
            For i = 1 To 10
                天干统计(i) = FourPillarsChart.TenGodCounts(i)
            Next
            ' Both tallies restart at every offset from the chart's own counts, TenGodCounts for
            ' stems and TwelveStageCounts for branches. Nothing carries over between years, and
            ' later tests can compare "chart plus luck plus year" with "chart alone".
            For i = 1 To 12
                地支统计(i) = FourPillarsChart.TwelveStageCounts(i)
            Next

            ' A luck stem adds one to its slot. Each stem is tested with Or across both arrays, so
            ' at a boundary where the ending and starting pillars share a stem it counts once,
            ' while different stems add one each. Example: 顺序 甲 and 倒序 甲 → slot 1 += 1; 顺序 甲 and
            ' 倒序 丙 → slots 1 and 3 each += 1.
            If 顺序词干(临时计数) = "甲" Or 倒序词干(临时计数) = "甲" Then
                天干统计(1) = 天干统计(1) + 1
            End If
            If 顺序词干(临时计数) = "乙" Or 倒序词干(临时计数) = "乙" Then
                天干统计(2) = 天干统计(2) + 1
            End If
            If 顺序词干(临时计数) = "丙" Or 倒序词干(临时计数) = "丙" Then
                天干统计(3) = 天干统计(3) + 1
            End If
            If 顺序词干(临时计数) = "丁" Or 倒序词干(临时计数) = "丁" Then
                天干统计(4) = 天干统计(4) + 1
            End If
            If 顺序词干(临时计数) = "戊" Or 倒序词干(临时计数) = "戊" Then
                天干统计(5) = 天干统计(5) + 1
            End If
            If 顺序词干(临时计数) = "己" Or 倒序词干(临时计数) = "己" Then
                天干统计(6) = 天干统计(6) + 1
            End If
            If 顺序词干(临时计数) = "庚" Or 倒序词干(临时计数) = "庚" Then
                天干统计(7) = 天干统计(7) + 1
            End If
            If 顺序词干(临时计数) = "辛" Or 倒序词干(临时计数) = "辛" Then
                天干统计(8) = 天干统计(8) + 1
            End If
            If 顺序词干(临时计数) = "壬" Or 倒序词干(临时计数) = "壬" Then
                天干统计(9) = 天干统计(9) + 1
            End If
            If 顺序词干(临时计数) = "癸" Or 倒序词干(临时计数) = "癸" Then
                天干统计(10) = 天干统计(10) + 1
            End If
            ' The annual stem adds one more, independently of the luck stems, so a year whose stem
            ' equals the luck stem raises that slot by two.
            If 岁运模糊干(临时计数) = "甲" Then
                天干统计(1) = 天干统计(1) + 1
            End If
            If 岁运模糊干(临时计数) = "乙" Then
                天干统计(2) = 天干统计(2) + 1
            End If
            If 岁运模糊干(临时计数) = "丙" Then
                天干统计(3) = 天干统计(3) + 1
            End If
            If 岁运模糊干(临时计数) = "丁" Then
                天干统计(4) = 天干统计(4) + 1
            End If
            If 岁运模糊干(临时计数) = "戊" Then
                天干统计(5) = 天干统计(5) + 1
            End If
            If 岁运模糊干(临时计数) = "己" Then
                天干统计(6) = 天干统计(6) + 1
            End If
            If 岁运模糊干(临时计数) = "庚" Then
                天干统计(7) = 天干统计(7) + 1
            End If
            If 岁运模糊干(临时计数) = "辛" Then
                天干统计(8) = 天干统计(8) + 1
            End If
            If 岁运模糊干(临时计数) = "壬" Then
                天干统计(9) = 天干统计(9) + 1
            End If
            If 岁运模糊干(临时计数) = "癸" Then
                天干统计(10) = 天干统计(10) + 1
            End If
            ' Luck branches are tallied like luck stems, with a single count when both arrays hold
            ' the same branch.
            If 顺序词综(临时计数) = "子" Or 倒序词综(临时计数) = "子" Then
                地支统计(1) = 地支统计(1) + 1
            End If
            If 顺序词综(临时计数) = "丑" Or 倒序词综(临时计数) = "丑" Then
                地支统计(2) = 地支统计(2) + 1
            End If
            If 顺序词综(临时计数) = "寅" Or 倒序词综(临时计数) = "寅" Then
                地支统计(3) = 地支统计(3) + 1
            End If
            If 顺序词综(临时计数) = "卯" Or 倒序词综(临时计数) = "卯" Then
                地支统计(4) = 地支统计(4) + 1
            End If
            If 顺序词综(临时计数) = "辰" Or 倒序词综(临时计数) = "辰" Then
                地支统计(5) = 地支统计(5) + 1
            End If
            If 顺序词综(临时计数) = "巳" Or 倒序词综(临时计数) = "巳" Then
                地支统计(6) = 地支统计(6) + 1
            End If
            If 顺序词综(临时计数) = "午" Or 倒序词综(临时计数) = "午" Then
                地支统计(7) = 地支统计(7) + 1
            End If
            If 顺序词综(临时计数) = "未" Or 倒序词综(临时计数) = "未" Then
                地支统计(8) = 地支统计(8) + 1
            End If
            If 顺序词综(临时计数) = "申" Or 倒序词综(临时计数) = "申" Then
                地支统计(9) = 地支统计(9) + 1
            End If
            If 顺序词综(临时计数) = "酉" Or 倒序词综(临时计数) = "酉" Then
                地支统计(10) = 地支统计(10) + 1
            End If
            If 顺序词综(临时计数) = "戌" Or 倒序词综(临时计数) = "戌" Then
                地支统计(11) = 地支统计(11) + 1
            End If
            If 顺序词综(临时计数) = "亥" Or 倒序词综(临时计数) = "亥" Then
                地支统计(12) = 地支统计(12) + 1
            End If
            ' The annual branch adds one. Example: chart holds one 子, luck 子, year 子 → 地支统计(1) = 3
            ' while TwelveStageCounts(1) is still 1.
            If 岁运模糊综(临时计数) = "子" Then
                地支统计(1) = 地支统计(1) + 1
            End If
            If 岁运模糊综(临时计数) = "丑" Then
                地支统计(2) = 地支统计(2) + 1
            End If
            If 岁运模糊综(临时计数) = "寅" Then
                地支统计(3) = 地支统计(3) + 1
            End If
            If 岁运模糊综(临时计数) = "卯" Then
                地支统计(4) = 地支统计(4) + 1
            End If
            If 岁运模糊综(临时计数) = "辰" Then
                地支统计(5) = 地支统计(5) + 1
            End If
            If 岁运模糊综(临时计数) = "巳" Then
                地支统计(6) = 地支统计(6) + 1
            End If
            If 岁运模糊综(临时计数) = "午" Then
                地支统计(7) = 地支统计(7) + 1
            End If
            If 岁运模糊综(临时计数) = "未" Then
                地支统计(8) = 地支统计(8) + 1
            End If
            If 岁运模糊综(临时计数) = "申" Then
                地支统计(9) = 地支统计(9) + 1
            End If
            If 岁运模糊综(临时计数) = "酉" Then
                地支统计(10) = 地支统计(10) + 1
            End If
            If 岁运模糊综(临时计数) = "戌" Then
                地支统计(11) = 地支统计(11) + 1
            End If
            If 岁运模糊综(临时计数) = "亥" Then
                地支统计(12) = 地支统计(12) + 1
            End If

            ' This line is assigned, not appended, so the numbered year line is rebuilt on every
            ' run. Offset 5 yields "6、" followed by BaseYear + 5 and the annual stem-branch in
            ' parentheses.
            PrimaryValues(临时计数) = (临时计数 + 1) & "、" & (AlmanacNotes.BaseYear + 临时计数) & "(" & 岁运模糊干(临时计数) & 岁运模糊综(临时计数) & ")：" & vbCrLf
            ' A luck-period heading is inserted at the offset whose last digit equals LuckStartYear −
            ' TrueSolarYear. Int(临时计数 / 10) picks both the period and the age span. Example: offset 23
            ' uses LuckPillars(2) with ages 20 + FirstLuckAge to 30 + FirstLuckAge.
            If 临时计数 Mod 10 = BaziChart.LuckStartYear - BaziChart.TrueSolarYear Then
                ' The heading is the luck pillar, "运", an age span whose end is ten more than its
                ' start, and the ColumnHeaders entry for the same period index.
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & BaziChart.LuckPillars(Int(临时计数 / 10)) & "运(" & 10 * Int(临时计数 / 10) + BaziChart.FirstLuckAge & "-" & 10 * Int(临时计数 / 10) + 10 + BaziChart.FirstLuckAge & ")：" & ColumnHeaders(Int(临时计数 / 10)) & vbCrLf
                ' Keep these two calls before the next append, which reads TertiaryLabel and
                ' QuaternaryLabel; this method never assigns those labels itself.
                DescribeLuckStem(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(临时计数 / 10)), 1, 1))
                DescribeLuckBranch(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(临时计数 / 10)), 2, 1))
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　" & TertiaryLabel & vbCrLf & "　　" & QuaternaryLabel & vbCrLf & vbCrLf
            End If
            ' Mod 10 never yields 10, so the case LuckStartYear − TrueSolarYear = 10 is handled here. The
            ' heading goes at offsets 10, 20 and so on, and shows the period before. 临时计数 > 0
            ' keeps the index from becoming −1. Example: offset 30 shows LuckPillars(2) with ages
            ' 20 + FirstLuckAge to 30 + FirstLuckAge.
            If 临时计数 Mod 10 = 0 And BaziChart.LuckStartYear - BaziChart.TrueSolarYear = 10 And 临时计数 > 0 Then
                ' Int(临时计数 / 10 - 1) here and Int(临时计数 / 10) - 1 in the next two calls give the
                ' same period, because this branch runs only at multiples of ten. At offset 30
                ' both are 2.
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & BaziChart.LuckPillars(Int(临时计数 / 10 - 1)) & "运(" & 10 * Int(临时计数 / 10 - 1) + BaziChart.FirstLuckAge & "-" & 10 * Int(临时计数 / 10 - 1) + 10 + BaziChart.FirstLuckAge & ")：" & ColumnHeaders(Int(临时计数 / 10 - 1)) & vbCrLf
                DescribeLuckStem(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(临时计数 / 10) - 1), 1, 1))
                DescribeLuckBranch(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(临时计数 / 10) - 1), 2, 1))
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　" & TertiaryLabel & vbCrLf & "　　" & QuaternaryLabel & vbCrLf & vbCrLf
            End If
            ' Each of the twenty ten-god texts is written at most once per report, guarded by its
            ' 差 slot. The relation is read at 临时计数 + 1, and with 临时计数 ≥ 推算流年始点 the first match
            ' falls on the boundary offset of the period that has that relation. Example: if
            ' LuckPillars(0) and LuckPillars(3) both give "官" and SpareFlag13 is True, the
            ' favoured 正官 text appears once, at 推算流年始点.
            If 大运干六亲(临时计数 + 1) = "官" And FourPillarsChart.SpareFlag13 And 差(1) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正官为喜用时行运感应：指职位或官位的高升，名誉的发扬，威扬权显，考试较容易上榜，上司或长官的记功或嘉奖，官司容易胜诉或平反，女性有婚姻或恋爱的缘分，或丈夫事业有成，男性容易获得子女或子女腾达。" & vbCrLf & vbCrLf
                差(1) = True
            End If
            ' SpareFlag13 chooses between the two 正官 texts. The following pairs use SpareFlag14 to
            ' SpareFlag22 in the same way for 杀, 印, 枭, 比, 劫, 食, 伤, 才 and 财.
            If 大运干六亲(临时计数 + 1) = "官" And FourPillarsChart.SpareFlag13 = False And 差(2) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正官为忌神时行运感应：指是非或官位、名誉的毁损，职位的失去，或女性有婚姻恋爱的烦恼等。官符刑克，牢狱之灾，女不利夫，克男子，枉累牵制，犯病符、孤辰、咸池、死符等。" & vbCrLf & vbCrLf
                差(2) = True
            End If
            If 大运干六亲(临时计数 + 1) = "杀" And FourPillarsChart.SpareFlag14 And 差(3) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　七杀为喜用时行运感应：大致与正官一样，但七杀所表现的方式比较刚性，突出与突然的现象，如在权利的斗争，事业的竞争，外力压迫、刺激、冒险、升官、名誉等都能够打破万难，如愿顺遂。" & vbCrLf & vbCrLf
                差(3) = True
            End If
            If 大运干六亲(临时计数 + 1) = "杀" And FourPillarsChart.SpareFlag14 = False And 差(4) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　七杀为忌神时行运感应：容易被外力压迫，以外伤害、病灾、伤残、夭折、牢狱、争斗、小人、破财，生命危险，作奸犯科，虚耗钱财，是非不断，兄弟朋友反目成仇或女性的婚姻恋爱不顺利而多烦恼等。女命克夫，夫妻生离死别，男损子，家庭风波。突发性伤灾，打斗，病灾手术、自我摧残留下疤痕。" & vbCrLf & vbCrLf
                差(4) = True
            End If
            If 大运干六亲(临时计数 + 1) = "印" And FourPillarsChart.SpareFlag15 And 差(5) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正印为喜用时行运感应：其发生吉的范围大致包括长辈父母贵人的助力，家庭、事业较平衡顺利，及宗教的信仰方面，功成名就，晋升得权，学术得利，考试中榜，家庭和睦，身体健康。" & vbCrLf & vbCrLf
                差(5) = True
            End If
            If 大运干六亲(临时计数 + 1) = "印" And FourPillarsChart.SpareFlag15 = False And 差(6) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正印为忌神时行运感应：母亲可能有健康不良的现象，考试求职较不容易录取，时有波折，女命较容易损子，身体远和，失位丧权，名益受损，题名落榜。" & vbCrLf & vbCrLf
                差(6) = True
            End If
            If 大运干六亲(临时计数 + 1) = "枭" And FourPillarsChart.SpareFlag16 And 差(7) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　偏印为喜用时行运感应：心理寄托于宗教、文学等，长辈师长的提拔或帮助，求知、渴望的达成，学术、荣誉、地位的升迁。" & vbCrLf & vbCrLf
                差(7) = True
            End If
            If 大运干六亲(临时计数 + 1) = "枭" And FourPillarsChart.SpareFlag16 = False And 差(8) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　偏印为忌神时行运感应：不易受长上的帮助反而受到压力，财务上容易受损失，女命较容易损子或伤子，有血光之灾，文书上有官司或纠葛，多犯口舌、指背、白虎，长辈有丧，休学、失业、损名、贫穷、懒惰、灾病，克伤子女，破财，伤残。" & vbCrLf & vbCrLf
                差(8) = True
            End If
            If 大运干六亲(临时计数 + 1) = "比" And FourPillarsChart.SpareFlag17 And 差(9) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　比肩为喜用时行运感应：其发生的范围大都与朋友、兄弟、同辈有关，并能够得到他们的大力帮助，会有扩充事业的雄心壮志，喜欢比肩运的人，行到这个运，就可开运发达，夺利得财，手足扶助，娶妻纳妾，病除身愈。" & vbCrLf & vbCrLf
                差(9) = True
            End If
            If 大运干六亲(临时计数 + 1) = "比" And FourPillarsChart.SpareFlag17 = False And 差(10) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　比肩为忌神时行运感应：其发生的范围大都与朋友、兄弟、同辈有关，所从事的事业常受他们的牵连而刑伤，官非口舌、婚灾、伤亡或遭陷害，夫妻容易发生意见和冲突或妻子容易生病，克妻，克父，罹灾，财物容易遭偷窃或掠夺，事业比较不顺利等。多犯口舌、咸池、劫煞、血刃、白虎、大耗、五鬼、天狗。" & vbCrLf & vbCrLf
                差(10) = True
            End If
            If 大运干六亲(临时计数 + 1) = "劫" And FourPillarsChart.SpareFlag18 And 差(11) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　劫财为喜用时行运感应：容易得到朋友、同辈，突来的帮助，与财务上突来的收获或扩充事业的野心，竞争得利。" & vbCrLf & vbCrLf
                差(11) = True
            End If
            If 大运干六亲(临时计数 + 1) = "劫" And FourPillarsChart.SpareFlag18 = False And 差(12) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　劫财为忌神时行运感应：容易遭遇小人陷害或受朋友连累而破财吃官司，打架斗殴、偷盗、抢劫、官司牢狱、破财病灾、婚变、克父克妻、贫寒、血光之灾、伤亡，自我摧残、突发性伤病留下疤痕，其疤痕来的快，消失的也快。容易一意孤行。不听劝告，而导致失败或夫妻容易起感情纠纷或离异生病等，事业上容易失败或大量金钱上的损失。" & vbCrLf & vbCrLf
                差(12) = True
            End If
            If 大运干六亲(临时计数 + 1) = "食" And FourPillarsChart.SpareFlag19 And 差(13) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　食神为喜用时行运感应：平安福气、多才多艺、经济富裕、身体健康，对企事业的企划、创造、文艺、技术等，有比平时发挥较高的智慧与效率，对男性、女性双方面而言，有爱情或桃花的导向或女性较容易怀胎生子。天喜临门，得子延寿，子女荣显，职升荣显。" & vbCrLf & vbCrLf
                差(13) = True
            End If
            If 大运干六亲(临时计数 + 1) = "食" And FourPillarsChart.SpareFlag19 = False And 差(14) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　食神为忌神时行运感应：容易有感情上的烦恼，事业想的多而做得少，理想与现实脱节而易失败，男性容易损子或伤子，女性不利丈夫，常会引起口舌、纠纷，甚至会生离死别，子女拖累，身弱多病，降职免位，失业，退学，经济贫困，劳累，因顽皮、冒险、打斗而受伤、伤残、伤亡或手术留下伤疤。" & vbCrLf & vbCrLf
                差(14) = True
            End If
            If 大运干六亲(临时计数 + 1) = "伤" And FourPillarsChart.SpareFlag20 And 差(15) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　伤官为喜用时行运感应：通常得到财利名声，有突出的表现创作或发明，爱情容易得到进展，女性较容易怀胎或生子。" & vbCrLf & vbCrLf
                差(15) = True
            End If
            If 大运干六亲(临时计数 + 1) = "伤" And FourPillarsChart.SpareFlag20 = False And 差(16) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　伤官为忌神时行运感应：容易引起是非、官司，甚至坐牢、伤残、伤亡，应注意男女感情理智的控制，以免发生不正常纠纷，由获取不义之财而产生官司或是非，女性不利丈夫，男性容易损子或伤子，多犯区廉、官符、病符、六害、天哭、大耗、死符、五鬼、牢役，因顽皮、冒险、打斗而受伤、伤残、伤亡或手术留下伤疤。" & vbCrLf & vbCrLf
                差(16) = True
            End If
            ' The relation "才" selects the texts headed 正财, and "财" selects those headed 偏财.
            If 大运干六亲(临时计数 + 1) = "才" And FourPillarsChart.SpareFlag21 And 差(17) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正财为喜用时行运感应：较平时更有求财的机会，财运很好，可以获取利益，男性有女缘，容易交上女朋友或结婚成家立业，娶妻纳妾，财利可得，父荫妻助，创业进职等。" & vbCrLf & vbCrLf
                差(17) = True
            End If
            If 大运干六亲(临时计数 + 1) = "才" And FourPillarsChart.SpareFlag21 = False And 差(18) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　正财为忌神时行运感应：容易引起财务纠纷而损失金钱，财务有意外的收获，但也容易有意外破耗而赔光老本，容易引起家庭纠纷，妻子健康不良或损母、伤母等，财多身弱，父妻无助，为财困扰，得不偿失等，多犯孤辰、白虎、劫杀、晦气、月煞、贫困、辛苦、婚灾。" & vbCrLf & vbCrLf
                差(18) = True
            End If
            If 大运干六亲(临时计数 + 1) = "财" And FourPillarsChart.SpareFlag22 And 差(19) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　偏财为喜用时行运感应：容易获取大量的金钱及财务、交际应酬多，男性之女性缘佳，容易交上女朋友或容易结婚。" & vbCrLf & vbCrLf
                差(19) = True
            End If
            If 大运干六亲(临时计数 + 1) = "财" And FourPillarsChart.SpareFlag22 = False And 差(20) = False And 临时计数 >= 推算流年始点 Then
                SecondaryValues(临时计数) = SecondaryValues(临时计数) & "　　偏财为忌神时行运感应：容易大成大败，贫困、疾病、婚灾、玩世不恭、铺张浪费，也容易有意外之大破耗，容易得突发性凶灾，易伤父或损父，容易因异性惹起烦恼，多犯栏干、死符、六害、天哭、贯索。" & vbCrLf & vbCrLf
                差(20) = True
            End If

            ' Besides the stem control and the two branch tests between the hour and year pillars,
            ' the annual pillar must equal the hour pillar in both characters. The text can
            ' therefore appear only in years with that exact stem-branch.
            If LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), BaziChart.PillarNames(1)) And LifeStageCalculator.IsBranchCompoundSetReversed(BaziChart.PillarNames(8), BaziChart.PillarNames(2)) And PillarRelations.Branch2And8Combined And BaziChart.PillarNames(7) = 岁运模糊干(临时计数) And BaziChart.PillarNames(8) = 岁运模糊综(临时计数) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　时柱冲克年柱，流年冲克加临，父母恐寿元难延，本人难在跟前送终。" & vbCrLf
            End If

            ' Three-way test over the groups 丑未戌 (slots 2, 8, 11) and 寅巳申 (slots 3, 6, 9). The
            ' chart must hold one member, a luck branch a second, and the annual branch the third,
            ' in either order. Example: a chart with a 丑, luck 未 and year 戌 fires. Offsets 0 to 6
            ' are skipped.
            If ((FourPillarsChart.TwelveStageCounts(2) >= 1 And (顺序词综(临时计数) = "未" Or 倒序词综(临时计数) = "未") And 岁运模糊综(临时计数) = "戌") Or
                (FourPillarsChart.TwelveStageCounts(2) >= 1 And (顺序词综(临时计数) = "戌" Or 倒序词综(临时计数) = "戌") And 岁运模糊综(临时计数) = "未") Or
                (FourPillarsChart.TwelveStageCounts(8) >= 1 And (顺序词综(临时计数) = "丑" Or 倒序词综(临时计数) = "丑") And 岁运模糊综(临时计数) = "戌") Or
                (FourPillarsChart.TwelveStageCounts(8) >= 1 And (顺序词综(临时计数) = "戌" Or 倒序词综(临时计数) = "戌") And 岁运模糊综(临时计数) = "丑") Or
                (FourPillarsChart.TwelveStageCounts(11) >= 1 And (顺序词综(临时计数) = "未" Or 倒序词综(临时计数) = "未") And 岁运模糊综(临时计数) = "丑") Or
                (FourPillarsChart.TwelveStageCounts(11) >= 1 And (顺序词综(临时计数) = "丑" Or 倒序词综(临时计数) = "丑") And 岁运模糊综(临时计数) = "未") Or
                (FourPillarsChart.TwelveStageCounts(3) >= 1 And (顺序词综(临时计数) = "巳" Or 倒序词综(临时计数) = "巳") And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(3) >= 1 And (顺序词综(临时计数) = "申" Or 倒序词综(临时计数) = "申") And 岁运模糊综(临时计数) = "巳") Or
                (FourPillarsChart.TwelveStageCounts(6) >= 1 And (顺序词综(临时计数) = "寅" Or 倒序词综(临时计数) = "寅") And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(6) >= 1 And (顺序词综(临时计数) = "申" Or 倒序词综(临时计数) = "申") And 岁运模糊综(临时计数) = "寅") Or
                (FourPillarsChart.TwelveStageCounts(9) >= 1 And (顺序词综(临时计数) = "寅" Or 倒序词综(临时计数) = "寅") And 岁运模糊综(临时计数) = "巳") Or
                (FourPillarsChart.TwelveStageCounts(9) >= 1 And (顺序词综(临时计数) = "巳" Or 倒序词综(临时计数) = "巳") And 岁运模糊综(临时计数) = "寅")) And 临时计数 > 6 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年与命局相刑，此年自己或家人会有不顺或凶灾，需多加注意防范，如有添丁之喜可解。（君子不刑定不发，若居仕途多腾达；小人遇刑方为灾，不然也被官鞭笞）" & vbCrLf
            End If
            ' The same groups with the luck pillar left out: the chart holds exactly one each of
            ' two members, and the annual branch supplies the third. Example: one 丑 and one 未 in
            ' the chart and a 戌 year.
            If ((FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And 岁运模糊综(临时计数) = "戌") Or
                (FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 And 岁运模糊综(临时计数) = "未") Or
                (FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 And 岁运模糊综(临时计数) = "丑") Or
                (FourPillarsChart.TwelveStageCounts(3) = 1 And FourPillarsChart.TwelveStageCounts(6) = 1 And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(3) = 1 And FourPillarsChart.TwelveStageCounts(9) = 1 And 岁运模糊综(临时计数) = "巳") Or
                (FourPillarsChart.TwelveStageCounts(6) = 1 And FourPillarsChart.TwelveStageCounts(9) = 1 And 岁运模糊综(临时计数) = "寅")) And 临时计数 > 6 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与命局相刑，此年自己或家人会有不顺或凶灾，需多加注意防范，如有添丁之喜可解。" & vbCrLf
            End If

            ' A narrower case of the rule above, keyed to the day stem's element: 火 with the 戌
            ' year, 木 with 未, 金 with 丑. Each case repeats one alternative of the previous block,
            ' so when it holds both texts are appended for that year.
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And 岁运模糊综(临时计数) = "戌") Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "木" And FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 And 岁运模糊综(临时计数) = "未") Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(11) = 1 And 岁运模糊综(临时计数) = "丑")) And 临时计数 > 6 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与命局相刑，日主刑入墓，此年有病灾，严重者有死亡之忧。" & vbCrLf
            End If

            ' The four clash texts share the month-branch clash and differ in which BranchTally
            ' entries they test. One entry must be above 66, or above 50 and at most 66 with a
            ' second entry below 20. Example: BranchTally(1) = 60 with BranchTally(4) = 15 fires
            ' the first text; 60 with 25 does not; 70 fires regardless of the other. More than one
            ' of the four can fire in the same year.
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And (BaZiPatternDeterminer.BranchTally(1) > 66 Or (BaZiPatternDeterminer.BranchTally(1) <= 66 And BaZiPatternDeterminer.BranchTally(1) > 50 And BaZiPatternDeterminer.BranchTally(4) < 20)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月支旺神相冲，防此年有伤灾，特别是肝胆方面；或有其他重大变动、变故。" & vbCrLf
            End If
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And (BaZiPatternDeterminer.BranchTally(3) > 66 Or (BaZiPatternDeterminer.BranchTally(3) <= 66 And BaZiPatternDeterminer.BranchTally(3) > 50 And BaZiPatternDeterminer.BranchTally(5) < 20)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月支旺神相冲，防此年有伤灾，特别是心血管方面和视力；或有其他重大变动、变故。" & vbCrLf
            End If
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And (BaZiPatternDeterminer.BranchTally(2) > 66 Or (BaZiPatternDeterminer.BranchTally(2) <= 66 And BaZiPatternDeterminer.BranchTally(2) > 50 And BaZiPatternDeterminer.BranchTally(1) < 20)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月支旺神相冲，防此年有筋骨之伤或肺部之疾；或有其他重大变动、变故。" & vbCrLf
            End If
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And (BaZiPatternDeterminer.BranchTally(4) > 66 Or (BaZiPatternDeterminer.BranchTally(4) <= 66 And BaZiPatternDeterminer.BranchTally(4) > 50 And BaZiPatternDeterminer.BranchTally(3) < 20)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月支旺神相冲，防此年有伤灾，特别是肾藏和泌尿系统；或有其他重大变动、变故。" & vbCrLf
            End If

            ' The annual stem controls the year stem, and GetElementPhase puts the year branch's
            ' element at "墓" on the annual branch. Limited to offsets below 50.
            If LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), BaziChart.PillarNames(1)) And 临时计数 < 50 And LifeStageCalculator.GetElementPhase(LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)), 岁运模糊综(临时计数)) = "墓" Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　年干被流年天干所克，年支又入墓于流年支墓，此年不利父亲。" & vbCrLf
            End If

            ' Any of four travel-horse tests may hold (year or day branch against either luck
            ' branch), but the clash is checked against the in-force luck branch only.
            If (StarRules.IsTravelHorse(BaziChart.PillarNames(2), 顺序词综(临时计数)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), 顺序词综(临时计数)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(2), 倒序词综(临时计数)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), 倒序词综(临时计数))) And LifeStageCalculator.IsBranchClash(顺序词综(临时计数), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年冲大运马星，此年多外出走动或有搬家之事。" & vbCrLf
            End If
            ' Tests the annual branch for WenChang against the day and year stems, for offsets 8
            ' to 19.
            If (StarRules.IsWenChang(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or StarRules.IsWenChang(BaziChart.PillarNames(1), 岁运模糊综(临时计数))) And 临时计数 > 7 And 临时计数 < 20 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇文昌，此年利考学。（有招工、职称、评奖、参军等，个别包括说媒等人际关系的好事）" & vbCrLf
            End If
            ' MonthlyVirtue from the month branch, tested on the annual stem, for offsets 12 to
            ' 59.
            If StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), 岁运模糊干(临时计数)) And 临时计数 > 11 And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇月德，此年多有喜事。（有招工、职称、评奖、调动、参军等，个别包括说媒等人际关系的好事）" & vbCrLf
            End If
            ' The year and the luck pillar share a stem while their branches clash. Only the
            ' in-force luck stem is compared, while the branch may come from either luck array.
            If 顺序词干(临时计数) = 岁运模糊干(临时计数) And (LifeStageCalculator.IsBranchClash(顺序词综(临时计数), 岁运模糊综(临时计数)) Or LifeStageCalculator.IsBranchClash(倒序词综(临时计数), 岁运模糊综(临时计数))) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与大运天比地冲，此年易有变动或不顺，或其他不愉快之事。" & vbCrLf
            End If
            ' The four blocks from here test the annual pillar against each natal pillar in turn
            ' (year, month, day, hour) for an identical stem and a clashing branch. Several can
            ' fire in one year.
            If BaziChart.PillarNames(1) = 岁运模糊干(临时计数) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与年柱天比地冲，此年易有变动或不顺，或其他不愉快之事（例如：伤、病、财）。" & vbCrLf
            End If
            If BaziChart.PillarNames(3) = 岁运模糊干(临时计数) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月柱天比地冲，此年易有变动或不顺，或其他不愉快之事发生（例如：伤、病、财），如不发生在自己身上，则有可能发生在其他六亲身上。" & vbCrLf
            End If
            If BaziChart.PillarNames(5) = 岁运模糊干(临时计数) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与日柱天比地冲，此年易有变动或不顺，或其他不愉快之事（例如：伤、病、财）；已婚者表现在与配偶的关系、感情等方面会有不愉快的表现。" & vbCrLf
            End If
            If BaziChart.PillarNames(7) = 岁运模糊干(临时计数) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与时柱天比地冲，此年易有变动或不顺，或其他不愉快之事（例如：伤、病、财）。" & vbCrLf
            End If

            ' A natal branch that is a travel horse for the year or day branch is clashed by the
            ' annual branch. The year branch is tested only against the day branch, and the day
            ' branch only against the year branch. The test for offsets above 8 sits inside the
            ' hour alternative, so it restricts only that one.
            If (StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 岁运模糊综(临时计数))) Or
                ((StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(4)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(4))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 岁运模糊综(临时计数))) Or
                (StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 岁运模糊综(临时计数))) Or
                ((StarRules.IsTravelHorse(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), BaziChart.PillarNames(8))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 岁运模糊综(临时计数)) And 临时计数 > 8) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年冲八字马星，此年多外出走动或有搬家之事。" & vbCrLf
            End If

            ' The period-start checks use the starting-period arrays, which hold values only at
            ' boundary offsets, so they compare the luck pillar beginning that year with the year
            ' pillar. 合刑冲(1) is set whenever the condition holds, even if neither age window below
            ' matches. A match at offset 0 or 1, or from 65 on, therefore takes the single chance
            ' without adding text.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), 倒序词干(临时计数)) Or LifeStageCalculator.IsStemControlling(倒序词干(临时计数), BaziChart.PillarNames(1))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 倒序词综(临时计数)) And 合刑冲(1) = False Then
                If 临时计数 > 1 And 临时计数 < 25 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与年柱天克地冲，此步运注意家中有重大事情发生，慎防老人有病灾。也有部分命例遇吉利之动。" & vbCrLf
                End If
                If 临时计数 >= 25 And 临时计数 < 65 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与年柱天克地冲，此步运注意家中有重大事情发生或工作居所有变动。也有部分命例遇吉利之动。" & vbCrLf
                End If
                合刑冲(1) = True
            End If
            ' The same pattern for the month pillar; here the second window ends at 54 instead of
            ' 64.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), 倒序词干(临时计数)) Or LifeStageCalculator.IsStemControlling(倒序词干(临时计数), BaziChart.PillarNames(3))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 倒序词综(临时计数)) And 合刑冲(2) = False Then
                If 临时计数 > 1 And 临时计数 < 25 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与月柱天克地冲，此步运注意家中有重大事情发生，慎防老人或兄弟姐妹有病灾。也有部分命例遇吉利之动。" & vbCrLf
                End If
                If 临时计数 >= 25 And 临时计数 < 55 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与月柱天克地冲，此步运注意家中有重大事情发生或工作居所有变动。也有部分命例遇吉利之动。" & vbCrLf
                End If
                合刑冲(2) = True
            End If
            ' The day and hour versions carry their offset floor (above 20, above 30) inside the
            ' condition, so their flag stays unset until a match falls within range.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), 倒序词干(临时计数)) Or LifeStageCalculator.IsStemControlling(倒序词干(临时计数), BaziChart.PillarNames(5))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 倒序词综(临时计数)) And 合刑冲(3) = False And 临时计数 > 20 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与日柱天克地冲，此步运慎防自己或配偶有病灾。也有部分命例遇吉利之动。" & vbCrLf
                合刑冲(3) = True
            End If
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), 倒序词干(临时计数)) Or LifeStageCalculator.IsStemControlling(倒序词干(临时计数), BaziChart.PillarNames(7))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 倒序词综(临时计数)) And 合刑冲(4) = False And 临时计数 > 30 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　此年开始之大运与时柱天克地冲，此步运慎防子女有病灾。也有部分命例遇吉利之动。" & vbCrLf
                合刑冲(4) = True
            End If
            ' Annual-pillar counterparts of the period-start checks: the stems control each other
            ' in either direction and the branches clash. There is no once-flag, so these fire in
            ' every matching year; the age split only picks the text.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(1), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), BaziChart.PillarNames(1))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Then
                If 临时计数 < 50 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与年柱天克地冲，此年可能会有大的变动，注意家中有重大事情发生，慎防老人有病灾。也有部分命例遇吉利之动。" & vbCrLf
                End If
                If 临时计数 >= 50 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与年柱天克地冲，此年可能会有大的变动，注意家中有重大事情发生，慎防年柱所临六亲有病灾。" & vbCrLf
                End If
            End If
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(3), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), BaziChart.PillarNames(3))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 岁运模糊综(临时计数)) Then
                If 临时计数 < 50 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月柱天克地冲，此年可能会有大的变动，注意家中有重大事情发生，慎防老人或兄弟姐妹或月柱所临六亲有病灾。也有部分命例遇吉利之动。" & vbCrLf
                End If
                If 临时计数 >= 50 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与月柱天克地冲，此年可能会有大的变动，注意家中有重大事情发生，慎防兄弟姐妹或月柱所临六亲有病灾。也有部分命例遇吉利之动。" & vbCrLf
                End If
            End If
            ' The day-pillar text switches at offset 25 rather than 50; the hour-pillar block that
            ' follows fires only above 27.
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(5), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), BaziChart.PillarNames(5))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Then
                If 临时计数 < 25 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与日柱天克地冲，此年可能会有大的变动，慎防自己或日支所临六亲有病灾，不是财产损失，就是损伤所冲六亲，或许有小人搞鬼。也有部分命例遇吉利之动。" & vbCrLf
                End If
                If 临时计数 >= 25 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与日柱天克地冲，此年可能会有大的变动，慎防自己或配偶或日支所临六亲有病灾，不是财产损失，就是损伤所冲六亲，或许有小人搞鬼。也有部分命例遇吉利之动。" & vbCrLf
                End If
            End If
            If (LifeStageCalculator.IsStemControlling(BaziChart.PillarNames(7), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), BaziChart.PillarNames(7))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 岁运模糊综(临时计数)) And 临时计数 > 27 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与时柱天克地冲，此年可能会有大的变动，慎防子女或时柱所临六亲有病灾。也有部分命例反应在自身！" & vbCrLf
            End If

            ' The annual pillar against the luck pillar: the stems control in either direction
            ' (in-force luck stem only), and the annual branch clashes either luck branch. Offsets
            ' 18 to 52.
            If (LifeStageCalculator.IsStemControlling(顺序词干(临时计数), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemControlling(岁运模糊干(临时计数), 顺序词干(临时计数))) And (LifeStageCalculator.IsBranchClash(顺序词综(临时计数), 岁运模糊综(临时计数)) Or LifeStageCalculator.IsBranchClash(倒序词综(临时计数), 岁运模糊综(临时计数))) And 临时计数 > 17 And 临时计数 < 53 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与大运天克地冲，工作有升迁或调动之事，同时工作、出行宜小心谨慎，亦防不利。也有部分命例遇吉利之动。" & vbCrLf
            End If

            ' The annual pillar equals the luck pillar. The stem is compared with the in-force
            ' luck stem in both alternatives and the branch with either array. Skipped at offsets
            ' 0 and 1.
            If ((顺序词干(临时计数) = 岁运模糊干(临时计数) And 顺序词综(临时计数) = 岁运模糊综(临时计数)) Or (顺序词干(临时计数) = 岁运模糊干(临时计数) And 倒序词综(临时计数) = 岁运模糊综(临时计数))) And 临时计数 > 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　岁运并临，主此年有较大不顺之事，家中有添丁之喜可解灾。如果岁运为喜用，也可能有喜事而无灾。" & vbCrLf
            End If

            ' First study-year rule, for offsets 14 to 20 with CareerReportBuilder.IsActive. It
            ' needs ActiveFlags for the offset, plus either LockedFlags for the offset or a luck
            ' branch whose element has its flag set (金 SpareFlag23, 木 24, 水 25, 火 26, 土 27). At
            ' least one listed star must also fall on the annual branch or stem.
            If ((LockedFlags(临时计数) Or ((LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "水" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "水") And FourPillarsChart.SpareFlag25) Or
                ((LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "木" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "木") And FourPillarsChart.SpareFlag24) Or
                ((LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "火" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "火") And FourPillarsChart.SpareFlag26) Or
                ((LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "土" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "土") And FourPillarsChart.SpareFlag27) Or
                ((LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "金" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "金") And FourPillarsChart.SpareFlag23)) And ActiveFlags(临时计数)) And
                (StarRules.IsWenChang(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or
                StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or
                StarRules.IsGeneralStar(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or
                StarRules.IsCanopyStar(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or
                StarRules.IsTravelHorse(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Or StarRules.IsTravelHorse(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or
                StarRules.IsStudyHall(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or
                StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), 岁运模糊综(临时计数)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), 岁运模糊干(临时计数)) Or
                StarRules.IsNobleSeal(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsNobleSeal(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or
                StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), 岁运模糊干(临时计数))) And 临时计数 >= 14 And 临时计数 <= 20 And CareerReportBuilder.IsActive Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　喜用神到位，吉神加临，此年利升学考试，勤奋好学，则会大有希望。" & vbCrLf
                ' IsInitialized is not reset in the loop, so once this fires the second study-year
                ' rule is blocked for this offset and every later one. Later years in 14 to 20 can
                ' then receive only this first text.
                IsInitialized = True
            End If
            ' Second study-year rule: a 枭, 印, 伤 or 食 relation on the annual or luck branch,
            ' WenChang on either luck branch or the annual branch, and one of a shorter star list.
            ' It uses the same window and IsActive test, and Not IsInitialized keeps it out of any
            ' year at or after one where the first rule fired.
            If (流年支六亲(临时计数) = "枭" Or 流年支六亲(临时计数) = "印" Or 流年支六亲(临时计数) = "伤" Or 流年支六亲(临时计数) = "食" Or 大运支六亲(临时计数) = "枭" Or 大运支六亲(临时计数) = "印" Or 大运支六亲(临时计数) = "伤" Or 大运支六亲(临时计数) = "食") And
                (StarRules.IsWenChang(BaziChart.PillarNames(1), 顺序词综(临时计数)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), 顺序词综(临时计数)) Or
                StarRules.IsWenChang(BaziChart.PillarNames(1), 倒序词综(临时计数)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), 倒序词综(临时计数)) Or
                StarRules.IsWenChang(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsWenChang(BaziChart.PillarNames(5), 岁运模糊综(临时计数))) And
                (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Or
                StarRules.IsGeneralStar(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Or StarRules.IsGeneralStar(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or
                StarRules.IsCanopyStar(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) Or StarRules.IsCanopyStar(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or
                StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), 岁运模糊综(临时计数)) Or StarRules.IsHeavenlyVirtue(BaziChart.PillarNames(4), 岁运模糊干(临时计数)) Or
                StarRules.IsMonthlyVirtue(BaziChart.PillarNames(4), 岁运模糊干(临时计数))) And 临时计数 >= 14 And 临时计数 <= 20 And CareerReportBuilder.IsActive And Not IsInitialized Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运流年吉神加临，此年利升学考试，勤奋好学，则会大有希望。" & vbCrLf
            End If
            ' The annual stem has the 枭 relation and the annual branch is the day stem's
            ' YangBlade; skipped at offsets 0 and 1.
            If 流年干六亲(临时计数) = "枭" And StarRules.IsYangBlade(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) And 临时计数 > 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇枭神羊刃，家有破耗。" & vbCrLf
            End If
            ' YangBladeScore must be above zero, and the day stem's YangBlade must fall on both
            ' the in-force luck branch and the annual branch.
            If StarRules.YangBladeScore > 0 And StarRules.IsYangBlade(BaziChart.PillarNames(5), 顺序词综(临时计数)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) And 临时计数 > 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　羊刃会聚（命局、大运、流年），此年防意外灾祸。" & vbCrLf
            End If
            ' The void test uses FourPillarsChart.PillarGanZhi(3) against the annual branch,
            ' combined with that branch being the YangBlade; there is no offset limit.
            If StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), 岁运模糊综(临时计数)) And StarRules.IsYangBlade(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇羊刃、空亡，此年防灾祸，遇事要小心谨慎。" & vbCrLf
            End If
            ' Both the in-force luck branch and the annual branch must clash LifePalacePillars(1),
            ' and PillarWeights(1) must be below 10.
            If LifeStageCalculator.IsBranchClash(顺序词综(临时计数), BaziChart.LifePalacePillars(1)) And LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.LifePalacePillars(1)) And BaZiPatternDeterminer.PillarWeights(1) < 10 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命宫与岁运相冲，日主又衰弱无力，此年防灾祸。" & vbCrLf
            End If
            ' The annual branch clashes a natal branch that is itself the day stem's YangBlade;
            ' any of the four natal positions can supply it.
            If ((StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(2))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(6))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(8)))) And 临时计数 > 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年冲克羊刃，主此年大多都有不顺之事。身旺，防止血光、意外伤害、失策； 身弱，防止病症、其他意外破产、失财！但是，贵人到位灾祸为轻！有诗为证：羊刃之神最怕冲，一冲灾病多极凶！" & vbCrLf
            End If
            ' The 财 and 才 blocks differ only in the relation tested and the character in the text.
            ' The chart must favour 正财 or 偏财 (SpareFlag21 or 22), for offsets 26 to 59.
            If StarRules.TravelHorseCount And 流年干六亲(临时计数) = "财" And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And 临时计数 > 25 And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　柱有马星，遇财年，则大发其财。" & vbCrLf
            End If
            If StarRules.TravelHorseCount And 流年干六亲(临时计数) = "才" And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And 临时计数 > 25 And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　柱有马星，遇才年，则大发其财。" & vbCrLf
            End If
            ' The month branch's element is 火, BranchElementCounts(3) is at least 3, and both a
            ' luck branch and the annual branch are 火; offsets above 2.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" And FourPillarsChart.BranchElementCounts(3) >= 3 And (LifeStageCalculator.GetBranchElement(顺序词综(临时计数)) = "火" Or LifeStageCalculator.GetBranchElement(倒序词综(临时计数)) = "火") And LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "火" And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　八字火旺，流年、大运遇火地，此年易有伤灾。" & vbCrLf
            End If
            ' Five blocks, one per favoured element. Each needs a year, month or hour stem (day
            ' stem excluded) of that element with the annual stem's polarity, no branch and at
            ' most two stems of it in the chart, and an annual stem and branch of the stated
            ' opposing element. The count slots pair as 0 金, 1 木, 2 水, 3 火, 4 土. Each block needs
            ' a different annual stem element, so at most one of the five fires per year.
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "水" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "水" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "水" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数)))) And
                FourPillarsChart.SpareFlag25 And FourPillarsChart.BranchElementCounts(2) = 0 And FourPillarsChart.StemElementCounts(2) <= 2 And LifeStageCalculator.GetStemElement(岁运模糊干(临时计数)) = "土" And LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "土" And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年克制八字喜用神，此年易有不顺或灾祸。" & vbCrLf
            End If
            ' In the 火 block the annual branch may be 水 or 金, not only the annual stem's element.
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "火" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "火" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数)))) And
                FourPillarsChart.SpareFlag26 And FourPillarsChart.BranchElementCounts(3) = 0 And FourPillarsChart.StemElementCounts(3) <= 2 And LifeStageCalculator.GetStemElement(岁运模糊干(临时计数)) = "水" And (LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "水" Or LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "金") And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年克制八字喜用神，此年易有不顺或灾祸。" & vbCrLf
            End If
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "土" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "土" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数)))) And
                FourPillarsChart.SpareFlag27 And FourPillarsChart.BranchElementCounts(4) = 0 And FourPillarsChart.StemElementCounts(4) <= 2 And LifeStageCalculator.GetStemElement(岁运模糊干(临时计数)) = "木" And LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "木" And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年克制八字喜用神，此年易有不顺或灾祸。" & vbCrLf
            End If
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "木" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "木" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数)))) And
                FourPillarsChart.SpareFlag24 And FourPillarsChart.BranchElementCounts(1) = 0 And FourPillarsChart.StemElementCounts(1) <= 2 And LifeStageCalculator.GetStemElement(岁运模糊干(临时计数)) = "金" And LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "金" And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年克制八字喜用神，此年易有不顺或灾祸。" & vbCrLf
            End If
            If ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(1)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(3)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数))) Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(7)) = "金" And LifeStageCalculator.GetStemPolarity(BaziChart.PillarNames(7)) = LifeStageCalculator.GetStemPolarity(岁运模糊干(临时计数)))) And
                FourPillarsChart.SpareFlag23 And FourPillarsChart.BranchElementCounts(0) = 0 And FourPillarsChart.StemElementCounts(0) <= 2 And LifeStageCalculator.GetStemElement(岁运模糊干(临时计数)) = "火" And LifeStageCalculator.GetBranchElement(岁运模糊综(临时计数)) = "火" And 临时计数 > 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年克制八字喜用神，此年易有不顺或灾祸。" & vbCrLf
            End If
            ' A luck branch clashes a natal branch that is both YangBlade and PeachBlossom, for
            ' offsets 21 to 59. After the first match sets 合刑冲(8), the text fires again only where
            ' (临时计数 − 推算流年始点 − 1) Mod 10 = 0, the first offset of a luck period. Example: with
            ' 推算流年始点 = 4 and a first match at 23, later matches can appear only at 25, 35, 45 and
            ' 55. The year branch is checked for PeachBlossom against the day branch only, and the
            ' day branch against the year branch only.
            If ((StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 顺序词综(临时计数)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 倒序词综(临时计数)))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 顺序词综(临时计数)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 倒序词综(临时计数)))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 顺序词综(临时计数)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 倒序词综(临时计数)))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And (LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 顺序词综(临时计数)) Or LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 倒序词综(临时计数))))) And
                临时计数 > 20 And 临时计数 < 60 And (Not 合刑冲(8) Or (合刑冲(8) And (临时计数 - 推算流年始点 - 1) Mod 10 = 0)) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　桃花带羊刃，大运冲桃花，此步大运注意不要因色犯刑。" & vbCrLf
                合刑冲(8) = True
            End If
            ' The same natal test with the annual branch doing the clashing. There is no
            ' once-flag, so every clashing year from 21 to 59 gets the text.
            If ((StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(2)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(2), 岁运模糊综(临时计数))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(4)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(4)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(4))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(4), 岁运模糊综(临时计数))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(6)) And StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(6), 岁运模糊综(临时计数))) Or
                (StarRules.IsYangBlade(BaziChart.PillarNames(5), BaziChart.PillarNames(8)) And (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), BaziChart.PillarNames(8))) And LifeStageCalculator.IsBranchClash(BaziChart.PillarNames(8), 岁运模糊综(临时计数)))) And
                临时计数 > 20 And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　桃花带羊刃，遇流年冲桃花，此年注意与异性交往，三思而后行，以免招惹不快。" & vbCrLf
            End If
            ' GetRomanceKind chooses between the two texts from the year branch, the annual
            ' branch, the gender code and the year branch index Mod 2. A result of 0 gives the
            ' cautionary text and anything else gives the other. Example: branch index 3 passes 1.
            If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), 岁运模糊综(临时计数))) And 临时计数 > 14 And 临时计数 < 45 Then
                If StarRules.GetRomanceKind(BaziChart.PillarNames(2), 岁运模糊综(临时计数), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) = 0 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇桃花，此年多有异性缘，应当妥善处理和异性的交往方式，防患于未然。" & vbCrLf
                Else
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇桃花，此年多有异性缘，未婚者易交到朋友，已婚者也易遇到异性朋友，要自己把握噢。" & vbCrLf
                End If
            End If
            ' Requires Not LockedFlags for the offset, in addition to PeachBlossom and YangBlade
            ' on the annual branch; offsets 17 to 54.
            If (StarRules.IsPeachBlossom(BaziChart.PillarNames(6), 岁运模糊综(临时计数)) Or StarRules.IsPeachBlossom(BaziChart.PillarNames(2), 岁运模糊综(临时计数))) And StarRules.IsYangBlade(BaziChart.PillarNames(5), 岁运模糊综(临时计数)) And Not LockedFlags(临时计数) And 临时计数 > 16 And 临时计数 < 55 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇桃花羊刃，且为忌神，易因桃花而发生纠纷，甚至动武。" & vbCrLf
            End If
            ' The same text selection as the PeachBlossom block, applied to RedLuan on the year
            ' branch, for offsets 15 to 26.
            If StarRules.IsRedLuan(BaziChart.PillarNames(2), 岁运模糊综(临时计数)) And 临时计数 > 14 And 临时计数 < 27 Then
                If StarRules.GetRomanceKind(BaziChart.PillarNames(2), 岁运模糊综(临时计数), BaziChart.GetGenderCode(BaziChart.Gender2), BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) Mod 2) = 0 Then
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇红鸾，此年多有异性缘，应当妥善处理和异性的交往方式，防患于未然。" & vbCrLf
                Else
                    QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇红鸾，此年多有异性缘，未婚者易交到朋友，已婚者也易遇到异性朋友，要自己把握噢。" & vbCrLf
                End If
            End If

            ' Stem and branch are kept in pairs: in-force stem with in-force branch, or starting
            ' stem with starting branch. A stem from one array with a branch from the other does
            ' not count.
            If ((LifeStageCalculator.IsStemCombination(顺序词干(临时计数), 岁运模糊干(临时计数)) And LifeStageCalculator.IsBranchSixCombination(顺序词综(临时计数), 岁运模糊综(临时计数))) Or (LifeStageCalculator.IsStemCombination(倒序词干(临时计数), 岁运模糊干(临时计数)) And LifeStageCalculator.IsBranchSixCombination(倒序词综(临时计数), 岁运模糊综(临时计数)))) And 临时计数 > 16 And 临时计数 < 70 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年与大运天合地合，此年诸事和顺。若是适龄人则易有恋爱及结婚机会。" & vbCrLf
            End If
            ' The annual stem combines with the year, month or hour stem while the annual branch
            ' clashes the day branch. That day branch must not be 土, and its element flag must be
            ' off (same flag mapping as the study-year rule). Offsets 18 to 49.
            If (LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(3), 岁运模糊干(临时计数)) Or LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(7), 岁运模糊干(临时计数))) And
                LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(6)) And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) <> "土" And
                ((LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "金" And Not FourPillarsChart.SpareFlag23) Or
                (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "木" And Not FourPillarsChart.SpareFlag24) Or
                (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "水" And Not FourPillarsChart.SpareFlag25) Or
                (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(6)) = "火" And Not FourPillarsChart.SpareFlag26)) And 临时计数 > 17 And 临时计数 < 50 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年天干与命局干合，流年支冲去日支忌神，该年易恋爱或成婚。" & vbCrLf
            End If

            ' The Nobleman branch for the year or day stem falls on the annual branch, gated by
            ' LockedFlags for the offset.
            If (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), 岁运模糊综(临时计数))) And LockedFlags(临时计数) And 临时计数 > 7 And 临时计数 < 80 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇天乙贵人，可得贵人帮助。" & vbCrLf
            End If

            ' The same star, but the annual branch must neither clash nor punish any natal branch
            ' or the in-force luck branch; offsets 19 to 49.
            If (StarRules.IsNoblemanBranch(BaziChart.PillarNames(1), 岁运模糊综(临时计数)) Or StarRules.IsNoblemanBranch(BaziChart.PillarNames(5), 岁运模糊综(临时计数))) And
                Not LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(2)) And Not LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And
                Not LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(6)) And Not LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(8)) And
                Not LifeStageCalculator.IsBranchClash(顺序词综(临时计数), 岁运模糊综(临时计数)) And
                Not LifeStageCalculator.IsBranchPunishment(岁运模糊综(临时计数), BaziChart.PillarNames(2)) And Not LifeStageCalculator.IsBranchPunishment(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And
                Not LifeStageCalculator.IsBranchPunishment(岁运模糊综(临时计数), BaziChart.PillarNames(6)) And Not LifeStageCalculator.IsBranchPunishment(岁运模糊综(临时计数), BaziChart.PillarNames(8)) And
                Not LifeStageCalculator.IsBranchPunishment(顺序词综(临时计数), 岁运模糊综(临时计数)) And 临时计数 > 18 And 临时计数 < 50 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年遇天乙贵人，且与命局及大运没有刑冲，该年易恋爱或成婚。" & vbCrLf
            End If

            ' Six-combination pairs 子丑, 寅亥, 卯戌, 辰酉, 巳申, 午未. The chart holds one of branch A and
            ' two of its partner, and the year brings a second A. Example: one 子 and two 丑 in the
            ' chart with a 子 year.
            If ((FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(2) = 2 And 岁运模糊综(临时计数) = "子") Or
                (FourPillarsChart.TwelveStageCounts(2) = 1 And FourPillarsChart.TwelveStageCounts(1) = 2 And 岁运模糊综(临时计数) = "丑") Or
                (FourPillarsChart.TwelveStageCounts(3) = 1 And FourPillarsChart.TwelveStageCounts(12) = 2 And 岁运模糊综(临时计数) = "寅") Or
                (FourPillarsChart.TwelveStageCounts(12) = 1 And FourPillarsChart.TwelveStageCounts(3) = 2 And 岁运模糊综(临时计数) = "亥") Or
                (FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(11) = 2 And 岁运模糊综(临时计数) = "卯") Or
                (FourPillarsChart.TwelveStageCounts(11) = 1 And FourPillarsChart.TwelveStageCounts(4) = 2 And 岁运模糊综(临时计数) = "戌") Or
                (FourPillarsChart.TwelveStageCounts(5) = 1 And FourPillarsChart.TwelveStageCounts(10) = 2 And 岁运模糊综(临时计数) = "辰") Or
                (FourPillarsChart.TwelveStageCounts(10) = 1 And FourPillarsChart.TwelveStageCounts(5) = 2 And 岁运模糊综(临时计数) = "酉") Or
                (FourPillarsChart.TwelveStageCounts(6) = 1 And FourPillarsChart.TwelveStageCounts(9) = 2 And 岁运模糊综(临时计数) = "巳") Or
                (FourPillarsChart.TwelveStageCounts(9) = 1 And FourPillarsChart.TwelveStageCounts(6) = 2 And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(7) = 1 And FourPillarsChart.TwelveStageCounts(8) = 2 And 岁运模糊综(临时计数) = "午") Or
                (FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(7) = 2 And 岁运模糊综(临时计数) = "未")) And 临时计数 > 17 And 临时计数 < 50 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命局原有媾合，流年构成鸳鸯合，该年易恋爱或成婚。" & vbCrLf
            End If

            ' The chart holds exactly one of branch A, while both a luck branch and the annual
            ' branch are its partner. Example: one 子 in the chart, luck 丑 and a 丑 year.
            If ((FourPillarsChart.TwelveStageCounts(1) = 1 And (倒序词综(临时计数) = "丑" Or 顺序词综(临时计数) = "丑") And 岁运模糊综(临时计数) = "丑") Or
                (FourPillarsChart.TwelveStageCounts(2) = 1 And (倒序词综(临时计数) = "子" Or 顺序词综(临时计数) = "子") And 岁运模糊综(临时计数) = "子") Or
                (FourPillarsChart.TwelveStageCounts(3) = 1 And (倒序词综(临时计数) = "亥" Or 顺序词综(临时计数) = "亥") And 岁运模糊综(临时计数) = "亥") Or
                (FourPillarsChart.TwelveStageCounts(4) = 1 And (倒序词综(临时计数) = "戌" Or 顺序词综(临时计数) = "戌") And 岁运模糊综(临时计数) = "戌") Or
                (FourPillarsChart.TwelveStageCounts(5) = 1 And (倒序词综(临时计数) = "酉" Or 顺序词综(临时计数) = "酉") And 岁运模糊综(临时计数) = "酉") Or
                (FourPillarsChart.TwelveStageCounts(6) = 1 And (倒序词综(临时计数) = "申" Or 顺序词综(临时计数) = "申") And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(7) = 1 And (倒序词综(临时计数) = "未" Or 顺序词综(临时计数) = "未") And 岁运模糊综(临时计数) = "未") Or
                (FourPillarsChart.TwelveStageCounts(8) = 1 And (倒序词综(临时计数) = "午" Or 顺序词综(临时计数) = "午") And 岁运模糊综(临时计数) = "午") Or
                (FourPillarsChart.TwelveStageCounts(9) = 1 And (倒序词综(临时计数) = "巳" Or 顺序词综(临时计数) = "巳") And 岁运模糊综(临时计数) = "巳") Or
                (FourPillarsChart.TwelveStageCounts(10) = 1 And (倒序词综(临时计数) = "辰" Or 顺序词综(临时计数) = "辰") And 岁运模糊综(临时计数) = "辰") Or
                (FourPillarsChart.TwelveStageCounts(11) = 1 And (倒序词综(临时计数) = "卯" Or 顺序词综(临时计数) = "卯") And 岁运模糊综(临时计数) = "卯") Or
                (FourPillarsChart.TwelveStageCounts(12) = 1 And (倒序词综(临时计数) = "寅" Or 顺序词综(临时计数) = "寅") And 岁运模糊综(临时计数) = "寅")) And 临时计数 > 17 And 临时计数 < 50 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运与流年支同时合命局地支，该年易恋爱或成婚。" & vbCrLf
            End If

            ' The annual pillar is identical to the month pillar (the next block checks the day
            ' pillar), for offsets 4 to 69.
            If BaziChart.PillarNames(3) = 岁运模糊干(临时计数) And BaziChart.PillarNames(4) = 岁运模糊综(临时计数) And 临时计数 > 3 And 临时计数 < 70 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　与月柱伏吟，本人或家里人在此年不利，有忧愁难解、破财或灾病之事。" & vbCrLf
            End If
            If BaziChart.PillarNames(5) = 岁运模糊干(临时计数) And BaziChart.PillarNames(6) = 岁运模糊综(临时计数) And 临时计数 > 3 And 临时计数 < 70 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　与日柱伏吟，本人或家里人在此年不利，有忧愁难解、破财或灾、病之事。" & vbCrLf
            End If

            ' SpareFlag15 is the flag that also selects the favoured 正印 text. The rule fires for
            ' an annual 伤 with TenGodInStems(7), an annual 印 with TenGodInStems(3), or luck and
            ' annual stems forming 印 and 伤 in either order. Offsets 26 to 64.
            If FourPillarsChart.SpareFlag15 And ((FourPillarsChart.TenGodInStems(7) And 流年干六亲(临时计数) = "伤") Or (FourPillarsChart.TenGodInStems(3) And 流年干六亲(临时计数) = "印") Or (大运干六亲(临时计数) = "印" And 流年干六亲(临时计数) = "伤") Or (大运干六亲(临时计数) = "伤" And 流年干六亲(临时计数) = "印")) And 临时计数 > 25 And 临时计数 < 65 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命局喜印，与流年形成伤官佩印，此年工作快意，名利双辉。" & vbCrLf
            End If

            ' Needs StemTenGodFlags(0, 6) or (1, 6) and combining year and month stems. It also
            ' needs a day-stem element, a natal branch and an annual branch in one of these sets:
            ' 金 with 未 and a 丑 year, 水 with 戌 and 辰, 火 with 丑 and 未, 土 with 辰 and 戌. Offsets 2 to
            ' 59.
            If (FourPillarsChart.StemTenGodFlags(0, 6) Or FourPillarsChart.StemTenGodFlags(1, 6)) And LifeStageCalculator.IsStemCombination(BaziChart.PillarNames(1), BaziChart.PillarNames(3)) And
                ((LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "金" And FourPillarsChart.TwelveStageCounts(8) >= 1 And 岁运模糊综(临时计数) = "丑") Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "水" And FourPillarsChart.TwelveStageCounts(11) >= 1 And 岁运模糊综(临时计数) = "辰") Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "火" And FourPillarsChart.TwelveStageCounts(2) >= 1 And 岁运模糊综(临时计数) = "未") Or
                (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(5)) = "土" And FourPillarsChart.TwelveStageCounts(5) >= 1 And 岁运模糊综(临时计数) = "戌")) And 临时计数 > 1 And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　偏财遇合，财库被冲开或刑开，此年父有寿凶。" & vbCrLf
            End If

            ' Fires once for a 财 luck stem and, separately, once for 才 (合刑冲(10) and (11)). The
            ' same text can therefore appear twice, at two different offsets.
            If (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And 大运干六亲(临时计数) = "财" And 临时计数 > 20 And 临时计数 < 60 And 合刑冲(10) = False Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　日元坐财，命局喜财，行财运则发。" & vbCrLf
                合刑冲(10) = True
            End If
            If (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.BranchTenGodFlags(2, 6)) And (FourPillarsChart.SpareFlag21 Or FourPillarsChart.SpareFlag22) And 大运干六亲(临时计数) = "才" And 临时计数 > 20 And 临时计数 < 60 And 合刑冲(11) = False Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　日元坐财，命局喜财，行财运则发。" & vbCrLf
                合刑冲(11) = True
            End If

            ' The annual branch both clashes and passes IsBranchCompoundSetReversed against the
            ' year branch (offsets below 60); the next block does the same for the month branch
            ' (below 50).
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(2)) And LifeStageCalculator.IsBranchCompoundSetReversed(岁运模糊综(临时计数), BaziChart.PillarNames(2)) And 临时计数 < 60 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年冲克年支，此年不利长辈或年支所临六亲。此年易购置不动产。" & vbCrLf
            End If
            If LifeStageCalculator.IsBranchClash(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And LifeStageCalculator.IsBranchCompoundSetReversed(岁运模糊综(临时计数), BaziChart.PillarNames(4)) And 临时计数 < 50 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　流年冲克月支，此年不利长辈或兄弟姐妹或月支所临六亲。" & vbCrLf
            End If
            ' Two natal branches are equal, a third differs, and the repeated branch harms another
            ' natal branch; the annual branch equals the repeated one, making three. Example: year
            ' and month branches equal, hour branch different, IsBranchHarm true for year and day
            ' branches, and an annual branch equal to the year branch → fires. Offsets 23 to 54.
            If ((LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And BaziChart.PillarNames(2) = BaziChart.PillarNames(4) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(2) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(6)) And BaziChart.PillarNames(2) = BaziChart.PillarNames(8) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(2) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And BaziChart.PillarNames(2) = BaziChart.PillarNames(4) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(2) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(2), BaziChart.PillarNames(8)) And BaziChart.PillarNames(2) = BaziChart.PillarNames(6) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(2) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And BaziChart.PillarNames(4) = BaziChart.PillarNames(2) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(8) And BaziChart.PillarNames(4) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(6)) And BaziChart.PillarNames(4) = BaziChart.PillarNames(8) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(2) And BaziChart.PillarNames(4) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) And BaziChart.PillarNames(4) = BaziChart.PillarNames(6) And BaziChart.PillarNames(4) <> BaziChart.PillarNames(2) And BaziChart.PillarNames(4) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(4), BaziChart.PillarNames(8)) And BaziChart.PillarNames(4) = BaziChart.PillarNames(2) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(6) And BaziChart.PillarNames(4) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And BaziChart.PillarNames(6) = BaziChart.PillarNames(4) And BaziChart.PillarNames(6) <> BaziChart.PillarNames(2) And BaziChart.PillarNames(6) = 岁运模糊综(临时计数)) Or
                (LifeStageCalculator.IsBranchHarm(BaziChart.PillarNames(6), BaziChart.PillarNames(8)) And BaziChart.PillarNames(6) = BaziChart.PillarNames(2) And BaziChart.PillarNames(6) <> BaziChart.PillarNames(4) And BaziChart.PillarNames(6) = 岁运模糊综(临时计数))) And 临时计数 > 22 And 临时计数 < 55 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　三支害一支，此年工作上易有不尽人意之事或有其他不顺。" & vbCrLf
            End If
            ' 地支统计 must show 3 against 1 for a clashing pair (slots 1–7, 3–9, 4–10 or 6–12). No
            ' branch may reach 3 in the chart alone, so the luck and annual branches must supply
            ' part of the three. Offsets are compared with YearsToLuckStart + 1, the same base used for
            ' start.
            If ((地支统计(1) = 3 And 地支统计(7) = 1) Or (地支统计(3) = 3 And 地支统计(9) = 1) Or (地支统计(4) = 3 And 地支统计(10) = 1) Or
                (地支统计(6) = 3 And 地支统计(12) = 1) Or (地支统计(7) = 3 And 地支统计(1) = 1) Or (地支统计(9) = 3 And 地支统计(3) = 1) Or
                (地支统计(10) = 3 And 地支统计(4) = 1) Or (地支统计(12) = 3 And 地支统计(6) = 1)) And
                FourPillarsChart.TwelveStageCounts(1) < 3 And FourPillarsChart.TwelveStageCounts(2) < 3 And FourPillarsChart.TwelveStageCounts(3) < 3 And
                FourPillarsChart.TwelveStageCounts(4) < 3 And FourPillarsChart.TwelveStageCounts(5) < 3 And FourPillarsChart.TwelveStageCounts(6) < 3 And
                FourPillarsChart.TwelveStageCounts(7) < 3 And FourPillarsChart.TwelveStageCounts(8) < 3 And FourPillarsChart.TwelveStageCounts(9) < 3 And
                FourPillarsChart.TwelveStageCounts(10) < 3 And FourPillarsChart.TwelveStageCounts(11) < 3 And FourPillarsChart.TwelveStageCounts(12) < 3 And 临时计数 > BaziChart.YearsToLuckStart + 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局组成一支冲三支，恐有伤灾或其他意外之灾。" & vbCrLf
            End If
            ' The chart alone holds three of one branch, and the annual branch is the one six
            ' places on (子 with 午, 丑 with 未, and so on). There is no offset limit; the next block
            ' is the same with four.
            If (FourPillarsChart.TwelveStageCounts(1) = 3 And 岁运模糊综(临时计数) = "午") Or (FourPillarsChart.TwelveStageCounts(2) = 3 And 岁运模糊综(临时计数) = "未") Or (FourPillarsChart.TwelveStageCounts(3) = 3 And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(4) = 3 And 岁运模糊综(临时计数) = "酉") Or (FourPillarsChart.TwelveStageCounts(5) = 3 And 岁运模糊综(临时计数) = "戌") Or (FourPillarsChart.TwelveStageCounts(6) = 3 And 岁运模糊综(临时计数) = "亥") Or
                (FourPillarsChart.TwelveStageCounts(7) = 3 And 岁运模糊综(临时计数) = "子") Or (FourPillarsChart.TwelveStageCounts(8) = 3 And 岁运模糊综(临时计数) = "丑") Or (FourPillarsChart.TwelveStageCounts(9) = 3 And 岁运模糊综(临时计数) = "寅") Or
                (FourPillarsChart.TwelveStageCounts(10) = 3 And 岁运模糊综(临时计数) = "卯") Or (FourPillarsChart.TwelveStageCounts(11) = 3 And 岁运模糊综(临时计数) = "辰") Or (FourPillarsChart.TwelveStageCounts(12) = 3 And 岁运模糊综(临时计数) = "巳") Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命局与流年组成三支冲一支，此年不利，恐有伤灾或其他意外之灾。" & vbCrLf
            End If
            If (FourPillarsChart.TwelveStageCounts(1) = 4 And 岁运模糊综(临时计数) = "午") Or (FourPillarsChart.TwelveStageCounts(2) = 4 And 岁运模糊综(临时计数) = "未") Or (FourPillarsChart.TwelveStageCounts(3) = 4 And 岁运模糊综(临时计数) = "申") Or
                (FourPillarsChart.TwelveStageCounts(4) = 4 And 岁运模糊综(临时计数) = "酉") Or (FourPillarsChart.TwelveStageCounts(5) = 4 And 岁运模糊综(临时计数) = "戌") Or (FourPillarsChart.TwelveStageCounts(6) = 4 And 岁运模糊综(临时计数) = "亥") Or
                (FourPillarsChart.TwelveStageCounts(7) = 4 And 岁运模糊综(临时计数) = "子") Or (FourPillarsChart.TwelveStageCounts(8) = 4 And 岁运模糊综(临时计数) = "丑") Or (FourPillarsChart.TwelveStageCounts(9) = 4 And 岁运模糊综(临时计数) = "寅") Or
                (FourPillarsChart.TwelveStageCounts(10) = 4 And 岁运模糊综(临时计数) = "卯") Or (FourPillarsChart.TwelveStageCounts(11) = 4 And 岁运模糊综(临时计数) = "辰") Or (FourPillarsChart.TwelveStageCounts(12) = 4 And 岁运模糊综(临时计数) = "巳") Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命局与流年组成四支冲一支，此年不利，恐有伤灾或其他意外之灾。" & vbCrLf
            End If
            ' Punishment sets from the tallies, three against one: 子 with 卯, or any member of 丑未戌
            ' or 寅巳申 with another member of its set. The chart alone must stay below 3 for every
            ' branch. Example: a 寅 tally of 3 with a 申 tally of 1.
            If ((地支统计(1) = 3 And 地支统计(4) = 1) Or (地支统计(2) = 3 And (地支统计(8) = 1 Or 地支统计(11) = 1)) Or (地支统计(3) = 3 And (地支统计(9) = 1 Or 地支统计(6) = 1)) Or
                (地支统计(4) = 3 And 地支统计(1) = 1) Or (地支统计(6) = 3 And (地支统计(3) = 1 Or 地支统计(9) = 1)) Or (地支统计(8) = 3 And (地支统计(2) = 1 Or 地支统计(11) = 1)) Or
                (地支统计(9) = 3 And (地支统计(3) = 1 Or 地支统计(6) = 1)) Or (地支统计(11) = 3 And (地支统计(2) = 1 Or 地支统计(8) = 1))) And
                FourPillarsChart.TwelveStageCounts(1) < 3 And FourPillarsChart.TwelveStageCounts(2) < 3 And FourPillarsChart.TwelveStageCounts(3) < 3 And
                FourPillarsChart.TwelveStageCounts(4) < 3 And FourPillarsChart.TwelveStageCounts(5) < 3 And FourPillarsChart.TwelveStageCounts(6) < 3 And
                FourPillarsChart.TwelveStageCounts(7) < 3 And FourPillarsChart.TwelveStageCounts(8) < 3 And FourPillarsChart.TwelveStageCounts(9) < 3 And
                FourPillarsChart.TwelveStageCounts(10) < 3 And FourPillarsChart.TwelveStageCounts(11) < 3 And FourPillarsChart.TwelveStageCounts(12) < 3 And 临时计数 > BaziChart.YearsToLuckStart + 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局组成一支刑三支，恐有伤灾或其他意外之灾，或有小人搞鬼，严防自己行为言语有失。" & vbCrLf
            End If

            ' The chart alone holds four of stem slot n, and the annual stem is at slot ((n + 3)
            ' Mod 10) + 1. Example: n = 1 (甲) pairs with 戊 at slot 5; n = 7 (庚) wraps to 甲 at slot
            ' 1.
            If (FourPillarsChart.TenGodCounts(1) = 4 And 岁运模糊干(临时计数) = "戊") Or (FourPillarsChart.TenGodCounts(2) = 4 And 岁运模糊干(临时计数) = "己") Or (FourPillarsChart.TenGodCounts(3) = 4 And 岁运模糊干(临时计数) = "庚") Or
                (FourPillarsChart.TenGodCounts(4) = 4 And 岁运模糊干(临时计数) = "辛") Or (FourPillarsChart.TenGodCounts(5) = 4 And 岁运模糊干(临时计数) = "壬") Or (FourPillarsChart.TenGodCounts(6) = 4 And 岁运模糊干(临时计数) = "癸") Or
                (FourPillarsChart.TenGodCounts(7) = 4 And 岁运模糊干(临时计数) = "甲") Or (FourPillarsChart.TenGodCounts(8) = 4 And 岁运模糊干(临时计数) = "乙") Or (FourPillarsChart.TenGodCounts(9) = 4 And 岁运模糊干(临时计数) = "丙") Or
                (FourPillarsChart.TenGodCounts(10) = 4 And 岁运模糊干(临时计数) = "丁") Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　命局与流年组成四干克一干，此年不利，恐有意外之灾或病痛。" & vbCrLf
            End If
            ' The tallies stand four against one for slots five apart (1 with 6, 2 with 7, and so
            ' on to 10 with 5). The chart alone has fewer than four of every stem, so the luck or
            ' annual stem supplies part of the four.
            If ((天干统计(1) = 4 And 天干统计(6) = 1) Or (天干统计(2) = 4 And 天干统计(7) = 1) Or (天干统计(3) = 4 And 天干统计(8) = 1) Or
                (天干统计(4) = 4 And 天干统计(9) = 1) Or (天干统计(5) = 4 And 天干统计(10) = 1) Or (天干统计(6) = 4 And 天干统计(1) = 1) Or
                (天干统计(7) = 4 And 天干统计(2) = 1) Or (天干统计(8) = 4 And 天干统计(3) = 1) Or (天干统计(9) = 4 And 天干统计(4) = 1) Or
                (天干统计(10) = 4 And 天干统计(5) = 1)) And
                FourPillarsChart.TenGodCounts(1) < 4 And FourPillarsChart.TenGodCounts(2) < 4 And FourPillarsChart.TenGodCounts(3) < 4 And FourPillarsChart.TenGodCounts(4) < 4 And FourPillarsChart.TenGodCounts(5) < 4 And
                FourPillarsChart.TenGodCounts(6) < 4 And FourPillarsChart.TenGodCounts(7) < 4 And FourPillarsChart.TenGodCounts(8) < 4 And FourPillarsChart.TenGodCounts(9) < 4 And FourPillarsChart.TenGodCounts(10) < 4 And 临时计数 > BaziChart.YearsToLuckStart + 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局组成一干合四干，主有感情风波，疾病或败财之苦。" & vbCrLf
            End If

            ' Branch pairs 子丑, 寅亥, 卯戌, 辰酉, 巳申 and 午未 with tallies four against one, where no
            ' branch reaches four in the chart alone.
            If ((地支统计(1) = 4 And 地支统计(2) = 1) Or (地支统计(2) = 4 And 地支统计(1) = 1) Or (地支统计(3) = 4 And 地支统计(12) = 1) Or
                (地支统计(4) = 4 And 地支统计(11) = 1) Or (地支统计(5) = 4 And 地支统计(10) = 1) Or (地支统计(6) = 4 And 地支统计(9) = 1) Or
                (地支统计(7) = 4 And 地支统计(8) = 1) Or (地支统计(8) = 4 And 地支统计(7) = 1) Or (地支统计(9) = 4 And 地支统计(6) = 1) Or
                (地支统计(10) = 4 And 地支统计(5) = 1) Or (地支统计(11) = 4 And 地支统计(4) = 1) Or (地支统计(12) = 4 And 地支统计(3) = 1)) And
                FourPillarsChart.TwelveStageCounts(1) < 4 And FourPillarsChart.TwelveStageCounts(2) < 4 And FourPillarsChart.TwelveStageCounts(3) < 4 And
                FourPillarsChart.TwelveStageCounts(4) < 4 And FourPillarsChart.TwelveStageCounts(5) < 4 And FourPillarsChart.TwelveStageCounts(6) < 4 And
                FourPillarsChart.TwelveStageCounts(7) < 4 And FourPillarsChart.TwelveStageCounts(8) < 4 And FourPillarsChart.TwelveStageCounts(9) < 4 And
                FourPillarsChart.TwelveStageCounts(10) < 4 And FourPillarsChart.TwelveStageCounts(11) < 4 And FourPillarsChart.TwelveStageCounts(12) < 4 And 临时计数 > BaziChart.YearsToLuckStart + 1 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局组成一支合四支，恐有意外之灾。" & vbCrLf
            End If

            ' Three alternatives, each requiring six branches at exactly one: 亥子丑 with 巳午未, 巳午未
            ' with 申酉戌, and 申酉戌 with 寅卯辰. The offset test sits inside the third alternative's
            ' parentheses, so it limits only that one.
            If (地支统计(1) = 1 And 地支统计(2) = 1 And 地支统计(12) = 1 And 地支统计(6) = 1 And 地支统计(7) = 1 And 地支统计(8) = 1) Or
                (地支统计(6) = 1 And 地支统计(7) = 1 And 地支统计(8) = 1 And 地支统计(9) = 1 And 地支统计(10) = 1 And 地支统计(11) = 1) Or
                (地支统计(9) = 1 And 地支统计(10) = 1 And 地支统计(11) = 1 And 地支统计(3) = 1 And 地支统计(4) = 1 And 地支统计(5) = 1 And 临时计数 > BaziChart.YearsToLuckStart + 1) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局六个地支组成二组方局又恰好相克，主大祸临头。" & vbCrLf
            End If
            ' Triad slots are 1/5/9 (子辰申), 3/7/11 (寅午戌), 2/6/10 (丑巳酉) and 4/8/12 (卯未亥). The
            ' alternatives pair 子辰申 with 寅午戌, 丑巳酉 with 寅午戌, and 丑巳酉 with 卯未亥; as in the previous
            ' block, the offset test limits only the third.
            If (地支统计(1) = 1 And 地支统计(5) = 1 And 地支统计(9) = 1 And 地支统计(3) = 1 And 地支统计(7) = 1 And 地支统计(11) = 1) Or
                (地支统计(2) = 1 And 地支统计(6) = 1 And 地支统计(10) = 1 And 地支统计(3) = 1 And 地支统计(7) = 1 And 地支统计(11) = 1) Or
                (地支统计(2) = 1 And 地支统计(6) = 1 And 地支统计(10) = 1 And 地支统计(4) = 1 And 地支统计(8) = 1 And 地支统计(12) = 1 And 临时计数 > BaziChart.YearsToLuckStart + 1) Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局六个地支组成二组局又恰好相克，主大祸临头。" & vbCrLf
            End If

            ' All four of 子, 卯, 午 and 酉 must appear in the tallies while the chart lacks at least
            ' one of them and holds at most two in total. The luck or annual branches therefore
            ' complete the set. Example: chart 子 and 午, luck 卯, year 酉.
            If (FourPillarsChart.TwelveStageCounts(1) = 0 Or FourPillarsChart.TwelveStageCounts(4) = 0 Or FourPillarsChart.TwelveStageCounts(7) = 0 Or FourPillarsChart.TwelveStageCounts(10) = 0) And
                地支统计(1) >= 1 And 地支统计(4) >= 1 And 地支统计(7) >= 1 And 地支统计(10) >= 1 And
                FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(4) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(10) <= 2 Then
                QuaternaryValues(临时计数) = QuaternaryValues(临时计数) & "　　大运、流年、命局出现子午卯酉四字全者，主不吉。" & vbCrLf
            End If
        Next
    End Sub
End Module
