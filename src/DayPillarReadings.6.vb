Partial Module DayPillarReadings
    ''' <summary>
    ''' Selects a block by the day pillar in PillarGanZhi(3) and the hour pillar in PillarGanZhi(4),
    ''' comparing whole strings exactly. Every day here has stem 己, so under the usual hour-stem
    ''' rule its hours run from 甲子 to 乙亥. A day/hour pair matches at most one block, so the order of
    ''' the blocks never changes the result. A matching block overwrites PendingText with the
    ''' general reading, then appends zero or more remarks to BaziChart.TextD. This method never
    ''' clears TextD, so a second call on the same chart appends the remarks again unless the caller
    ''' resets it. When no block matches, neither field is touched. That includes any day outside
    ''' these six and the pair 己酉日庚午时, which has no block.
    ''' </summary>
    Public Sub AddDayHourReadings()
        ' Each of the 71 blocks opens with this same test on the day and hour pillars, and they
        ' form a chain of separate If statements rather than ElseIf. Every header is therefore
        ' evaluated on every call, even after a match. Because no two blocks share a day/hour
        ' pair, at most one header is true. The blocks run by day in the order 己丑, 己卯, 己巳, 己未, 己酉,
        ' 己亥, and within each day by hour from 甲子 to 乙亥.
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            ' PendingText is assigned before any remark test runs. A matching day and hour
            ' therefore always replace it, even when every remark test that follows fails and
            ' TextD is left as it was. The general reading and the chart-specific remarks stay in
            ' separate fields, and only TextD accumulates across calls.
            PendingText = "己丑日甲子时生，甲己化土为贵，如果碰上年月是寅午的，那么夭折；如果通火气月，富贵。忌的是甲寅月，如果碰上了，即使富贵，也死于非命。如生于丁未月，便受刑无妨。如生于丁丑月，就破损祖业。"
            ' BaziChart.PillarNames and FourPillarsChart.PillarGanZhi use different slot numbers.
            ' The paired texts show PillarNames(2) as the year branch and PillarNames(4) as the
            ' month branch, while PillarGanZhi(4) is the hour pillar. Using one array's index on
            ' the other tests the wrong pillar. This test takes 寅 and 午 in either order.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "午") Then
                BaziChart.TextD &= "年月支是寅午的，此命不吉。"
            End If
            ' The year-not-寅 guard keeps this remark from appearing alongside the unlucky 寅午
            ' remark above when the year is 寅 and the month 午. With year 午 and month 寅, the month
            ' test already fails. A 巳 month passes whatever the year is.
            If (BaziChart.PillarNames(2) <> "寅" And BaziChart.PillarNames(4) = "午") Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "通火气月，富贵。"
            End If
            ' Any of the three month pillars gives the same single remark. The stem must match as
            ' well as the branch.
            If (FourPillarsChart.PillarGanZhi(2) = "甲寅" Or FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(2) = "丁丑") Then
                ' Worked case: month 丁未 with year 寅 gets only this remark, because 未 is neither 午
                ' nor 巳. Month 甲寅 with year 午 gets the unlucky 寅午 remark first and then this one,
                ' because the If statements append in source order.
                BaziChart.TextD &= "生于甲寅月、丁未月、丁丑月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            ' This hour has a single remark test, so the block adds at most one remark to TextD.
            PendingText = "己丑日乙丑时生，乙木克己土，时柱上是偏官，命主在都城任武职，不时还要看具体的地方才能断定。逢卯月，行金水运，官至六七品，显贵。"
            ' A luck period is tested by looking for one branch in column 2 of SplitCharacters
            ' rows 2 to 5. Here 戌 in any of those four rows counts as 行金水运. No other row is
            ' scanned. SplitCharacters needs upper bounds of at least 5 and 2, or the lookup
            ' throws. VB's And and Or do not short-circuit, so all four lookups run even when the
            ' month test has already failed. The same four-row pattern recurs below with other
            ' branches.
            If (BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                ' Worked case: a 卯 month with 戌 only in row 4 makes the Or chain true through
                ' SplitCharacters(4, 2), so this line runs. A 卯 month with 戌 only in a row outside
                ' 2 to 5 gets nothing, because no other row is read.
                BaziChart.TextD = BaziChart.TextD & "逢卯月生，行金水运，官运不错，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            ' A 戌 month gets no season remark here, but it can still take the 辰戌 year/month remark
            ' and the luck remark at the end of the block.
            PendingText = "己丑日丙寅时生，生于春天，官旺；生于夏天，印旺；生于秋天，万事皆济；生于冬天，平平常常。逢年月是辰戌的，文贵显达。四柱纯丑的，寿高。逢戌月，又行木火运，官至五六品，显贵。"
            ' Season tests use two month branches each: 寅卯 spring, 巳午 summer, 申酉 autumn, 亥子
            ' winter. A 辰, 未, 戌 or 丑 month gets no season remark in blocks built this way.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己丑日丙寅时生，生于春天，官旺。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己丑日丙寅时生，生于夏天，印旺。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己丑日丙寅时生，生于秋天，万事皆济。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己丑日丙寅时生，生于冬天，平平常常。"
            End If
            ' The pair is checked in both orders, so year 辰 with month 戌 and year 戌 with month 辰
            ' both qualify. A 辰 year with a 辰 month does not.
            If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰") Then
                BaziChart.TextD &= "己丑日丙寅时生，年月是辰戌的，文贵显达。"
            End If
            ' Both the year and the month branch must be 丑; the day and hour are not rechecked.
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD &= "己丑日丙寅时生，年月都是丑，寿高。"
            End If
            ' Worked case: year 辰, month 戌, 辰 in luck row 2. The 辰戌 year/month remark is appended
            ' first and this luck remark after it, two remarks in that order.
            If (BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "己丑日丙寅时生，逢戌月，又行木火运，官运不错，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己丑日丁卯时生，逢申子辰月，任武职。逢亥卯未的，荣耀富裕。逢巳酉丑，行东北运，吉利。"
            ' The three month sets 申子辰, 亥卯未 and 巳酉丑 share no branch, so at most one of this
            ' block's three remarks is appended. A 寅, 午 or 戌 month gets none, and a 巳, 酉 or 丑
            ' month also gets none unless a luck row holds 丑.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "己丑日丁卯时生，逢申子辰月生，喜从事武职。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "己丑日丁卯时生，逢亥卯未月生，荣耀富裕。"
            End If
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD = BaziChart.TextD & "己丑日丁卯时生，逢巳酉丑月生，行东北运，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            ' The 寅, 卯, 午 and 酉 tests read only the month branch. The 辰 test adds a count, and the
            ' 子丑 test adds the year and the luck rows. The remarks are appended in the order of
            ' the If statements, not in the order the reading lists them.
            PendingText = "己丑日戊辰时生，自身孤独。逢寅卯月，爵禄旺盛。逢辰月透出甲木，作化气看，是个大贵的命。逢午，富裕殷实。逢寅酉，官至御史。逢年月是子丑，透出甲木，行东南运，命主将做高官，或者是近侍；怕行西方北方运，行此运的，退职。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "逢寅卯月生，富贵双全。"
            End If
            ' A nonzero count is the test the text pairs with 透出甲木. The month must also be 辰.
            If BaziChart.PillarNames(4) = "辰" And FourPillarsChart.TenGodCounts(1) <> 0 Then
                ' A 辰 month whose TenGodCounts(1) is zero gets no remark at all from this block,
                ' since no other test here accepts 辰.
                BaziChart.TextD &= "逢辰月透出甲木，作化气看，是个大贵的命。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "逢午月生，富裕殷实。"
            End If
            ' This overlaps the test above. A 寅 month gets both remarks, in this order.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "逢寅酉月生，官运亨通。"
            End If
            ' Worked case: year 子, month 丑, 辰 in luck row 3 passes. The same pair with no 辰 in
            ' rows 2 to 5 fails, and a 子 year with a 子 month fails the pair test before the luck
            ' rows matter.
            If (((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "子")) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰")) Then
                BaziChart.TextD &= "逢年月是子丑，透出甲木，行东南运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            ' The tests need a 辰 month, a 午 or 未 month, or a 申, 子, 戌 or 巳 month.
            PendingText = "己丑日己巳时生，逢辰月，行西北运，是贵命。逢午未火旺，是大贵的命。逢申子戌巳，也吉利。"
            If BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "己丑日己巳时生，逢辰月，行西北运，是贵命。"
            End If
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "己丑日己巳时生，逢午未火旺，是大贵的命。"
            End If
            ' These months share no branch with 午未 or with 辰, so a month gets at most one of this
            ' block's three remarks. A 丑, 寅, 卯, 酉 or 亥 month gets none, and so does a 辰 month
            ' without 戌 in rows 2 to 5.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "己丑日己巳时生，逢申子戌巳，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "己丑日庚午时生，如逢寅月生，是贵命；逢夏月生，凶险；秋月生，残暴；冬月生，财旺盛、子少。"
            ' The 寅 test stands apart from the three season pairs, and 寅 is in none of them, so
            ' every month gets at most one remark here. 卯, 辰, 未, 戌 and 丑 months get none.
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "己丑日庚午时生，逢寅月生，是贵命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己丑日庚午时生，逢夏月生，不利。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己丑日庚午时生，逢秋月生，个性过强。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己丑日庚午时生，逢冬月生，财旺盛、子少。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            ' This block tests only the month branch's element, so the year, the luck rows and the
            ' counts play no part.
            PendingText = "己丑日辛未时生，不显贵也富裕。通土气月的，富裕。通木气月的，显贵。另一种说法认为这是相刑，凶显。"
            ' GetBranchElement is compared against single-character element names. A month branch
            ' maps to one element, so at most one of these two remarks is appended.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Then
                BaziChart.TextD &= "月通土气，富裕。"
            End If
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Then
                BaziChart.TextD &= "月通木气，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己丑日壬申时生，如逢酉年酉月生，便是天干透出印绶，命主富贵好礼，为人慷慨大方。逢辰戌，吉利。遇亥年，是乾清坤夷大格。逢寅申，官贵相辅，吉利。"
            ' Year and month must both be 酉, and at least one of the two TenGodInStems flags must
            ' be set.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
                BaziChart.TextD &= "己丑日壬申时生，逢酉年酉月生，天干透出印绶，命主富贵好礼，为人慷慨大方。"
            End If
            ' This month test and the year tests around it are independent. Year 亥 with month 辰
            ' collects this remark and then the 亥-year remark.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "己丑日壬申时生，逢辰戌月生，吉利。"
            End If
            If BaziChart.PillarNames(2) = "亥" Then
                BaziChart.TextD &= "己丑日壬申时生，遇亥年，是乾清坤夷大格，吉利。"
            End If
            ' No chart passes both this test and an earlier test in the block. Those need a 酉 or 亥
            ' year or a 辰 or 戌 month, while here the year and month are 寅 and 申.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "申") Then
                BaziChart.TextD &= "己丑日壬申时生，逢寅申年月生，官贵相辅，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己丑日癸酉时生，春天生，平常；夏天生，平稳；秋天生，伤官伤尽，有威权；冬天生，富裕。如逢丙寅巳月，是金神遇火，显贵。遇丑月，行金水运，官至郎官。如果透出乙木，大贵。"
            ' A 丑 month gets no season remark but can still earn the luck remark at the end of the
            ' block. A 辰, 未 or 戌 month gets nothing from this block.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己丑日癸酉时生，春天生，平常。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己丑日癸酉时生，夏天生，平稳。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己丑日癸酉时生，秋天生，伤官伤尽，有威权。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己丑日癸酉时生，冬天生，富裕。"
            End If
            ' A 丙寅 month also has branch 寅, so it gets the spring remark above as well. A 巳 month
            ' gets this remark whatever its stem, along with the summer remark.
            If FourPillarsChart.PillarGanZhi(2) = "丙寅" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "己丑日癸酉时生，逢丙寅月或巳月，是金神遇火，显贵。"
            End If
            ' All three must hold: a 丑 month, a nonzero TenGodCounts(2), and 戌 in a luck row.
            If BaziChart.PillarNames(4) = "丑" And FourPillarsChart.TenGodCounts(2) <> 0 And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                ' Worked case: month 丑, TenGodCounts(2) equal to 1, 戌 in luck row 5. All three
                ' clauses hold and this is the only remark. With the count at 0 the same chart
                ' gets nothing, since 丑 has no season remark.
                BaziChart.TextD &= "己丑日癸酉时生，遇丑月，行金水运，透出乙木，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己丑日甲戌时生，伤克父亲，太旺。逢辰月生，土厚。居巳午未申，己土临官、帝旺，吉利。遇亥戌寅卯，土病死，凶险。逢辰酉，官至三、四品，贵显，中年退休赋闲。逢亥，行木火运，官至六、七品，贵显。"
            ' The 辰 month test runs first, so a 辰 month's 土厚 remark always comes before its 辰酉
            ' remark.
            If BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "逢辰月生，土厚。"
            End If
            ' The 巳午未申 set and the 亥戌寅卯 set share no branch, so no month receives both the lucky
            ' and the unlucky remark. A 子 or 丑 month gets nothing from this block.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "逢巳午未申，己土临官、帝旺，吉利。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                ' A 亥 month also feeds the luck test below, so it can get this remark and that one
                ' together.
                BaziChart.TextD &= "遇亥戌寅卯，此命不吉。"
            End If
            ' A 辰 month passes both this test and the 辰 test above, so it gets two remarks. A 亥
            ' month can likewise get the unlucky remark and the luck remark below.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "逢辰酉月生，官运亨通，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰")) Then
                BaziChart.TextD &= "逢亥月生，行木火运，官运不错，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己丑" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "己丑日乙亥时生，逢巳酉丑月，是制煞留官，是贵命。午月生，自身强旺，也贵显。子月生，行火运，官至七八品，显贵。逢卯未，透出辛金制约乙木，也是大贵的命。"
            ' The 巳酉丑 months and the 午 month are tested separately, and the later tests need 子, 卯
            ' or 未. Every month therefore gets at most one remark here. A 寅, 辰, 申, 戌 or 亥 month
            ' gets none.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "己丑日乙亥时生，逢巳酉丑月，是制煞留官，是贵命。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己丑日乙亥时生，逢午月生，自身强旺，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳")) Then
                BaziChart.TextD &= "己丑日乙亥时生，逢子月生，行火运，官运不错，显贵。"
            End If
            ' Worked case: a 卯 month with TenGodCounts(8) at 2 passes. The same month with the
            ' count at 0 leaves TextD unchanged, since 卯 appears in no other test of this block.
            If (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And FourPillarsChart.TenGodCounts(8) <> 0 Then
                BaziChart.TextD &= "己丑日乙亥时生，逢卯未月生，透出辛金制约乙木，大贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "己卯日甲子时生，先破损祖业，后来兴旺，或者旺中有伤。生于辰戌丑未月，富贵。生于午月，自身强旺。见子聚贵，见亥官长生，都是大贵的命。最忌己巳月，碰上了，便破败凶死。生于庚申月，血光恶死。生于壬子月，刑害死。"
            ' These are the four 辰戌丑未 months. A 子 or 亥 month is handled by the separate test
            ' below.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰戌丑未月，富贵。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "生于午月，自身强旺，显贵。"
            End If
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "生于子月或亥月，大贵之命。"
            End If
            ' These are whole month pillars. A 壬子 month gets the 子-month remark and then this
            ' unlucky remark, in that order. A 己巳 or 庚申 month gets only this one, since 巳 and 申
            ' are in none of the branch tests above.
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "壬子" Then
                BaziChart.TextD &= "生于己巳月、庚申月、壬子月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "己卯日乙丑时生，逢子申月，行金土运，命主是侯、伯。逢年月是巳酉丑戌的，都吉利。"
            ' This test needs a 子 or 申 month, and the next needs a month in 巳酉丑戌, so at most one
            ' of the block's two remarks is appended. Worked case: month 申 with 申 in luck row 5
            ' passes, while month 子 with no 申 in rows 2 to 5 gets nothing.
            If (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申") And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then
                BaziChart.TextD &= "己卯日乙丑时生，逢子申月，行金土运，命主富贵双全。"
            End If
            ' Year and month must both be in the set and must differ. Year 巳 with month 酉 matches;
            ' 巳 with 巳 does not. The same pattern, set membership plus the <> test, recurs in
            ' later blocks.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "己卯日乙丑时生，逢年月是巳酉丑戌，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "己卯日丙寅时生，逢年月是午辰的，文章显达，是大贵的命。逢寅午，官至三品。"
            ' The two pair tests share only 午, and one month cannot be both 寅 and 辰, so at most
            ' one remark is appended. Year 午 with month 寅 matches this test, and year 午 with month
            ' 辰 matches the next.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD &= "己卯日丙寅时生，逢年月是寅午，官运亨通。"
            End If
            If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD &= "己卯日丙寅时生，逢年月是午辰，文章显达，大贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己卯日丁卯时生，逢年月是巳酉的，便是制伏鬼得宜。逢庚申，合煞，命主文进大贵。逢子月，刑煞遇贵，命主执掌兵权或者做法官。逢地支纯印或三合木局，行寅运，混官再碰上流年冲晕，命主凶死。"
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "巳") Then
                BaziChart.TextD &= "己卯日丁卯时生，逢年月是巳酉，便是制伏鬼得宜，吉命。"
            End If
            ' A 庚申 month cannot meet any other test in this block, since each of them needs a
            ' month branch of 巳, 酉, 子, 亥 or 未. It yields exactly this one remark.
            If FourPillarsChart.PillarGanZhi(2) = "庚申" Then
                BaziChart.TextD &= "己卯日丁卯时生，逢庚申月，合煞，命主大贵。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己卯日丁卯时生，逢子月，刑煞遇贵，从事武职或公检法机构。"
            End If
            ' This needs the 未亥 year/month pair in either order and also 寅 in a luck row.
            If ((BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "未")) And (FourPillarsChart.SplitCharacters(2, 2) = "寅" Or FourPillarsChart.SplitCharacters(3, 2) = "寅" Or FourPillarsChart.SplitCharacters(4, 2) = "寅" Or FourPillarsChart.SplitCharacters(5, 2) = "寅") Then
                ' Worked case: year 未, month 亥, 寅 in luck row 4 passes. Year 亥 with month 未 passes
                ' too, but the same pair with 寅 in no scanned row gets nothing.
                BaziChart.TextD &= "己卯日丁卯时生，逢地支三合木局，行寅运，命主不利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "己卯日戊辰时生，逢卯月，官至御史。逢年月是水木的，又行东北运，与上述相同。"
            If BaziChart.PillarNames(4) = "卯" Then
                ' The 卯 test reads only the month. The element test reads both branches through
                ' GetBranchElement, and VB's And and Or evaluate every operand, so all four
                ' element lookups run whenever this block is reached.
                BaziChart.TextD &= "己卯日戊辰时生，逢卯月，官运亨通。"
            End If
            ' One branch must map to 木 and the other to 水, in either order, and a luck row must
            ' hold 丑. Two branches with the same element fail, whether both are 水 or both 木.
            If ((LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水") Or (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木")) And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "己卯日戊辰时生，逢年月是水木的，又行东北运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "己卯日己巳时生，夹辰是财库，命主大富。又卯见巳是驿马，二季通看，叫做坐马。再生于午月，己禄在午，那么禄马都有，尤其是个贵命。逢亥月生，便是财临旺地，官遇长生。逢巳月，金神遇火，都是大贵的命。"
            ' The three tests name three different months, 午, 亥 and 巳, so each chart gets at most
            ' one remark. The other nine months add nothing, leaving only the PendingText reading.
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "生于午月，己禄在午，那么禄马都有，是个贵命。"
            End If
            If BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "逢亥月生，便是财临旺地，官遇长生，是个贵命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "逢巳月，金神遇火，是个贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "己卯日庚午时生，己禄在午，如果年月中有甲丙和寅午的，命主大贵。如生于卯月，是煞旺庚合，是权贵的命。"
            ' Only year 甲午 with month 丙寅 matches. The reverse arrangement, or any other pillars
            ' containing 甲, 丙, 寅 or 午, gets no remark.
            If FourPillarsChart.PillarGanZhi(1) = "甲午" And FourPillarsChart.PillarGanZhi(2) = "丙寅" Then
                BaziChart.TextD &= "己卯日庚午时生，己禄在午，年月中有甲丙和寅午的，命主大贵。"
            End If
            ' The 卯-month test is independent of the 甲午/丙寅 test. That test fixes the month at 丙寅,
            ' whose branch is 寅, so no chart gets both remarks.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己卯日庚午时生，生于卯月，是煞旺庚合，是权贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "己卯日辛未时生，如果逢上年月是酉戌亥卯未，命主显贵；行东南运，命主是佩金印紫绶的权贵。"
            ' There are four conditions: year in the set, month in the set, year different from
            ' month, and 辰 in a luck row.
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                ' Five branches under the distinct-year/month rule give 20 ordered year/month
                ' pairs, and each one still needs 辰 in a luck row. Year 酉 with month 卯 and 辰 in
                ' row 2 passes; year 卯 with month 卯 never does.
                BaziChart.TextD &= "己卯日辛未时生，如果逢上年月是酉戌亥卯未，命主显贵，行东南运，大吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己卯日壬申时生，逢辰月生，是杂气财官，命主早贵。遇亥月生，行南方运，是五、六品的贵人。逢寅申年，官至三四品，显贵。"
            ' The months accepted by the three tests, 辰, 亥 and 寅 or 申, do not overlap, so at most
            ' one remark is appended.
            If BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "己卯日壬申时生，逢辰月生，是杂气财官，命主早贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then
                BaziChart.TextD &= "己卯日壬申时生，遇亥月生，行南方运，官运亨通。"
            End If
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD &= "己卯日壬申时生，逢寅申年月，官运亨通，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己卯日癸酉时生，时日相逢卯酉，命主迁移不定；刑伤又伤官带煞，命主性格凶暴，做事拖延。如果生于辰戌丑未月，那就吉利。"
            ' This is the block's only test. The parts of the reading about 卯酉 and temperament
            ' live only in PendingText, which is set whatever the month.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰戌丑未月，那就吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己卯日甲戌时生，逢年月是丙丁午戌，天干有庚辛金制伏官煞，生在山明水秀的地方，命主官至二三品。逢未酉丑月，行土火运，官至四、五品。遇午月，行东北运，大贵。逢子运、木火运，命主命主官至御史。碰上地支辰巳，有依托的，官至极品。"
            ' This does not depend on the month or year branch. Any nonzero sum of the two
            ' tallies, together with either flag, passes.
            If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 <> 0) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) Then
                BaziChart.TextD &= "己卯日甲戌时生，年月官印相生，官运亨通。"
            End If
            ' The tally test above ignores the month, so it can join any of the month remarks. The
            ' 未酉丑, 午 and 辰巳 month tests exclude one another, so a chart gets at most two remarks
            ' here.
            If (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then
                BaziChart.TextD &= "己卯日甲戌时生，逢未酉丑月，行土火运，官运亨通。"
            End If
            If (BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑")) Then
                BaziChart.TextD &= "己卯日甲戌时生，遇午月，行东北运，大贵。"
            End If
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳") Then
                BaziChart.TextD &= "己卯日甲戌时生，遇辰巳月，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己卯" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "己卯日乙亥时生，逢卯月生，是偏官格，煞重自身柔弱，应做弃命论定。如果是暗逢壬字，那就志气非凡；柱中如有制伏、行土金运，命主将官至三四品。丑月生，是杂气格。逢辰巳、行西运，是金印紫绶的贵命。亥月生，行水运，命主夭折。"
            ' Only the 卯 test here reads the month alone. The others add a luck branch or the
            ' tally sum.
            If (BaziChart.PillarNames(4) = "卯") Then
                BaziChart.TextD &= "己卯日乙亥时生，逢卯月生，是偏官格，煞重自身柔弱，应做弃命论定。"
            End If
            ' This does not test the month. Either tally being nonzero is enough, together with 申
            ' in a luck row.
            If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <> 0 And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then
                BaziChart.TextD &= "己卯日乙亥时生，柱中有制伏，行土金运，命主官运亨通。"
            End If
            ' The 亥, 卯 and 辰巳 month tests exclude one another, so a chart gets at most one of
            ' them, plus the month-free tally remark when that applies. A 亥 month needs 子 in one
            ' of rows 2 to 5.
            If (BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子")) Then
                BaziChart.TextD &= "己卯日乙亥时生，亥月生，行水运，命主不利。"
            End If
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD &= "己卯日乙亥时生，逢辰巳、行西运，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "己巳日甲子时生，生于辰戌丑未月，官至三品，但是要行水木运；如果行西方金运，便无成；如果行南方火运，便财官无气，虚名薄利，富有而不显贵。逢年月是子寅的，又行东南运，贵显；不过，《神白经》说：化土生福，但是不显贵。忌的是壬寅月，碰上了，受刑。生于己未月，刑伤。生于癸酉月，夭折。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                ' The three luck tests inside are independent. A chart whose luck rows hold more
                ' than one of 丑, 酉 and 午 gets more than one remark. None of them runs unless the
                ' month is one of 辰戌丑未.
                If (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                    BaziChart.TextD &= "己巳日甲子时生，生于辰戌丑未月，行水木运，官运亨通。"
                End If
                If (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                    BaziChart.TextD &= "己巳日甲子时生，生于辰戌丑未月，行西方金运，此命一般。"
                End If
                If (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                    BaziChart.TextD &= "己巳日甲子时生，生于辰戌丑未月，行南方火运，财官无气，虚名薄利，富有而不显贵。"
                End If
            End If
            ' Year 子 with month 寅, or the reverse, plus 辰 in a luck row. Neither 子 nor 寅 is in
            ' 辰戌丑未, so this remark never joins the nested luck remarks above.
            If ((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "子")) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "己巳日甲子时生，逢年月是子寅，又行东南运，贵显。"
            End If
            ' Only a 己未 month overlaps the nested group, since its branch 未 passes the 辰戌丑未 test;
            ' it may collect luck remarks first and this unlucky remark last. A 壬寅 month with a 子
            ' year and 辰 in a luck row gets the 子寅 remark and then this one.
            If FourPillarsChart.PillarGanZhi(2) = "壬寅" Or FourPillarsChart.PillarGanZhi(2) = "己未" Or FourPillarsChart.PillarGanZhi(2) = "癸酉" Then
                BaziChart.TextD &= "己巳日甲子时生，生于壬寅月、己未月、癸酉月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            ' This hour has one remark test, so a chart that fails it keeps its earlier TextD
            ' unchanged.
            PendingText = "己巳日乙丑时生，逢寅卯月，是偏官格。如果四柱中无酉戌字，是文进贵命。"
            ' Both counts must be zero, along with a 寅 or 卯 month.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.TwelveStageCounts(10) + FourPillarsChart.TwelveStageCounts(11)) = 0 Then
                BaziChart.TextD &= "己巳日乙丑时生，逢寅卯月，是偏官格。四柱中无酉戌字，是文进贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "己巳日丙寅时生，先受刑伤后来强旺。逢寅月，是正官格，文章显贵。逢亥子水，又行水运，是个贵命。四柱纯戌，官至武职三品。逢年月中申亥四生局全的，是个大贵的命，或者不善终。"
            ' A 寅 month matches only this test, since the later ones need a 亥, 子, 戌 or 申 month.
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "逢寅月，是正官格，文章显贵。"
            End If
            If ((BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子")) Then
                BaziChart.TextD &= "逢亥子水，又行水运，是个贵命。"
            End If
            ' Year and month must both be 戌. A 戌 month meets no other test in this block, so this
            ' remark always stands alone.
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "年月支是戌，官运亨通。"
            End If
            ' With year 申 and month 亥, this remark can follow the 亥子 luck remark above when a luck
            ' row holds 子. With year 亥 and month 申 it is the only remark.
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "申") Then
                BaziChart.TextD &= "年月中申亥四生局全的，是个大贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己巳日丁卯时生，没有冲破，命主富贵；逢年月是寅午辰的，刑伤不利。逢亥月，行木火运，命主显贵。如果生于春天，透出甲木乙木的，便是官煞太旺，如有制服化解，也显贵；否则的话，命主便凶险夭折。"
            ' TwelveStageCounts must have an upper bound of at least 12 for this lookup. Both
            ' counts must be zero for the remark.
            If (FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TwelveStageCounts(10)) = 0 Then
                BaziChart.TextD &= "己巳日丁卯时生，没有冲破，命主富贵。"
            End If
            ' Three branches under the distinct rule give six ordered pairs, for example year 寅
            ' with month 午 or year 辰 with month 寅. Year 午 with month 午 fails the <> clause.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "辰") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "己巳日丁卯时生，逢年月是寅午辰的，刑伤不利。"
            End If
            ' A 亥 month is outside the spring test that follows, so this remark and the nested
            ' spring remarks never appear together.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "己巳日丁卯时生，逢亥月，行木火运，命主显贵。"
            End If
            ' When this outer test passes, TextD gains the 官煞太旺 remark and then one of the two
            ' nested outcomes, two remarks in all. When it fails, neither nested test runs and the
            ' four tallies are not read.
            If ((BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2) <> 0)) Then
                BaziChart.TextD &= "己巳日丁卯时生，生于春天，透出甲木乙木的，便是官煞太旺。"
                ' Either test is enough. For example, a first sum of 0 and a second sum of 2
                ' passes through the second test.
                If ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <> 0 Or (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 2) Then
                    BaziChart.TextD &= "命局有制服或化解，显贵。"
                End If
                ' The first sum must be zero and the second sum below 2, so exactly one of these
                ' two remarks is appended.
                If ((StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 2) Then
                    BaziChart.TextD &= "命局无制服化解，此命不吉。"
                End If
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "己巳日戊辰时生，自身孤独后来发达。生于春天的，官贵；生于夏天的，平实稳重；生于秋天的，凶恶残暴；生于冬天的，财旺。岁运相同。"
            ' The four pairs are disjoint, so a chart gets one season remark or none. Worked case:
            ' a 酉 month goes only to the autumn test, and a 戌 month reaches none of them.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "生于春天，官贵。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "生于夏天，平实稳重。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生于秋天，脾气暴躁。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "生于冬天，财旺。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "己巳日己巳时生，逢年月是午的，命主权威显赫，名誉昭著。逢春月生，儿子孝顺，妻子贤惠。秋冬生，是平常之命，贵而不显。逢辰戌，是财印官食；逢申，伤官生财，却做吉利推断。"
            ' Year and month must both be 午. With any other year a 午 month gets no remark from
            ' this block, and the 辰戌 case in the reading has no test of its own.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己巳日己巳时生，年月是午，命主权威显赫，名誉昭著。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己巳日己巳时生，春月生，子女孝顺，夫妻和睦。"
            End If
            ' 申 is left out here, so a 申 month gets only the remark below. 午 is also outside both
            ' tests.
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己巳日己巳时生，秋冬生，是平常之命，贵而不显。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "己巳日己巳时生，申月生，伤官生财，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "己巳日庚午时生，显贵。如果逢寅午戌月，是金神入火乡，做印绶论定，命主贵显。如年月中有辰戌丑未，便是侯伯的命。如果碰上合煞运，命主必不善终。酉月生，又行东南运，命主贵显。"
            ' The 寅午戌 test and the paired 辰戌丑未 test both pass when the month is 戌 and the year is
            ' 辰, 丑 or 未, giving two remarks in this order.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "逢寅午戌月，是金神入火乡，做印绶论定，命主贵显。"
            End If
            ' Both branches must come from 辰戌丑未 and must differ. 辰 with 戌 passes; 丑 with 丑 does
            ' not.
            If ((BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未")) And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "年月中有辰戌丑未，大贵之命。"
            End If
            ' A 酉 month is in neither earlier set, so this remark, when it applies, is the only
            ' one from this block.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "酉月生，又行东南运，命主贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "己巳日辛未时生，这是金神日。如果逢寅午戌月生，显贵；如果逢亥卯辰午，又行金火水木运，便是大贵的命。"
            ' Only 午 is in both this set and the 亥卯辰午 set. A 午 month with 丑 in a luck row
            ' therefore gets both remarks, this one first.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "逢寅午戌月生，显贵。"
            End If
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "逢亥卯辰午月生，又行金火水木运，大贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己巳日壬申时生，己巳日壬申时，十分凶险，刑伤。逢巳酉丑月，是伤官，如行财运，那就吉利。逢寅午戌月，是金神如火乡，行西南运，贵显。遇申子辰月，行木火运，也是贵命。"
            ' The month sets 巳酉丑, 寅午戌 and 申子辰 are disjoint, and each needs its own luck branch, 子,
            ' 未 or 辰. At most one remark is appended, and a 卯, 未 or 亥 month gets none.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD &= "逢巳酉丑月，是伤官，行财运，吉利。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "逢寅午戌月，是金神入火乡，行西南运，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "逢申子辰月，行木火运，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己巳日癸酉时生，逢巳酉丑月，伤官伤尽，命主任御史，居武职。遇卯戌月，是金神入火乡，显贵而能说会道，损伤了贵气，应该收心早退，因为水土都在酉上衰败。"
            ' Both tallies must be zero as well as the month being 巳, 酉 or 丑.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 Then
                BaziChart.TextD &= "己巳日癸酉时生，逢巳酉丑月，伤官伤尽，命主从事武职吉利。"
            End If
            ' The 卯 and 戌 months do not overlap 巳酉丑, so the two remarks never combine. This test
            ' checks no luck row or tally, only the month.
            If (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD &= "己巳日癸酉时生，遇卯戌月，是金神入火乡，显贵而能说会道。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己巳日甲戌时生，碰上寅午戌月，是金神入火乡，命该贵显。逢年月是戌亥的，命主官居郡守、县令，很有名声。碰上子月生，行木火运，官至极品。"
            ' A 戌 month passes this test and, with a 亥 year, the 戌亥 test next, giving two remarks.
            ' A 亥 month gets only the 戌亥 remark, and only when the year is 戌.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "己巳日甲戌时生，碰上寅午戌月，是金神入火乡，命该贵显。"
            End If
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "亥") Then
                BaziChart.TextD &= "己巳日甲戌时生，年月是戌亥的，命主官运不错，很有名声。"
            End If
            If (BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰")) Then
                BaziChart.TextD &= "己巳日甲戌时生，子月生，行木火运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己巳" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "己巳日乙亥时生，逢寅午戌月，是金神入火乡，显贵。巳月生，行西北运，命主官至公卿。逢卯年，命主将做御史。年月的地支纯粹是子、亥的，是财与煞结党，应做弃命看，命主将执掌大兵权。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "己巳日乙亥时生，逢寅午戌月，是金神入火乡，显贵。"
            End If
            ' Only a 巳 month with 戌 in one of rows 2 to 5 passes. A match in any one row is
            ' enough, whatever the other three rows hold.
            If (BaziChart.PillarNames(4) = "巳" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then
                BaziChart.TextD &= "己巳日乙亥时生，巳月生，行西北运，官运亨通。"
            End If
            ' Both the year and the month branch must map to 水. A 水 year with a 木 month does not
            ' pass.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Then
                BaziChart.TextD &= "己巳日乙亥时生，年月地支是水，财与煞结党，应做弃命看，命主从武职将执掌大权。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "己未日甲子时生，高身坐官库，逢辰戌丑未月，吉利。逢亥寅月，官旺，文章振作奋发，易成显贵。逢己丑月，文贵晚成。逢寅卯，贫穷下贱。忌的是甲申月，如果碰上了，惨死。逢丙子月，孤独贫困。逢丁丑月，刑害。"
            ' The month sets 辰丑未戌 and 亥寅 are disjoint, but the whole-pillar tests can add to them.
            ' A 己丑 month gets the 辰戌丑未 remark and then the 己丑 remark. A 丁丑 month gets the first
            ' and then the unlucky one.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD &= "己未日甲子时生，身坐官库，逢辰戌丑未月，吉利。"
            End If
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD &= "己未日甲子时生，逢亥寅月，官旺，文章振作奋发，易成显贵。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "己丑" Then
                BaziChart.TextD &= "己未日甲子时生，逢己丑月，文贵晚成。"
            End If
            ' Only a 卯 month reaches this remark; a 寅 month goes to the 亥寅 test instead.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己未日甲子时生，此命一般。"
            End If
            ' A 甲申 or 丙子 month passes none of the branch tests above, so it yields only this
            ' remark.
            If (FourPillarsChart.PillarGanZhi(2) = "甲申" Or FourPillarsChart.PillarGanZhi(2) = "丙子" Or FourPillarsChart.PillarGanZhi(2) = "丁丑") Then
                BaziChart.TextD &= "己未日甲子时生，逢甲申、丙子、丁丑月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            ' The 卯午 and 辰戌 pair tests exclude each other, since they need different year/month
            ' branches. The count test reads neither branch and can join either of them.
            PendingText = "己未日乙丑时生，时与日并冲，妻子生财。逢年月是卯午的，金神入火乡，又行西南运，显贵。辰戌丑未全的，也是大贵的命。天干上透出丁辛，纯阴，也贵。"
            ' Either order of 卯 and 午 counts, plus 未 in a luck row.
            If (((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "卯")) And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未")) Then
                BaziChart.TextD &= "逢年月是卯午的，金神入火乡，又行西南运，显贵。"
            End If
            ' Only the year/month pair 辰 and 戌, in either order, is tested here. 丑 and 未 are not
            ' looked up.
            If ((BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰")) Then
                BaziChart.TextD &= "辰戌丑未全，大贵之命。"
            End If
            ' Both counts must be nonzero; one alone is not enough.
            If FourPillarsChart.TenGodCounts(4) <> 0 And FourPillarsChart.TenGodCounts(8) <> 0 Then
                BaziChart.TextD &= "天干上透出丁辛，纯阴，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            ' This hour has a single remark test; the 妾生 and 过继 parts of the reading live only in
            ' PendingText.
            PendingText = "己未日丙寅时生，生于丰厚的地方，才显贵。如果是水木的年月，要行东北运，才显贵。也有的说逢这种情况，大都是妾生的子女、过继的子女，或者父亲不见生。"
            ' One branch must map to 水 and the other to 木, in either order, with 丑 in a luck row
            ' as well.
            If ((LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") Or (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木")) And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "水木的年月，行东北运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己未日丁卯时生，即使不显贵也富裕；逢年月是卯戌亥丑的，命主吉利。"
            ' Four branches under the distinct rule give 12 ordered year/month pairs. Year 卯 with
            ' month 亥 passes, while year 卯 with month 卯 does not.
            If ((BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "丑")) And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "年月是卯戌亥丑，命主吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "己未日戊辰时生，逢丑月，是杂气财官，吉利。逢年月是寅辰巳亥午戌的，文章显贵。"
            ' The 丑 month is outside the six-branch set of the next test, so a chart gets at most
            ' one of this block's remarks.
            If (BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD &= "己未日戊辰时生，逢丑月，是杂气财官，吉利。"
            End If
            ' Six branches under the distinct rule give 30 ordered pairs. Worked case: year 亥 with
            ' month 午 passes, and year 戌 with month 戌 fails the <> clause.
            If ((BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4))) Then
                BaziChart.TextD &= "己未日戊辰时生，年月是寅辰巳亥午戌，文章显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "己未日己巳时生，是拱禄格。如果没有羊刃七煞，午字填实，不犯空亡，便是显贵的命。逢年月是亥丑辰申的，行东方运，不论文武，官职都至极品。但是此格比不上丁巳、丁未好，因为丁是正禄，己是寄禄。"
            ' TwelveStageCounts(7) must equal exactly 1. A count of 2 or more fails just as 0
            ' does. SevenKillingsCount and ElementTally22 must both be zero.
            If StarRules.SevenKillingsCount = 0 And StemBranchRules.ElementTally22 = 0 And FourPillarsChart.TwelveStageCounts(7) = 1 Then
                BaziChart.TextD &= "没有七煞，午字填实，不犯空亡，便是显贵的命。"
            End If
            ' Four branches under the distinct rule give 12 ordered pairs, each also needing 卯 in
            ' a luck row. This test and the count test above are independent, so both remarks can
            ' appear.
            If ((BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "申") And (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "申") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4))) And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD &= "年月是亥丑辰申，行东方运，不论文武，官职都至极品。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "己未日庚午时生，是背禄伤官，刑伤、克六亲；如果无破，命主晚年发达旺盛。如果年月是戌未的，贵显。"
            ' The remark needs both counts to be zero.
            If (FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then
                BaziChart.TextD &= "无冲破，命主晚年发达旺盛。"
            End If
            ' Either order of 戌 and 未 counts. The count test above does not look at the year or
            ' month, so the two remarks can appear together.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD &= "年月是戌未的，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "己未日辛未时生，如生春夏丑月，命主姿态美好，特别通达，语言清丽，善辩，名高禄重。如生于秋冬，便是普通平常的命。如果行木火运，便是刑害发财。另一种说法认为是财中自害。"
            ' Months 丑, 寅, 卯, 巳 and 午 take the first remark; 申, 酉, 亥 and 子 take the second. A 辰, 未
            ' or 戌 month gets neither.
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己未日辛未时生，生春夏丑月，命主姿态美好，特别通达，语言清丽，善辩，名高禄重。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己未日辛未时生，生于秋冬，平常之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己未日壬申时生，逢巳月生，财富充盈。遇子寅月生，行金大运，是侯伯的命。如果年月是辰亥的，命主做近侍，贵显。"
            ' The three tests need different month branches, 巳, then 寅 or 子, then 辰 or 亥, so at
            ' most one remark is appended.
            If (BaziChart.PillarNames(4) = "巳") Then
                BaziChart.TextD &= "己未日壬申时生，逢巳月生，财富充盈。"
            End If
            If (((BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(4) = "子")) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉")) Then
                BaziChart.TextD &= "子寅月生，行金大运，官运亨通。"
            End If
            If ((BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "辰")) Then
                BaziChart.TextD &= "年月是辰亥，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己未日癸酉时生，逢年月是戌亥丑辰的，行西方运，贵显。遇子巳，大贵。逢卯辰，命主做进侍但是不大。"
            ' Four branches under the distinct rule give 12 ordered pairs, each needing 酉 in a
            ' luck row. A pair passing this test and the 卯辰 test would need both branches to be 辰,
            ' which the <> clause forbids, and the 子巳 pair uses other branches. The block
            ' therefore adds at most one remark.
            If ((BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "丑")) And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉")) Then
                BaziChart.TextD &= "己未日癸酉时生，逢年月是戌亥丑辰，行西方运，贵显。"
            End If
            If ((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "子")) Then
                BaziChart.TextD &= "己未日癸酉时生，逢年月是子巳，大贵。"
            End If
            If ((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "卯")) Then
                BaziChart.TextD &= "己未日癸酉时生，逢年月是卯辰，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己未日甲戌时生，克陷遭刑伤。逢年月地支中有寅午的，命主官至三、四品，显贵。逢戌月，行东南运，官可至五品。年、月的地支天干纯粹是辛卯的，刑伤。"
            ' The 寅午 pair, the 戌 month and the 辛卯 month pillar each need a different month branch,
            ' 寅 or 午, 戌 and 卯. The three remarks therefore exclude one another.
            If ((BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅")) Then
                BaziChart.TextD &= "己未日甲戌时生，年月地支中有寅午，命主官运亨通，显贵。"
            End If
            If (BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰")) Then
                BaziChart.TextD &= "己未日甲戌时生，逢戌月，行东南运，官可至五品。"
            End If
            ' Year and month must both be exactly 辛卯.
            If (FourPillarsChart.PillarGanZhi(1) = "辛卯" And FourPillarsChart.PillarGanZhi(2) = "辛卯") Then
                BaziChart.TextD &= "己未日甲戌时生，年、月都是辛卯，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己未" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            ' The only input here is the three counts; the year, the month and the luck rows are
            ' not read.
            PendingText = "己未日乙亥时生，如果无刑破混杂，命主清高富贵，辞章灿烂，足以夸耀。"
            ' All three counts must be zero; any single nonzero count drops the remark.
            If (FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(11) + FourPillarsChart.TwelveStageCounts(6)) = 0 Then
                BaziChart.TextD &= "己未日乙亥时生，如果无刑破混杂，命主清高富贵，辞章灿烂，足以夸耀。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "己酉日甲子时生，逢年月是寅申午丑未的，文贵，官至御史。逢午月，又行东北运，官至极品。忌的是庚寅年，碰上的，破散衰败，死于非命。逢己巳月，凶惨恶死。逢戊戌月，孤苦伶仃，流血而死。"
            ' Five branches under the distinct rule give 20 ordered pairs. Worked case: year 庚寅,
            ' month 午, 丑 in a luck row. The chart gets this remark, the 东北运 remark and the 庚寅-year
            ' remark, three in that order.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD &= "己酉日甲子时生，年月是寅申午丑未，文贵，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "己酉日甲子时生，逢午月，又行东北运，官运亨通。"
            End If
            If (FourPillarsChart.PillarGanZhi(1) = "庚寅") Then
                BaziChart.TextD &= "己酉日甲子时生，逢庚寅年，此命不吉。"
            End If
            ' 己巳 and 戊戌 months have branches 巳 and 戌, outside the five-branch set, so this remark
            ' never follows the first one of the block. It can follow the 庚寅-year remark.
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "戊戌" Then
                BaziChart.TextD &= "己酉日甲子时生，逢己巳月、戊戌月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "己酉日乙丑时生，逢卯月，是偏官。逢辰月，是财煞，显贵。逢申酉，伤官伤尽。逢巳午，是印绶，都是贵命。逢丑戌，也是贵命。"
            ' The two month sets are disjoint, so each month gets one remark or none. 子, 寅, 未 and
            ' 亥 months get none.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "己酉日乙丑时生，逢卯月或辰月，显贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "己酉日乙丑时生，逢申酉巳午丑戌月，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "己酉日丙寅时生，月令通春夏木火局的，是个贵命；行木火运的，也荣耀显达。"
            ' Only 卯, 辰, 巳 and 午 months match here.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己酉日丙寅时生，月令通春夏木火局，是个贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己酉日丁卯时生，命主九成十破。逢未年，旺盛。年月通身生旺，天干头有辛金、癸水制伏丁火乙木的，命主吉利。"
            ' The 未-year remark does not depend on the test that follows. A 未 year meets that
            ' test's element clause only if GetBranchElement returns 火 or 土 for it.
            If BaziChart.PillarNames(2) = "未" Then
                BaziChart.TextD &= "逢未年，旺盛。"
            End If
            ' Both counts must be nonzero. Only one of the year or month branches needs to map to
            ' 火 or 土 through GetBranchElement.
            If FourPillarsChart.TenGodCounts(10) <> 0 And FourPillarsChart.TenGodCounts(8) <> 0 And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土") Then
                BaziChart.TextD &= "年月通身生旺，天干头有辛金、癸水制伏丁火乙木的，命主吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "己酉日戊辰时生，生于春天，官旺；生于夏天，平实吉利；生于秋天，残暴凶狠；生于冬天，财旺。"
            ' The four pairs are disjoint. Worked case: a 申 month reaches only the autumn test,
            ' and a 戌 month reaches none.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己酉日戊辰时生，生于春天，官旺。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己酉日戊辰时生，生于夏天，平实吉利。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己酉日戊辰时生，生于秋天，个性刚强。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己酉日戊辰时生，生于冬天，财旺。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "己酉日己巳时生，逢夏天生，金神入火乡，便是贵显的命，岁运同前面一样。"
            ' Only 巳 and 午 months qualify. The reading's 岁运 clause has no test and stays only in
            ' PendingText.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己酉日己巳时生，逢夏天生，金神入火乡，贵显之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "己酉日辛未时生，生于春天，反复无常；生于夏天，吉利；生于秋天，寿命短促，生于冬天，财帛丰厚。如逢卯月，又行金水运，便是五品以上的高官。逢丑月，行西南运，官至郎官。逢辰戌，财印库地都吉利。另一种说法认为是凶刑后旺盛。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己酉日辛未时生，生于春天，反复无常。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己酉日辛未时生，生于夏天，吉利。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己酉日辛未时生，生于秋天，此命不吉。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己酉日辛未时生，生于冬天，财帛丰厚。"
            End If
            ' A 卯 month gets the spring remark first and, with 戌 in a luck row, this one after it.
            ' A 丑 month has no season remark, so the 西南运 remark is its only possible one.
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "己酉日辛未时生，逢卯月，又行金水运，官运不错。"
            End If
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "己酉日辛未时生，逢丑月，行西南运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己酉日壬申时生，逢巳酉丑月，是伤官伤尽，吉利。遇寅月，命主凶狠残暴。逢卯未，任武职。逢子未，是公侯的命。另一种说法认为命主是心狂贤病，大贵。"
            ' The four tests here are mutually exclusive. The months 巳酉丑 and 寅 differ from the 卯,
            ' 未 and 子 months of the pair tests. The two pair tests can share a 未 month only with
            ' different years, 卯 for the first and 子 for the second.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "己酉日壬申时生，逢巳酉丑月，是伤官伤尽，吉利。"
            End If
            If (BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD &= "己酉日壬申时生，遇寅月，命主个性强悍。"
            End If
            If ((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) = "未")) Then
                BaziChart.TextD &= "己酉日壬申时生，年月支是卯未，任武职吉利。"
            End If
            If ((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "未")) Then
                BaziChart.TextD &= "己酉日壬申时生，年月支是子未，富贵双全。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己酉日癸酉时生，偏财遇食神，命主非同寻常。逢丑未子午，都吉利。逢酉月生，将是内戚的命。如果年月是巳酉全，那就犯了破碎煞，命主一生破散，游走四方，毫无结果。"
            ' The 丑未子午 test, the 酉 test and the 巳酉 pair overlap only on 酉. Year 巳 with month 酉
            ' gets the 酉-month remark and then the 破碎煞 remark, while year 酉 with month 巳 gets only
            ' the latter.
            If (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD &= "逢丑未子午月，吉利。"
            End If
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "逢酉月生，此命有福。"
            End If
            If ((BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "酉")) Then
                BaziChart.TextD &= "年月是巳酉全，那就犯了破碎煞，命主一生破散，游走四方，毫无结果。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己酉日甲戌时生，辰丑刑冲，财源更进。酉戌相害，名利中等平常。逢子月生，自身显贵。碰上寅月，为官印，行印绶运，贵显。年月是乙酉的，命主顽劣凶暴。另一种说法认为命主将孤独离乡。"
            ' The months 辰 or 丑, 子 and 寅 are separate, and an 乙酉 month has branch 酉. At most one
            ' remark is appended per chart.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD &= "辰丑刑冲，财源广进。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "逢子月生，自身显贵。"
            End If
            If (BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午")) Then
                BaziChart.TextD &= "寅月生，为官印，行印绶运，贵显。"
            End If
            ' Year and month must both be exactly 乙酉.
            If (FourPillarsChart.PillarGanZhi(1) = "乙酉" And FourPillarsChart.PillarGanZhi(2) = "乙酉") Then
                BaziChart.TextD &= "年月是乙酉，命主孤独离乡。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己酉" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "己酉日乙亥时生，春夏生，显贵通达；秋天生，七煞被制伏太过，是贫儒的命；冬天生，财旺。逢年月是巳午戌的，命主将官至六七品，显贵。寅月生，行金火运，官至四五品，显贵。"
            ' Spring and summer are merged into one four-branch test. Together with the 巳午戌 pair
            ' test, a 巳 or 午 month can collect two remarks. For example, year 戌 with month 巳 gets
            ' the 显贵通达 remark and then the 巳午戌 remark.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己酉日乙亥时生，春夏生，显贵通达。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己酉日乙亥时生，秋天生，七煞被制伏太过，是贫儒的命。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己酉日乙亥时生，冬天生，财旺。"
            End If
            If ((BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌")) And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "己酉日乙亥时生，年月是巳午戌，命主官运不错，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "己亥日甲子时生，逢春夏，财官生旺；逢秋冬和四季末一个月，背离爵禄，赶走驿马，凶险。逢寅月，又行金火运，官至郎官。逢午月，行东北运，命主有金印紫绶之贵。忌的是壬寅月，命主恶死。逢壬申月，孤独贫困，遭刑。逢癸酉月，破损衰败。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD &= "己亥日甲子时生，逢春夏生，财官生旺。"
            End If
            ' This covers eight month branches: autumn, winter and the four 辰戌丑未 months. Only 寅卯巳午
            ' are handled by the test above, so every month gets exactly one of these two remarks.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then
                BaziChart.TextD &= "己亥日甲子时生，逢秋冬和四季末一个月，背离爵禄，赶走驿马，不吉。"
            End If
            ' Each whole-pillar match also passes a season test. A 壬寅 month gets the spring remark
            ' first and this one last. 壬申 and 癸酉 months get the autumn/winter remark first.
            If FourPillarsChart.PillarGanZhi(2) = "壬寅" Or FourPillarsChart.PillarGanZhi(2) = "壬申" Or FourPillarsChart.PillarGanZhi(2) = "癸酉" Then
                BaziChart.TextD &= "己亥日甲子时生，壬寅月、壬申月、癸酉月生，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "己亥日乙丑时生，逢卯月，是大贵的命。逢申月，又行水木运，官至御史、巡抚、总督。"
            ' The 卯 month and the 申 month cannot coincide, so this block adds at most one remark.
            ' A 申 month needs 丑 in rows 2 to 5.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己亥日乙丑时生，逢卯月，是大贵的命。"
            End If
            If (BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑")) Then
                BaziChart.TextD &= "己亥日乙丑时生，逢申月，又行水木运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "己亥日丙寅时生，春天生的，官旺，是个贵命；生于夏秋，平平；生于冬天，财旺，吉利。逢年月是寅申丑巳午辰戌的，是个贵命。《神白经》说：火木象贵。"
            ' Worked case: year 丑 with month 寅. The spring remark is appended first. Both branches
            ' are in the seven-branch set and differ, so the 贵命 remark follows it.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己亥日丙寅时生，春天生，官旺，是个贵命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己亥日丙寅时生，生于夏秋，平平。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己亥日丙寅时生，生于冬天，财旺，吉利。"
            End If
            ' Year and month must be two different branches from the seven-branch set.
            If ((BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "巳") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "巳") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4))) Then
                BaziChart.TextD &= "己亥日丙寅时生，逢年月是寅申丑巳午辰戌，是个贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "己亥日丁卯时生，生于秋天，偏官有制，命主富贵。生于春天，命主寿命短促。生于夏天，自身强旺，吉利。生于冬天，便是平常的命。"
            ' The four pairs are disjoint, so at most one remark is appended. A 申 month gets the
            ' 偏官有制 remark and a 辰 month gets none.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己亥日丁卯时生，生于春天，命主寿命一般。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己亥日丁卯时生，生于夏天，自身强旺，吉利。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己亥日丁卯时生，生于秋天，偏官有制，命主富贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "己亥日丁卯时生，生于冬天，平常之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "己亥日戊辰时生，逢丑月，是杂气财官格，显贵。逢戌月，行水木运，官至六七品。逢年月是寅午子辰的，是个大贵命。"
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "己亥日戊辰时生，逢丑月，是杂气财官格，显贵。"
            End If
            If (BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑")) Then
                BaziChart.TextD &= "己亥日戊辰时生，逢戌月，行水木运，官运不错。"
            End If
            ' Four branches under the distinct rule give 12 ordered pairs. A 戌 or 丑 month is
            ' outside the set, so this remark never joins the two month remarks above.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD &= "己亥日戊辰时生，年月是寅午子辰，大贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "己亥日己巳时生，逢夏天生，钱财满目，消遣娱乐，气度非凡。生于冬天，是平常的命。逢戌月，佩金印紫绶，官至太师。逢寅月，也显贵。"
            ' The four tests need 巳 or 午, 亥 or 子, 戌 and 寅 months respectively, so at most one
            ' remark is appended. 丑, 卯, 辰, 未, 申 and 酉 months get none.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD &= "己亥日己巳时生，逢夏天生，钱财满目，消遣娱乐，气度非凡。"
            End If
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then
                BaziChart.TextD &= "己亥日己巳时生，生于冬天，是平常的命。"
            End If
            If BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "己亥日己巳时生，逢戌月，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "己亥日己巳时生，逢寅月，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "己亥日庚午时生，如果年月是午戌，便是财官禄印俱全，命主大贵。如逢寅年午月，命主巨富。如卯月生，行西方运，贵显。"
            ' Year 寅 with month 午 passes the ordered test next but not this one, while year 戌 with
            ' month 午 passes this one only. The 卯-month test cannot combine with either.
            If ((BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(2) = "午")) Then
                BaziChart.TextD &= "己亥日庚午时生，年月是午戌，财官禄印俱全，命主大贵。"
            End If
            ' Ordered test: year 寅 and month 午 only.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD &= "己亥日庚午时生，逢寅年午月，命主巨富。"
            End If
            If (BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉")) Then
                BaziChart.TextD &= "己亥日庚午时生，卯月生，行西方运，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "己亥日辛未时生，己亥日辛未时，生于春天，显贵；生于夏天，平稳；生于秋天，富裕。逢酉月，便是己土长生，食神遇禄，命主享受自然。另一种说法认为这是贵中凶失。"
            ' Only spring, summer and autumn are tested, so 亥, 子, 辰, 未, 戌 and 丑 months get no
            ' remark. A 酉 month receives the autumn remark, and its 长生 note stays only in
            ' PendingText.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "己亥日辛未时生，生于春天，显贵。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "己亥日辛未时生，生于夏天，平稳。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "己亥日辛未时生，生于秋天，富裕。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "己亥日壬申时生，逢卯未，是三合会官，天干透出印绶，大贵。逢戊子月，是财旺生官。遇酉，己土受生，天干透出甲丙，都吉利。"
            ' This needs the 卯未 year/month pair in either order and at least one of the two flags.
            If ((BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "卯")) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
                BaziChart.TextD &= "己亥日壬申时生，逢卯未，是三合会官，天干透出印绶，大贵。"
            End If
            ' A 戊子 month has branch 子, outside the 卯未 pair, so this remark and the 三合会官 remark
            ' never appear together. The 酉 and 甲丙 parts of the reading have no test.
            If (FourPillarsChart.PillarGanZhi(2) = "戊子") Then
                BaziChart.TextD &= "己亥日壬申时生，逢戊子月，是财旺生官，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "己亥日癸酉时生，如通土气月，行木火运，显贵。"
            ' The month's element must be 土 and 辰 must appear in a luck row. GetBranchElement is
            ' called once here, on the month branch only.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰")) Then
                BaziChart.TextD &= "己亥日癸酉时生，月通土气，行木火运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "己亥日甲戌时生，通土气月，要行木运；通水木月，要行身旺运，这都显贵。"
            ' The 土 test and the 水-or-木 test read the same month element, so they exclude each
            ' other. Each also needs its own luck branch, 卯 for the first and 巳 for the second.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯")) Then
                BaziChart.TextD &= "己亥日甲戌时生，月通土气，行木运，显贵。"
            End If
            If ((LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳")) Then
                BaziChart.TextD &= "己亥日甲戌时生，月通水木，行身旺运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "己亥" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "己亥日乙亥时生，年月透出辛金制伏乙木，那就贵显；如果无制伏，也通达顺利。戌月生，任御史。逢巳，也贵。遇丑，是土厚之宫，命主官至三品。另一种说法认为是自刑，命主多破败，晚年富裕。"
            ' This rests on the count alone; neither the month nor the luck rows are checked.
            If FourPillarsChart.TenGodCounts(8) <> 0 Then
                BaziChart.TextD &= "己亥日乙亥时生，年月透出辛金制伏乙木，那就贵显。"
            End If
            ' The count test above does not look at the month. A 戌 or 丑 month with a nonzero
            ' TenGodCounts(8) gets both remarks, in that order. A 巳 month gets at most the count
            ' remark, since 巳 has no test of its own here.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "己亥日乙亥时生，生于戌、丑月，命主显贵。"
            End If
        End If
    End Sub
End Module
