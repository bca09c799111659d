' Works out one named chart pattern, as a Chinese label, from chart data kept in shared module
' state: single stems and branches in BaziChart.PillarNames, two-character pillars in
' FourPillarsChart.PillarGanZhi, and the count arrays TwelveStageCounts and TenGodCounts.
' DetectPattern reads these arrays but does not fill them, so they must be populated before it is
' called. The tests run one after another with no early exit, and each match overwrites the
' result, so when several patterns fit, the one tested last wins. Any of the five transformation
' tests also sets BaZiPatternDeterminer.HasTransformation to True; this function never sets it
' back to False.
Partial Module BaZiPatternDeterminer

    Public Function DetectPattern() As String
        ' Stays empty, and is returned as the empty string, when no test below matches.
        Dim text As String = ""
        ' Odd PillarNames indices (1, 3, 5, 7) are only ever compared with stems, and even ones
        ' (2, 4, 6, 8) with branches. This test needs the stem at index 5 and one of three values
        ' in PillarGanZhi(4).
        If BaziChart.PillarNames(5) = "甲" And (FourPillarsChart.PillarGanZhi(4) = "乙丑" Or FourPillarsChart.PillarGanZhi(4) = "己巳" Or FourPillarsChart.PillarGanZhi(4) = "癸酉") Then
            text = "金神格。"
        End If
        ' Overlaps with the next test: a PillarGanZhi(3) of 庚辰 matches both, and because the later
        ' assignment replaces this one, the result is 日德格.
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" Or FourPillarsChart.PillarGanZhi(3) = "庚戌" Or FourPillarsChart.PillarGanZhi(3) = "庚辰" Or FourPillarsChart.PillarGanZhi(3) = "戊戌" Then
            text = "魁罡格。"
        End If
        ' 甲寅 here can also be replaced later: with PillarGanZhi(4) = 甲子, the 拱贵格 test further down
        ' overwrites this label.
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" Or FourPillarsChart.PillarGanZhi(3) = "丙辰" Or FourPillarsChart.PillarGanZhi(3) = "戊辰" Or FourPillarsChart.PillarGanZhi(3) = "庚辰" Or FourPillarsChart.PillarGanZhi(3) = "壬戌" Then
            text = "日德格。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "丁酉" Or FourPillarsChart.PillarGanZhi(3) = "丁亥" Or FourPillarsChart.PillarGanZhi(3) = "癸巳" Or FourPillarsChart.PillarGanZhi(3) = "癸卯" Then
            text = "日贵格。"
        End If
        ' Each alternative is an exact pair of PillarGanZhi(3) and PillarGanZhi(4). For example,
        ' 丁巳 with 丁未 matches, but 丁巳 with 丁午 does not.
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Or (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "丁未") Or (FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "己巳") Or (FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "戊午") Or (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            text = "拱禄格。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "甲戌") Or (FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "乙酉") Or (FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "甲子") Or (FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "戊午") Or (FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then
            text = "拱贵格。"
        End If
        ' ElementTally23 and ElementTally22 must add up to zero. With short operands, the sum is
        ' compared against the Short literal 0S.
        If BaziChart.PillarNames(5) = "乙" And BaziChart.PillarNames(8) = "子" And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0S Then
            text = "六乙鼠贵格。"
        End If
        ' The chained equalities require all four odd-index entries to be identical. The next test
        ' makes the same check on the even indices.
        If BaziChart.PillarNames(1) = BaziChart.PillarNames(3) And BaziChart.PillarNames(3) = BaziChart.PillarNames(5) And BaziChart.PillarNames(5) = BaziChart.PillarNames(7) Then
            text = "天干一字格。"
        End If
        If BaziChart.PillarNames(2) = BaziChart.PillarNames(4) And BaziChart.PillarNames(4) = BaziChart.PillarNames(6) And BaziChart.PillarNames(6) = BaziChart.PillarNames(8) Then
            text = "地支一字格。"
        End If
        ' Both this test and the next one need a specific stem at index 5, so they cannot both
        ' match. The later one does replace any earlier label that also fits.
        If BaziChart.PillarNames(5) = "壬" And BaziChart.PillarNames(8) = "寅" Then
            text = "六壬趋艮格。"
        End If
        If BaziChart.PillarNames(5) = "甲" And BaziChart.PillarNames(8) = "亥" Then
            text = "六甲趋乾格。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Or (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Or (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Or (FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "丁亥") Then
            text = "禄元互换格。"
        End If
        ' The three alternatives together accept count pairs (index 1, index 7) of (2,2), (1,2) or
        ' (2,1). Both counts must be at least 1 and one of them must be 2, so (1,1) and (3,2) are
        ' rejected.
        If (FourPillarsChart.TwelveStageCounts(1) = 2S And FourPillarsChart.TwelveStageCounts(7) = 2S) Or (FourPillarsChart.TwelveStageCounts(1) = 1S And FourPillarsChart.TwelveStageCounts(7) = 2S) Or (FourPillarsChart.TwelveStageCounts(1) = 2S And FourPillarsChart.TwelveStageCounts(7) = 1S) Then
            text = "子午双包格。"
        End If
        ' Each alternative needs four TwelveStageCounts entries to equal exactly 1: the groups are
        ' {3,9,6,12}, {1,7,4,10} and {5,11,2,8}. A count of 2 in any member of a group makes that
        ' group fail.
        If (FourPillarsChart.TwelveStageCounts(3) = 1S And FourPillarsChart.TwelveStageCounts(9) = 1S And FourPillarsChart.TwelveStageCounts(6) = 1S And FourPillarsChart.TwelveStageCounts(12) = 1S) Or (FourPillarsChart.TwelveStageCounts(1) = 1S And FourPillarsChart.TwelveStageCounts(7) = 1S And FourPillarsChart.TwelveStageCounts(4) = 1S And FourPillarsChart.TwelveStageCounts(10) = 1S) Or (FourPillarsChart.TwelveStageCounts(5) = 1S And FourPillarsChart.TwelveStageCounts(11) = 1S And FourPillarsChart.TwelveStageCounts(2) = 1S And FourPillarsChart.TwelveStageCounts(8) = 1S) Then
            text = "四为纯全格。"
        End If
        ' All four PillarGanZhi entries must equal the same one of the ten listed pairs. Such a
        ' chart would often also meet the one-character tests above, and this later label then
        ' replaces theirs.
        If (FourPillarsChart.PillarGanZhi(1) = "壬寅" And FourPillarsChart.PillarGanZhi(2) = "壬寅" And FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Or (FourPillarsChart.PillarGanZhi(1) = "辛卯" And FourPillarsChart.PillarGanZhi(2) = "辛卯" And FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Or (FourPillarsChart.PillarGanZhi(1) = "庚辰" And FourPillarsChart.PillarGanZhi(2) = "庚辰" And FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "庚辰") Or (FourPillarsChart.PillarGanZhi(1) = "己巳" And FourPillarsChart.PillarGanZhi(2) = "己巳" And FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "己巳") Or (FourPillarsChart.PillarGanZhi(1) = "戊午" And FourPillarsChart.PillarGanZhi(2) = "戊午" And FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "戊午") Or (FourPillarsChart.PillarGanZhi(1) = "丁未" And FourPillarsChart.PillarGanZhi(2) = "丁未" And FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "丁未") Or (FourPillarsChart.PillarGanZhi(1) = "丙申" And FourPillarsChart.PillarGanZhi(2) = "丙申" And FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "丙申") Or (FourPillarsChart.PillarGanZhi(1) = "乙酉" And FourPillarsChart.PillarGanZhi(2) = "乙酉" And FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "乙酉") Or (FourPillarsChart.PillarGanZhi(1) = "甲戌" And FourPillarsChart.PillarGanZhi(2) = "甲戌" And FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "甲戌") Or (FourPillarsChart.PillarGanZhi(1) = "癸亥" And FourPillarsChart.PillarGanZhi(2) = "癸亥" And FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then
            text = "一气生成格。"
        End If
        ' Besides the fixed stem at index 5 and PillarGanZhi(4) = 戊子, TwelveStageCounts(1) must be
        ' exactly 1, entries 7 and 2 must be zero, and the branch at index 4 must be one of six
        ' listed values.
        If BaziChart.PillarNames(5) = "辛" And FourPillarsChart.PillarGanZhi(4) = "戊子" And FourPillarsChart.TwelveStageCounts(1) = 1S And FourPillarsChart.TwelveStageCounts(7) = 0S And FourPillarsChart.TwelveStageCounts(2) = 0S And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") Then
            text = "六阴朝阳格。"
        End If
        ' Each of the five transformation tests has the same shape. The stem at index 5 must pair
        ' with the stem at index 3 or 7 in either order. The branch at index 4 must be in a given
        ' set. Two TenGodCounts entries five apart must both be 1, here 1 and 6. A sum of other
        ' counts must be zero.
        If ((BaziChart.PillarNames(5) = "甲" And (BaziChart.PillarNames(3) = "己" Or BaziChart.PillarNames(7) = "己")) Or (BaziChart.PillarNames(5) = "己" And (BaziChart.PillarNames(3) = "甲" Or BaziChart.PillarNames(7) = "甲"))) And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And FourPillarsChart.TenGodCounts(1) = 1S And FourPillarsChart.TenGodCounts(6) = 1S And FourPillarsChart.TenGodCounts(2) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0S Then
            text = "化气格（甲己合化成功，格局高）。"
            ' Because each of the five tests needs a different pair of stems at index 5, at most
            ' one of them can match on a single call. Being last, any match here replaces every
            ' earlier label.
            BaZiPatternDeterminer.HasTransformation = True
        End If
        ' The TenGodCounts pair for this test is 2 and 7, and the branch at index 4 must be 申 or
        ' 酉.
        If ((BaziChart.PillarNames(5) = "乙" And (BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(7) = "庚")) Or (BaziChart.PillarNames(5) = "庚" And (BaziChart.PillarNames(3) = "乙" Or BaziChart.PillarNames(7) = "乙"))) And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And FourPillarsChart.TenGodCounts(2) = 1S And FourPillarsChart.TenGodCounts(7) = 1S And FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0S Then
            text = "化气格（乙庚合化成功，格局高）。"
            BaZiPatternDeterminer.HasTransformation = True
        End If
        ' Here the zero-sum check spans two TenGodCounts entries and four TwelveStageCounts
        ' entries (2, 5, 8, 11), so a single nonzero entry among them blocks the match.
        If ((BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(3) = "辛" Or BaziChart.PillarNames(7) = "辛")) Or (BaziChart.PillarNames(5) = "辛" And (BaziChart.PillarNames(3) = "丙" Or BaziChart.PillarNames(7) = "丙"))) And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And FourPillarsChart.TenGodCounts(3) = 1S And FourPillarsChart.TenGodCounts(8) = 1S And FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(11) = 0S Then
            text = "化气格（丙辛合化成功，格局高）。"
            BaZiPatternDeterminer.HasTransformation = True
        End If
        ' The TenGodCounts pair for this test is 4 and 9, and the branch at index 4 must be 寅 or
        ' 卯.
        If ((BaziChart.PillarNames(5) = "丁" And (BaziChart.PillarNames(3) = "壬" Or BaziChart.PillarNames(7) = "壬")) Or (BaziChart.PillarNames(5) = "壬" And (BaziChart.PillarNames(3) = "丁" Or BaziChart.PillarNames(7) = "丁"))) And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And FourPillarsChart.TenGodCounts(4) = 1S And FourPillarsChart.TenGodCounts(9) = 1S And FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) + FourPillarsChart.TwelveStageCounts(9) + FourPillarsChart.TwelveStageCounts(10) = 0S Then
            text = "化气格（丁壬合化成功，格局高）。"
            BaZiPatternDeterminer.HasTransformation = True
        End If
        ' The TenGodCounts pair for this test is 5 and 10. The zero sum uses TenGodCounts(9) and
        ' TwelveStageCounts 12 and 1.
        If ((BaziChart.PillarNames(5) = "戊" And (BaziChart.PillarNames(3) = "癸" Or BaziChart.PillarNames(7) = "癸")) Or (BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(3) = "戊" Or BaziChart.PillarNames(7) = "戊"))) And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And FourPillarsChart.TenGodCounts(5) = 1S And FourPillarsChart.TenGodCounts(10) = 1S And FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TwelveStageCounts(1) = 0S Then
            text = "化气格（戊癸合化成功，格局高）。"
            BaZiPatternDeterminer.HasTransformation = True
        End If
        ' Returns only the last matching label. HasTransformation is the only other output, and it
        ' keeps a True left by an earlier call.
        Return text
    End Function

End Module
