' Builds fixed readings for charts whose day pillar carries the stem 乙, keyed on the exact day
' pillar and hour pillar. AppendDayHourReadings walks a run of independent If blocks, each guarded
' by one day/hour pair taken from FourPillarsChart.PillarGanZhi. The matching block sets
' PendingText to a complete passage for that pair and then appends to BaziChart.TextD only those
' sentences whose conditions hold for this chart. The conditions read year and month stems and
' branches from BaziChart.PillarNames, luck characters from FourPillarsChart.SplitCharacters, and
' tallies and counts from FourPillarsChart, StemBranchRules and LifeStageCalculator, so all of
' these must already be filled before the call. No day/hour pair appears twice, so a call changes
' state for at most one block.
Partial Module DayPillarReadings
    ''' <summary>
    ''' Takes no arguments and returns nothing; its only outputs are the module's PendingText and
    ''' the shared BaziChart.TextD. PendingText is overwritten when a pair matches, but TextD is
    ''' only ever extended with +=, never cleared. A caller that runs this more than once per chart
    ''' must therefore reset TextD first, or the sentences will repeat. When no guard matches, for
    ''' example when the day stem is not 乙, neither field is touched.
    ''' </summary>
    Public Sub AppendDayHourReadings()
        ' Every guard compares index 3 of PillarGanZhi with the day pair named in the text and
        ' index 4 with the hour pair. The guards use plain If, not ElseIf, so all of them are
        ' evaluated on every call. Because the pairs are all distinct, at most one body runs.
        ' Blocks are grouped by day pillar: 乙丑, 乙卯, 乙巳, 乙未, 乙酉 and then 乙亥, with hours in the
        ' order 丙子 through 丁亥.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            ' PendingText always receives the full passage, whatever the rest of the chart holds.
            ' TextD receives only the clauses that the lines below confirm, so the two fields can
            ' legitimately disagree.
            PendingText = "乙丑日丙子时生，身体虚弱，衣禄一般，如果没有午字相冲，品德温良淳厚。年月支是酉申，官至御使。年月支是寅子，尊贵。最怕丙寅、己未、甲戌、己丑等月，主行凶受刑而死。"
            ' Within BaziChart.PillarNames, indices 2 and 4 are used as the year branch and the
            ' month branch, and indices 1 and 3 as the year stem and the month stem. VB's And
            ' binds tighter than Or, so this reads (year 酉 and month 申) or (year 申 and month 酉).
            ' In other words the pair is unordered: year 申 with month 酉 also appends the sentence.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) = "申" Then BaziChart.TextD += "年月支是酉申，官运亨通。"
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "子" Then BaziChart.TextD += "年月支是寅子，尊贵。"
            ' Here the whole month pillar, index 2 of PillarGanZhi, is matched against four
            ' complete stem-branch strings. A month of 丙寅 appends the sentence, but a month of 丙午
            ' does not, even though the stem is the same. This check is independent of the two
            ' branch-pair checks above it, so all three sentences can stack.
            If FourPillarsChart.PillarGanZhi(2) = "丙寅" Or FourPillarsChart.PillarGanZhi(2) = "己未" Or FourPillarsChart.PillarGanZhi(2) = "甲戌" Or FourPillarsChart.PillarGanZhi(2) = "己丑" Then BaziChart.TextD += "生于丙寅、己未、甲戌、己丑等月，命主不吉。"
        End If
        ' The four season checks below split the twelve month branches into four disjoint groups
        ' of three. For this pair, therefore, exactly one season sentence is always appended;
        ' month 戌, for instance, lands in the autumn group.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙丑日丁丑时生，生于秋天，命主有权，然而带病；生于夏天，吉利。生于冬天，平常。生于春天，旺盛，显贵长寿。"
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙丑日丁丑时生，生于秋天，命主有权，然而带病。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙丑日丁丑时生，生于夏天，吉利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙丑日丁丑时生，生于冬天，平常。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "乙丑日丁丑时生，生于春天，旺盛，显贵长寿。"
        End If
        ' In SplitCharacters, rows 2 to 5 with column 2 hold branch characters, and the code reads
        ' a hit among them as satisfying the luck (行…运) clause of the appended sentence.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙丑日戊寅时生，命主清高。如果生于子年戌月，既可富足尊贵。生月辰月或戌月，且行木运或火运，可掌大权。"
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "生于子年戌月，富足尊贵。"
            ' Finding either 午 or 卯 in any of luck rows 2 to 5 is enough, because the text allows
            ' wood or fire luck. All four rows are scanned, so a hit in any single row counts.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午" Or FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "生月辰月或戌月，且行木运或火运，可掌大权。"
        End If
        ' The five month-branch checks cover all twelve branches with no overlap, so exactly one
        ' of them fires. The check on TenGodCounts(8) runs independently of them and can add a
        ' second sentence.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "乙丑日己卯时生，中年发福。生于春季，自身太过健旺，命主孤伶。生于夏季，贫困。生于秋季，疾病缠身。生于冬季，温良淳厚。四柱中没有辛金，吉利。如果生于辰月或戌丑未月，官至金紫。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春季，自身太过健旺，命主孤伶。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "生于夏季，贫困。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋季，疾病缠身。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于冬季，温良淳厚。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "生于辰月或戌丑未月，官运亨通。"
            ' The appended text pairs TenGodCounts(8) with the absence of 辛 metal. A count of
            ' exactly zero is required; any positive count suppresses the sentence.
            If FourPillarsChart.TenGodCounts(8) = 0 Then BaziChart.TextD += "柱中没有辛金，吉利。"
        End If
        ' Month branches outside 寅 and 卯 add nothing from the season check. The only other
        ' possible addition is the exact year and month pillars tested next.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙丑日庚辰时生，败散祖业，克制父亲，自身虚弱，最怕生疾。但是，如果能得月令，也是尊贵的命。年月支是子申，如果天干是甲戊，与庚合为天上三奇，尤为尊贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春季，命贵。"
            ' Order matters: year 戊申 with month 甲子 matches, but year 甲子 with month 戊申 does not,
            ' since each index is compared with a fixed string.
            If FourPillarsChart.PillarGanZhi(1) = "戊申" And FourPillarsChart.PillarGanZhi(2) = "甲子" Then BaziChart.TextD += "年月支是子申，天干是甲戊，与庚合为天上三奇，此命大吉。"
        End If
        ' The two checks below are independent. A month branch of 巳 that also satisfies the
        ' stem-and-branch test appends both sentences.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙丑日辛巳时生，此命先杂后纯，年月干支是丙丁寅午，偏官有了制伏，以高命论。生于巳月或申酉丑月，官煞重重，且大多带疾从煞，也以吉命论。只有自身强健，命主掌管军权，兼有威望。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "生于巳月或申酉丑月，官煞重重，且大多带疾从煞，以吉命论。"
            ' Both groups must hold. First, 丙 or 丁 must sit in the year stem or the month stem.
            ' Second, 寅 or 午 must sit in the year branch or the month branch. Example: year stem 丙
            ' with month branch 午 qualifies; year stem 丙 alone, with branches 子 and 丑, does not.
            If (BaziChart.PillarNames(1) = "丙" Or BaziChart.PillarNames(1) = "丁" Or BaziChart.PillarNames(3) = "丙" Or BaziChart.PillarNames(3) = "丁") And (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "年月干支是丙丁寅午，偏官有了制伏，以高命论。"
        End If
        ' The spring-summer list and the autumn-winter list together cover all twelve month
        ' branches, so exactly one of the two sentences is appended for this pair.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙丑日壬午时生，生于春夏两季，大多是富贵之命。生于秋冬两季，以官星或印绶论，或纯煞透出天干，更为吉利。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙丑日壬午时生，生于春夏两季，大多是富贵之命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "生于秋冬两季，以官星或印绶论，或纯煞透出天干，更为吉利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙丑日癸未时生，行凶受刑罚，自身孤伶。只有年月柱通土气，才算吉利。"
            ' LifeStageCalculator.GetBranchElement maps a branch to an element name, and the
            ' result is compared with the literal 土. Both the year branch and the month branch
            ' must map to earth; if only one does, nothing is appended.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Then BaziChart.TextD += "年月柱通土气，吉利。"
        End If
        ' The four checks below are independent and can stack. A chart can receive the 巳/酉/丑 month
        ' sentence alongside the 午 or 未 sentence.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙丑日甲申时生，年月支只有子或辰，且行东南方运，极为显贵。生于巳月或酉丑月，尊贵。但是，应提防有凶事发生。年月支只有午或未，吉利。只有亥或卯，也是吉利。其他月份出生，衣禄一般。"
            ' Three conditions must all hold: the year and month branches form the 子 and 辰 pair in
            ' either order, a 午 appears in a luck row, and a 卯 appears in a luck row. The 午 and
            ' the 卯 may come from different rows. A 午 by itself fails the test.
            If (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "乙丑日甲申时生，年月支只有子或辰，且行东南方运，极为显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙丑日甲申时生，生于巳月或酉丑月，尊贵，但是，应提防有凶事发生。"
            ' The 午 and 未 tests are joined by Or, so a single 午 or 未 in either the year branch or
            ' the month branch is enough. A second branch is not required to match.
            If BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "未" Then BaziChart.TextD += "乙丑日甲申时生，年月支只有午或未，吉利。"
            If BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(2) = "卯" Then BaziChart.TextD += "乙丑日甲申时生，年月支只有亥或卯，吉利。"
        End If
        ' Of the month checks below, only the 巳/酉/丑 check needs a luck hit as well. The others
        ' test the month branch alone. The year-and-month 子 check needs both branches to be 子 plus
        ' a 午 in the luck rows.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙丑日乙酉时生，生于巳月或酉丑月，合成金局，如果行西方运，命主大贵。生于寅月或午戌月，贫寒下贱。生于亥月或卯未月，吉利。生于子年子月，且行南方运，官至一二品。生于寅月，且行火运或金运，官至七品。生于申月，且行水运或木运，官至金紫。"
            ' The month must be 巳, 酉 or 丑, and 酉 must also appear in at least one of luck rows 2
            ' to 5, which stands for the western luck in the text.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙丑日乙酉时生，生于巳月或酉丑月，合成金局，且行西方运，命主大贵。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙丑日乙酉时生，生于午戌月，此命不利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙丑日乙酉时生，生于亥月或卯未月，吉利。"
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "乙丑日乙酉时生，生于子年子月，且行南方运，官运亨通。"
        End If
        ' The season checks below leave months 辰, 戌 and 丑 with no season sentence. The
        ' exact-pillar check and the 寅午 check are independent and may still append.
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "乙丑日丙戌时生，生于春季，自身健旺，以吉命论。生于夏季，伤官太重，对自身不利。生于秋季，一生劳碌艰辛。冬季的亥子月，印绶带伤官，是大贵之命。生于戌月，行木火运，有七品官，戌戌年月生，天干透出庚丙的，命主大贵。年月支是寅午，形成火局，命主夭折。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙丑日丙戌时生，生于秋季，一生劳碌艰辛。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "乙丑日丙戌时生，生于夏季，伤官太重，对自身不利。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙丑日丙戌时生，生于春季，自身健旺，以吉命论。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙丑日丙戌时生，生于亥子月，印绶带伤官，是大贵之命。"
            ' This requires the year pillar to be exactly 庚戌 and the month pillar to be exactly
            ' 丙戌. Any other combination of stems, even with both branches 戌, does not append.
            If FourPillarsChart.PillarGanZhi(1) = "庚戌" And FourPillarsChart.PillarGanZhi(2) = "丙戌" Then BaziChart.TextD += "乙丑日丙戌时生，庚戌年丙戌月生，命主大贵。"
            ' The 寅 and 午 pair is unordered, in the same And-before-Or form used for the other
            ' branch pairs.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "午" Then BaziChart.TextD += "乙丑日丙戌时生，年月支是寅午，形成火局，此命不利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙丑" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "乙丑日丁亥时生，生于壬月或子申未卯月，如能透出财神和印绶，可才德兼备，官至御史。年月柱中布满金气，那就自身衰微，七煞旺盛，主遭凶暴而死。"
            ' There are three groups. The first is a month stem of 壬 or a month branch in 子, 申, 未
            ' or 卯. The second needs TenGodInStems flag 5 or 6. The third needs flag 7 or 8. All
            ' three must hold. The flags are combined with Or and And as Boolean values, so each
            ' must already be a Boolean for the test to work as written.
            If (BaziChart.PillarNames(3) = "壬" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then BaziChart.TextD += "乙丑日丁亥时生，生于壬月或子申未卯月，天干透出财神和印绶，可才德兼备，官运亨通。"
            ' All four year and month elements must be metal: the two stems through GetStemElement
            ' and the two branches through GetBranchElement. Example: year 庚申 with month 辛酉
            ' qualifies, but year 庚申 with month 辛亥 does not.
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Then BaziChart.TextD += "年月柱中布满金气，自身衰微，七煞旺盛，此命不利。"
        End If
        ' Only one conditional sentence exists for this pair, so many charts receive PendingText
        ' and leave TextD unchanged.
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "乙卯日丙子时生，这是清高的命，年月支是辰戌丑未亥，而且不见官星，尊贵。"
            ' Both branches must come from 辰, 戌, 丑, 未 and 亥, and they must differ. The sum of
            ' ElementTally23 and ElementTally22 must also be zero. Example: year 辰 with month 亥
            ' passes the branch tests; year 辰 with month 辰 is rejected by the inequality.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 Then BaziChart.TextD += "年月支是辰戌丑未亥，而且不见官星，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙卯日丁丑时生，生于亥月，自身健旺，柱中有辛则以之为偏官，且有丁制服，命主从事武职，官至御使。"
            ' The month branch must be 亥, and 辛 must be either the year stem or the month stem.
            If BaziChart.PillarNames(4) = "亥" And (BaziChart.PillarNames(1) = "辛" Or BaziChart.PillarNames(3) = "辛") Then BaziChart.TextD += "乙卯日丁丑时生，生于亥月，自身健旺，柱中有辛则以之为偏官，且有丁制服，命主适合从事武职。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙卯日戊寅时生，柱中有刑克才能发福。生于秋季，命主贵显。生于酉年辰月或戌丑未月，富足。生于卯月，使乙居临官禄地；生于午月，使乙居长生之地，生发印绶，以上两种情况皆以吉命论。"
            ' Months 寅, 巳, 亥 and 子 receive no sentence for this pair. The three checks are
            ' disjoint, so at most one is appended.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙卯日戊寅时生，生于秋季，命主贵显。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙卯日戊寅时生，生于辰月或戌丑未月，富足。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙卯日戊寅时生，生于卯月或午月，命主吉利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "乙卯日己卯时生，生于春季，自身健旺，以出家为僧道较好。生于夏季，衣禄一般。生于秋季，疾病缠身。生于冬季，温良淳厚。四柱中没有辛金，吉利。年月支是卯丑，尊贵而且长寿。"
            ' These five checks leave months 辰, 戌, 丑 and 未 without a season sentence. The 卯丑 pair
            ' check is independent, so month 卯 with year 丑 appends both that sentence and the
            ' spring one.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙卯日己卯时生，生于秋季，疾病较多。"
            If BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙卯日己卯时生，年月支是卯丑，尊贵而且长寿。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "乙卯日己卯时生，生于春季，自身健旺，比劫太旺，于婚姻不利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙卯日己卯时生，生于夏季，衣禄一般。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙卯日己卯时生，生于冬季，温良淳厚。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙卯日庚辰时生，富贵双全。如果年月柱中有火有土，更为尊贵。"
            ' ElementTotals(3) must be at least 1, and ElementTotals(4) must be at least 2,
            ' because the second test is a strict greater-than against 1. Totals of 1 and 1
            ' therefore append nothing; totals of 1 and 2 do.
            If FourPillarsChart.ElementTotals(3) > 0 And FourPillarsChart.ElementTotals(4) > 1 Then BaziChart.TextD += "年月柱中有火有土，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙卯日辛巳时生，生于春季，身强煞浅，命主大贵。生于夏季，衣禄平常。生于秋季，官煞健旺；生于冬季，印绶健旺，都以吉命论，但秋季生的人比不上冬季生的人。"
            ' Only months 寅, 卯, 巳, 午, 申, 酉, 亥 and 子 are covered. The four earth months add nothing
            ' for this pair.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙卯日辛巳时生，生于春季，身强煞浅，命主大贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙卯日辛巳时生，生于夏季，衣禄平常。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙卯日辛巳时生，生于秋季，官煞健旺，吉命。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙卯日辛巳时生，生于冬季，印绶健旺，吉命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙卯日壬午时生，以高命论。生于丑月，以杂气财官格论；生于申月或酉月，以身煞两停论，都属贵命，年月支只有午或酉，官至三四品。只有辰或戌，衣禄平常。"
            ' The month checks for 丑 and for 申/酉 are disjoint. The two branch-pair checks that
            ' follow are independent of them.
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "生于丑月，以杂气财官格论，属贵命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于申月或酉月，以身煞两停论，属贵命。"
            ' Despite the wording 只有 in the text, the code requires one 午 and one 酉 across the
            ' year and month branches, in either order. Year 午 with month 午 does not match.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "年月支只有午或酉，官运亨通。"
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "只有辰或戌，衣禄平常。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙卯日癸未时生，应入赘女家，如果年月支是午未，尊贵。生于春季，更为尊贵。"
            ' The 午未 pair check and the spring check can both fire only if the month is 未 or 午,
            ' and spring requires 寅 or 卯. The two are therefore never appended together.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙卯日癸未时生，年月支是午未，尊贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙卯日癸未时生，生于春季，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙卯日甲申时生，如果柱中有合化，尊贵。月通水气又没有刑冲破害的，尊贵，至少也算是比较富足的命。"
            ' The conditions are joined by Or: a year pillar of 庚申, a month pillar of 庚申, or a
            ' month branch of 戌 is enough on its own.
            If FourPillarsChart.PillarGanZhi(1) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "庚申" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙卯日甲申时生，柱中有合化，尊贵。"
            ' The month branch must be 亥. The year branch must also avoid 子, 寅, 酉 and 巳, which is
            ' how the code expresses the text's 没有刑冲破害. Example: year 卯 with month 亥 appends; year
            ' 寅 with month 亥 does not.
            If BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) <> "子" And BaziChart.PillarNames(2) <> "寅" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(2) <> "巳" Then BaziChart.TextD += "乙卯日甲申时生，月通水气又没有刑冲破害，尊贵富足。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙卯日乙酉时生，月通金气，尊贵。年月支是未寅，官至一二品。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙卯日乙酉时生，月通金气，尊贵。"
            ' This is an unordered pair of 未 and 寅 across the year and month branches, written
            ' with the month branch tested first in the first half.
            If BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "乙卯日乙酉时生，年月支是未寅，官运亨通。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "乙卯日丙戌时生，生于寅月或卯月，行西方运，官至六七品。生于子月，以印绶格论；生于丑月，以杂气印绶格论，且刑产生于财行、官星，以上两种情况皆主显贵。"
            ' A spring month alone is not enough: 酉 must also appear in one of luck rows 2 to 5.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙卯日丙戌时生，生于寅月或卯月，行西方运，官运不错。"
            If BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙卯日丙戌时生，生于子月，以印绶格论，命主显贵。"
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙卯日丙戌时生，生于丑月，以杂气印绶格论，命主显贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙卯" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "乙卯日丁亥时生，生于巳月或酉丑月，以偏官格论；生申月，以正官格论，命主尊贵。生于亥月，行东南方运，官至御史。生于未月，与日支时支合为木局，尤为尊贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙卯日丁亥时生，生于巳月或酉丑申月，命主尊贵。"
            ' For this pair, the eastern-southern luck in the text is tested only as a 辰 in the
            ' luck rows, together with a month branch of 亥.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "乙卯日丁亥时生，生于亥月，行东南方运，官运亨通。"
            If BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙卯日丁亥时生，生于未月，与日支时支合为木局，命主尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "乙巳日丙子时生，这是吉利的命。但是，如果年月支是巳午，短命，否则，就是终身孤伶，忙忙碌碌。如果柱中布满土，就使财星旺盛，财能生官，且行西方运；年月支是子辰，行火运或水运，以上两种情况，官至二三品。生于申月，以正官格论，生于酉月，以偏官格论；生于卯月，以建禄格论，以上三种情况都是吉利的命。最怕生月甲寅月和乙酉月，他们的命分别为短命和下贱。"
            ' Only the 巳 and 午 pair is tested, in either order. The text's other case, 孤伶 without
            ' that pair, has no separate check.
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "乙巳日丙子时生，年月支是巳午，此命不吉，一生忙忙碌碌。"
            ' Three things must hold. The month branch must map to earth. ElementTally26 plus
            ' ElementTally30 must reach at least 3. And 酉 must appear in a luck row. Example:
            ' month 辰 with a tally sum of 3 and a 酉 in row 4 appends; the same chart with a sum of
            ' 2 does not.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙巳日丙子时生，财星旺盛，财能生官，且行西方运，官运亨通。"
            ' The luck part accepts either 子 or 午 in any luck row, which matches the text's 火运或水运.
            ' The year and month branches must be the 子 and 辰 pair in either order.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子" Or FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "乙巳日丙子时生，年月支是子辰，行火运或水运，官运亨通。"
            ' With And binding before Or, this is: month 申, or month 酉 with a month stem other
            ' than 乙, or month 卯. A month pillar of 乙酉 is therefore excluded here and is handled
            ' instead by the exact check on the next line.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(3) <> "乙" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙巳日丙子时生，生于申月或酉卯月，吉命。"
            ' An exact month pillar of 甲寅 or 乙酉 appends this sentence. A month of 乙酉 cannot reach
            ' the favourable 酉 sentence above, so the two never both appear.
            If FourPillarsChart.PillarGanZhi(2) = "甲寅" Or FourPillarsChart.PillarGanZhi(2) = "乙酉" Then BaziChart.TextD += "乙巳日丙子时生，生于甲寅月或乙酉月，此命不吉。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙巳日丁丑时生，生于亥卯未寅月，显贵。月令通金气者，有福气。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "乙巳日丁丑时生，生于亥卯未寅月，显贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙巳日丁丑时生，月令通金气，有福气。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙巳日戊寅时生，平生孤伶，衣禄平常。如果年月是申庚，以正官格论；是丑辛，以七煞格论，以上两种情况以贵命论。生于辰月，且行北方运，吉。"
            ' The appended text pairs TenGodCounts(7) with 庚 and TwelveStageCounts(9) with 申. Both
            ' counts must be positive, although they are not limited to the year and month
            ' pillars.
            If FourPillarsChart.TenGodCounts(7) > 0 And FourPillarsChart.TwelveStageCounts(9) > 0 Then BaziChart.TextD += "年月是申庚，以正官格论，命贵。"
            If FourPillarsChart.TenGodCounts(8) > 0 And FourPillarsChart.TwelveStageCounts(2) > 0 Then BaziChart.TextD += "年月是丑辛，以七煞格论，命贵。"
            ' The month branch must be 辰, and 子 must appear in a luck row, standing for the
            ' northern luck.
            If BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "生于辰月，且行北方运，吉命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "乙巳日己卯时生，生于春季，孤伶贫困。生于夏季，衣禄一般。生于秋季，疾病缠身。生于冬季，尊贵。年月支为午辰，或地支一字连，尤为吉利。"
            ' The four checks cover all twelve branches in disjoint groups of three, so exactly
            ' one season sentence is appended. The 午辰 pair check adds a second sentence only when
            ' its pair is present.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "乙巳日己卯时生，生于春季，孤伶贫困。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙巳日己卯时生，生于夏季，衣禄一般。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙巳日己卯时生，生于秋季，疾病缠身。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙巳日己卯时生，生于冬季，尊贵。"
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙巳日己卯时生，年月支为午辰，吉利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙巳日庚辰时生，成事不足，有的出家为高僧或道士，可享富贵，但身有疾病；一般人则伤妻害子。年月支有申子辰卯巳等，命主尊贵。"
            ' Both branches must come from 申, 子, 辰, 卯 and 巳, and they must differ. Example: year 申
            ' with month 子 appends; year 申 with month 申 does not.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "巳") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支有申子辰卯巳，命主尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙巳日辛巳时生，克妻，是晚婚之命。生于巳月或酉丑月，木柔弱而金强重，命主带疾。否则就会短命。年月干支是甲己子巳，以偏官格论，行西运，官至御史。生于春季，自身健旺，尤为吉利。"
            ' This append has no condition, so every 乙巳 day with a 辛巳 hour receives this sentence
            ' before the month checks run.
            BaziChart.TextD += "乙巳日辛巳时生，是晚婚之命。"
            ' The month list includes 申, which the text does not name.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "生于巳月或酉丑申月，木柔弱而金强重，命主带疾。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春季，自身健旺，吉利。"
            ' The year pillar must be exactly 甲子 and the month pillar exactly 己巳, with 酉 present
            ' in a luck row. The swapped order is not accepted.
            If FourPillarsChart.PillarGanZhi(1) = "甲子" And FourPillarsChart.PillarGanZhi(2) = "己巳" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "年月干支是甲己子巳，以偏官格论，行西运，官至御史。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙巳日壬午时生，以吉命论。生于春夏两季，命主富贵。生于秋冬两季，衣禄一般。"
            ' The spring-summer and autumn-winter lists together cover every branch, so exactly
            ' one sentence is appended.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙巳日壬午时生，生于春夏两季，命主富贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙巳日壬午时生，生于秋冬两季，衣禄一般。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙巳日癸未时生，如果不显贵，生活也很富裕，此命应先受磨难而后享福。如果年月支只有午字，官至三品，生于辰月或戌丑月都吉利。"
            ' The text pairs TwelveStageCounts(7) with the branch 午. Any positive count appends,
            ' and the check is not restricted to the year and month pillars.
            If FourPillarsChart.TwelveStageCounts(7) > 0 Then BaziChart.TextD += "年月支有午字，官运亨通。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "生于辰月或戌丑月，吉利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙巳日甲申时生，自身强壮，官星旺盛，如果生于春季，聪明显贵，官至四品。生于夏季，辛苦忙碌。生于秋季，常患眼病。生于午年午月，且行财运，显贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "生于春季，聪明显贵，官运亨通。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "生于夏季，辛苦忙碌。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "生于秋季，常患眼病。"
            ' This is the only test here that reads column 1 of SplitCharacters. It looks for the
            ' stem 戊 in luck rows 2 to 5, and both the year and month branches must also be 午.
            If BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(2) = "午" And (FourPillarsChart.SplitCharacters(2, 1) = "戊" Or FourPillarsChart.SplitCharacters(3, 1) = "戊" Or FourPillarsChart.SplitCharacters(4, 1) = "戊" Or FourPillarsChart.SplitCharacters(5, 1) = "戊") Then BaziChart.TextD += "生于午年午月，且行财运，显贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙巳日乙酉时生，生于春季，吉利。生于夏季，伤官有所制伏，是好命。生于秋季，木气衰弱而金气重重，命主夭折，否则，疾病缠身。生于冬季，即使福运较厚，也难免夭折。"
            ' The four checks below split all twelve branches into disjoint groups, so exactly one
            ' season sentence is appended for this pair.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "乙巳日乙酉时生，生于春季，吉利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙巳日乙酉时生，生于夏季，伤官有所制伏，是好命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙巳日乙酉时生，生于秋季，木气衰弱而金气重重，疾病缠身。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙巳日乙酉时生，生于冬季，即使福运较厚，也难免身体多病。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙巳" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "乙巳日丙戌时生，是吉命。年月支是丑戌未，官至御史或六卿。生于亥月，行东方运，是翰林院之学士，清高尊贵。"
            ' Both branches must come from 丑, 戌 and 未, and they must differ, so year 丑 with month
            ' 丑 is rejected.
            If (BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支是丑戌未，官运亨通。"
            ' The eastern luck is tested as 寅 in any luck row, together with a month branch of 亥.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "寅" Or FourPillarsChart.SplitCharacters(3, 2) = "寅" Or FourPillarsChart.SplitCharacters(4, 2) = "寅" Or FourPillarsChart.SplitCharacters(5, 2) = "寅") Then BaziChart.TextD += "生于亥月，行东方运，是饱学之人，清高尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "乙未日丙子时生，这命一般。如果年月支是子亥，还是比较尊贵的，其岁运也一样。最怕的是，生于巳月或未月，会受刑罚。生于丙申月，尸首不全。生于己丑月，败尽祖业，且受凶恶致死。"
            ' Each check here is independent. Month 未 with month pillar 己丑 cannot both occur, but
            ' month 巳 together with the 亥子 pair cannot occur either, because the month branch is
            ' fixed.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) = "子" Then BaziChart.TextD += "年月支是子亥， 尊贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "生于巳月或未月，此命不吉。"
            ' The check on the full month pillar, 丙申 here and 己丑 next, is separate from the 巳/未
            ' branch check.
            If FourPillarsChart.PillarGanZhi(2) = "丙申" Then BaziChart.TextD += "生于丙申月，此命不吉，一生多灾。"
            If FourPillarsChart.PillarGanZhi(2) = "己丑" Then BaziChart.TextD += "生于己丑月，此命不吉，一生多灾。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙未日丁丑时生，生于辰月或戌丑未月，富足。生于春季，寿命较长。生于秋季，名利双收。生于夏季，贫困下贱。生于冬季，衣禄一般。申年申月生，从事武职，官至三品。"
            ' The five checks below partition all twelve branches, so exactly one season sentence
            ' is appended. The 申申 check after them adds to it when both the year and the month are
            ' 申.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙未日丁丑时生，生于辰月或戌丑未月，富足。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙未日丁丑时生，生于春季，寿命较长。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙未日丁丑时生，生于秋季，名利双收。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙未日丁丑时生，生于夏季，贫困。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙未日丁丑时生，生于冬季，衣禄一般。"
            ' Year 申 and month 申 also satisfy the autumn check, so such a chart receives both the
            ' autumn sentence and this one.
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙未日丁丑时生，申年申月生，宜从事武职，官运很好。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙未日戊寅时生，生于春季，寿命长。生于秋季，尊贵。生于夏季，衣禄一般。生于冬季，富贵贫贱寿夭难定。生于辰月或戌丑未月，都比较吉利，在岁运中也一样。"
            ' These five checks partition all twelve branches, so exactly one is appended for the
            ' 乙未 day with a 戊寅 hour.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙未日戊寅时生，生于辰月或戌丑未月，吉利。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙未日戊寅时生，生于春季，寿命长。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙未日戊寅时生，生于秋季，尊贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙未日戊寅时生，生于夏季，衣禄一般。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙未日戊寅时生，生于冬季，富贵贫贱寿夭难定。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "乙未日己卯时生，年月柱没有庚辛金，尊贵。生于秋季，应看土的旺衰，如果年月柱是壬戌，官至三四品。"
            ' All four tallies, 23, 22, 33 and 32, must sum to zero. A single nonzero tally among
            ' them suppresses the sentence.
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally33 + StemBranchRules.ElementTally32 = 0 Then BaziChart.TextD += "乙未日己卯时生，年月柱没有庚辛金，尊贵。"
            ' And binds tighter than Or, so this appends either when the month is 申 or 酉 and the
            ' year pillar is 壬戌, or whenever the month pillar is 壬戌. In the second case the season
            ' is not checked.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And FourPillarsChart.PillarGanZhi(1) = "壬戌" Or FourPillarsChart.PillarGanZhi(2) = "壬戌" Then BaziChart.TextD += "乙未日己卯时生，生于秋季，官运亨通。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙未日庚辰时生，生于亥月或卯月，自身健旺；生于巳月或申月，官星旺威，地支所透出的天干可生发七煞印绶，都是贵人命。生于丑月或酉月，且柱中不满七煞，又有火制伏，也是吉利的命。年月支是戌丑，这样辰戌丑未四库具备，大贵。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙未日庚辰时生，生于亥月或卯月，自身健旺，命贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙未日庚辰时生，生于巳月或申月，官星旺威，命贵。"
            ' The grouping is (month 丑 with a year branch other than 戌, or month 酉), and then
            ' ElementTally29 plus ElementTally27 must be positive. The year-戌, month-丑 case is
            ' kept out here because the next line gives it its own sentence.
            If (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(2) <> "戌" Or BaziChart.PillarNames(4) = "酉") And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 > 0 Then BaziChart.TextD += "乙未日庚辰时生，生于丑月或酉月，官杀有火制伏，命贵。"
            ' Year 戌 with month 丑, or year 丑 with month 戌, completes 辰戌丑未 together with the 辰 hour
            ' and the 未 day branch.
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(2) = "丑" Then BaziChart.TextD += "乙未日庚辰时生，年月支是戌丑，这样辰戌丑未四库具备，大贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙未日辛巳时生，生于午月，日干健旺，从事武职，颇有威望。生月亥月或子月，以印绶格论，属吉命。"
            If BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙未日辛巳时生，生于午月，日干健旺，从事武职，颇有威望。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙未日辛巳时生，生月亥月或子月，以印绶格论，属吉命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙未日壬午时生，生于寅月或卯月，自身健旺；生于亥月或子月，印绶健旺；生丑月，财官印俱备，命主显贵。生于申月，以正官格论，更为吉利。如果年月柱是庚午与丁亥，是所谓食神同巢，于食见禄，是富贵之命。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙未日壬午时生，生于寅月或卯月，自身健旺，吉利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙未日壬午时生，生于亥月或子月，印绶健旺，吉利。"
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙未日壬午时生，生丑月，财官印俱备，命主显贵。"
            If BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙未日壬午时生，生于申月，以正官格论，吉利。"
            If FourPillarsChart.PillarGanZhi(1) = "庚午" And FourPillarsChart.PillarGanZhi(2) = "丁亥" Then BaziChart.TextD += "乙未日壬午时生，年月柱是庚午与丁亥，是所谓食神同巢，于食见禄，是富贵之命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙未日癸未时生，生于春季，自身健旺，但一旦受刑，必致损伤。生于秋季，官煞两旺，科举成功。生于冬季、夏季，生活平稳，无灾无难。"
            ' Months 辰, 戌, 丑, 未, 寅 and 卯 aside, summer and winter share one sentence. The earth
            ' months receive nothing for this pair.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙未日癸未时生，生于春季，自身健旺，行运怕申酉。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙未日癸未时生，生于秋季，官煞两旺，主有功名。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙未日癸未时生，生于冬季、夏季，生活平稳，无灾无难。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙未日甲申时生，生于未月或酉亥月，聪明伶俐，且特别尊贵，官至二三品。年月柱有丙丁寅午卯酉，减损食神，制伏七煞，此命有权有势。"
            If BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "乙未日甲申时生，生于未月或酉亥月，聪明伶俐，且特别尊贵，官运亨通。"
            ' One of 丙 or 丁 must appear as the year stem or the month stem, and one of 寅, 午, 卯 or
            ' 酉 must appear as the year branch or the month branch. Both groups must be satisfied.
            If (BaziChart.PillarNames(1) = "丙" Or BaziChart.PillarNames(3) = "丁" Or BaziChart.PillarNames(3) = "丙" Or BaziChart.PillarNames(1) = "丁") And (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "乙未日甲申时生，年月柱有丙丁寅午卯酉，减损食神，制伏七煞，此命有权有势。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙未日乙酉时生，以拱贵格论，如果没有刑冲破害，尊贵，但是，如果柱中有申，那就有一样了。生亥月或卯月，且行西方运，尊贵。"
            ' All ten inequalities must hold. Neither the year branch nor the month branch may be
            ' 申, 丑, 戌, 卯 or 酉. Example: year 子 with month 亥 appends; year 子 with month 卯 does not.
            If BaziChart.PillarNames(2) <> "申" And BaziChart.PillarNames(4) <> "申" And BaziChart.PillarNames(2) <> "丑" And BaziChart.PillarNames(2) <> "戌" And BaziChart.PillarNames(2) <> "卯" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(4) <> "丑" And BaziChart.PillarNames(4) <> "戌" And BaziChart.PillarNames(4) <> "卯" And BaziChart.PillarNames(4) <> "酉" Then BaziChart.TextD += "乙未日乙酉时生，以拱贵格论，柱中没有刑冲破害，尊贵。"
            ' A month of 卯 fails the check above but can still pass this one when 酉 appears in a
            ' luck row.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙未日乙酉时生，生亥月或卯月，且行西方运，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "乙未日丙戌时生，旺中有凶，年月支是卯午未戌，命主显贵。"
            ' The year and month branches must differ, and each must be one of 午, 戌, 卯 and 未.
            If BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "乙未日丙戌时生，旺中有凶，年月支是卯午未戌，命主显贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙未" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "乙未日丁亥时生，年月支是亥子，受封为公侯。生于春季，且行西方运，位居郎官。生于酉月，虽然孤伶，但是尊贵。年月柱中布满木或火，主考中高科。如果水或土金与日干合局，而且用做用神的，都吉利。"
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "乙未日丁亥时生，年月支是亥子，官运亨通。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙未日丁亥时生，生于春季，且行西方运，官运亨通。"
            If BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙未日丁亥时生，生于酉月，虽然孤伶，但是尊贵。"
            ' All four year and month elements must be wood or fire, and at least one pair must
            ' differ. That pair is either the two stems or the two branches. Example: 甲寅 with 丙午
            ' passes because the stems differ. 甲寅 with 乙卯, all wood, fails. 甲午 with 乙巳 also fails,
            ' since the two stems are both wood and the two branches are both fire.
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火") And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "木" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "火") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火") And (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) <> LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) <> LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4))) Then BaziChart.TextD += "乙未日丁亥时生，年月柱中布满木或火，主考中高科。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = " 乙酉日丙子时生，这是贵人命。平生孤伶，要经多次磨难，如得月令，柱中没有辛午，也可显贵。可怕的是生于戊寅月，必招大祸；生于丁巳月，败散祖业而贫困。生于己酉月，遭兵械而死。"
            ' For this pair, only exact month pillars produce sentences. The month-command and 辛午
            ' conditions in PendingText have no check of their own.
            If FourPillarsChart.PillarGanZhi(2) = "戊寅" Then BaziChart.TextD += "生于戊寅月，会招致灾祸。"
            If FourPillarsChart.PillarGanZhi(2) = "丁巳" Then BaziChart.TextD += "生于丁巳月，败散祖业而贫困。"
            If FourPillarsChart.PillarGanZhi(2) = "己酉" Then BaziChart.TextD += "生于己酉月，一生多灾。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙酉日丁丑时生，如果月通木气，且有扶助的，命主尊贵。年月支是申丑也比较好，是寅亥，那就更好了。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日丁丑时生，月通木气，且有扶助，命主尊贵。"
            ' The 申丑 pair and the 寅亥 pair are separate, unordered checks. They cannot both hold,
            ' since each needs different branches in the same two positions.
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙酉日丁丑时生，年月支是申丑，命贵。"
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "乙酉日丁丑时生，年月支是寅亥，命贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙酉日戊寅时生，生于春季，富足。生于秋季，命主尊贵，但寿命短。生于夏季，衣禄一般。生于冬季，吉利。"
            ' Months 辰, 戌, 丑 and 未 receive no sentence for this pair. The other eight are split
            ' into four disjoint pairs.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日戊寅时生，生于春季，富足。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙酉日戊寅时生，生于秋季，命主尊贵，但要注意身体保养。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙酉日戊寅时生，生于夏季，衣禄一般。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙酉日戊寅时生，生于冬季，吉利。"
        End If
        ' This one-line If only sets PendingText, so a 乙酉 day with a 己卯 hour never adds anything
        ' to TextD.
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then PendingText = "乙酉日己卯时生，早年败散祖业，中年可发大财，晚年孤伶，且会遭刑罚。"
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙酉日庚辰时生，年月支是亥子，年干是戊或癸，尊贵。生月寅月或巳午月，正官、七煞都得到适当克制，吉利。年月支只有酉字，与辰合金，命主厚福。"
            ' The year stem must be 戊 or 癸, and the year and month branches must be the 亥 and 子
            ' pair in either order.
            If (BaziChart.PillarNames(1) = "戊" Or BaziChart.PillarNames(1) = "癸") And (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "乙酉日庚辰时生，年月支是亥子，年干是戊或癸，尊贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙酉日庚辰时生，生月寅月或巳午月，正官、七煞都得到适当克制，吉利。"
            ' Both the year branch and the month branch must be 酉. A single 酉 is not enough.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙酉日庚辰时生，年月支只有酉字，与辰合金，命主厚福。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙酉日辛巳时生，生于未月，自身受到制伏即属吉命。生于秋天，以偏官格论，命主显贵。生于酉月，行南方运，贫贱，否则身怀残疾。"
            If BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙酉日辛巳时生，生于未月，自身受到制伏即属吉命。"
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙酉日辛巳时生，生于秋天，以偏官格论，命主显贵。"
            ' Month 酉 also satisfies the autumn check above, so with 巳 in a luck row both
            ' sentences are appended.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then BaziChart.TextD += "乙酉日辛巳时生，生于酉月，行南方运，衣禄一般。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙酉日壬午时生，生于春季，吉利。生于秋夏两季，衣禄一般。年月柱都是乙酉，且透出庚来与乙合金，或有印绶护身，命主大贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日壬午时生，生于春季，吉利。"
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙酉日壬午时生，生于秋夏两季，衣禄一般。"
            ' The text speaks of year and month both 乙酉, but the code needs only one of them to be
            ' 乙酉, plus a nonzero TenGodCounts(7).
            If (FourPillarsChart.PillarGanZhi(1) = "乙酉" Or FourPillarsChart.PillarGanZhi(2) = "乙酉") And FourPillarsChart.TenGodCounts(7) <> 0 Then BaziChart.TextD += "年月柱都是乙酉，且透出庚来与乙合金，有印绶护身，命主大贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙酉日癸未时生，自身带煞，如果生于春季，有同类扶持，况且自身健旺，命主吉利。生于夏季，自身虚弱，七煞衰微，贫困。生于秋季，七煞旺盛自身能与之合局，尊贵。生于冬季，衣禄一般。生于辰月或丑戌未月，如能透出庚辛，或行金运，尊贵。一旦行羊刃运，必遭罢官撤职。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日癸未时生，自身带煞，生于春季，有同类扶持，况且自身健旺，命主吉利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙酉日癸未时生，生于夏季，自身虚弱，七煞衰微，贫困。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙酉日癸未时生，生于秋季，七煞旺盛，自身能与之合局，尊贵。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙酉日癸未时生，生于冬季，衣禄一般。"
            ' The month must be an earth branch. In addition, TenGodCounts(7) or TenGodCounts(8)
            ' must be nonzero, or 酉 must appear in a luck row; any one of these three suffices.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.TenGodCounts(7) <> 0 Or FourPillarsChart.TenGodCounts(8) <> 0 Or FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙酉日癸未时生，生于辰月或丑戌未月，如能透出庚辛，或行金运，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙酉日甲申时生，官煞混杂，如果柱中有丁火制伏七煞而保护正官，就算吉利。年月支有亥卯未酉，掌管最高军权，但不能维持很久。如果行东南方运，尤为尊贵。"
            ' The text pairs TenGodCounts(4) with 丁 fire. Any nonzero count appends, with no other
            ' condition.
            If FourPillarsChart.TenGodCounts(4) <> 0 Then BaziChart.TextD += "乙酉日甲申时生，官煞混杂，柱中有丁火制伏七煞而保护正官，吉利。"
            ' The year and month branches may each be any of 亥, 卯, 未 or 酉, even the same one. A 辰
            ' must also appear in a luck row, which stands for the southeastern luck.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "年月支有亥卯未酉，如果从军可掌军权，且行东南方运，尤为尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙酉日乙酉时生，身居旺处，而自我刑破，如果年月柱火气与土气较重，必然灾难重重。如果得月令，生发印绶和食神，且行火运或木运，命主大贵。地支全是酉字，以天元一气格论，只要柱中有印绶，此命大富大贵。最怕在岁运遇到辛卯为官星，那就财多身弱，是个身轻福浅的命。"
            ' The month must be 巳, 午, 未 or 戌, and ElementTally29, 27, 26 and 30 together must
            ' reach at least 3. Example: month 午 with tallies summing to 2 appends nothing.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 >= 3 Then BaziChart.TextD += "乙酉日乙酉时生，身居旺处，而自我刑破，年月柱火气与土气较重，必然灾难重重。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "乙酉日乙酉时生，得月令生扶，且行火运或木运，命主大贵。"
            ' Both the year and month branches must be 酉, which together with the 酉 day and hour
            ' gives four 酉 branches. ElementTally24 plus ElementTally21 must also be at least 1.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 1 Then BaziChart.TextD += "乙酉日乙酉时生，地支全是酉字，以天元一气格论，柱中有印绶，此命大富大贵。忌辛卯大运流年。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "乙酉日丙戌时生，生于春季，自身健旺。冬季，印绶旺盛，都是大贵之命。生于夏季的巳午月，秋季的酉丑月，都是贵命。但也应看天干的情况而定，如生于丁未月或甲辰月，生活艰难困苦，却又时常遇到贵人。生于丑月，受刑。生于戌月，吉命。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日丙戌时生，生于春季，自身健旺，大贵之命。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙酉日丙戌时生，生于冬季，印绶旺盛，大贵之命。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙酉日丙戌时生，生于夏季，贵命。"
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙酉日丙戌时生，生于秋季，贵命。"
            ' This check reads the whole month pillar, so it can stack with a season sentence.
            ' Month 丁未 has no season sentence of its own; month 甲辰 has none either.
            If FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(2) = "甲辰" Then BaziChart.TextD += "乙酉日丙戌时生，生于丁未月或甲辰月，生活艰难困苦，却又时常遇到贵人。"
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "乙酉日丙戌时生，生于丑月，受刑克。"
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙酉日丙戌时生，生于戌月，吉命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙酉" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "乙酉日丁亥时生，月通金气，且行水运，尤其尊贵。月通木气，事业兴旺。月通土气，也能称心如意。"
            ' Month 申 or 酉 must be accompanied by a 子 in a luck row. A month of 寅 or 卯 needs no
            ' luck condition.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "乙酉日丁亥时生，月通金气，且行水运，尤其尊贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙酉日丁亥时生，月通木气，事业兴旺。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "乙酉日丁亥时生，月通土气，称心如意。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "乙亥日丙子时生，化青赤，命主有福运。年柱或月柱是庚辰，既富足又尊贵。年月支只有亥，难有成就。生于丑月，且行南方运，官运亨通。生于巳月或午月，且行西方运，贫困潦倒。可怕的是，生于壬辰月，受刑罚。生于乙酉月，早年败尽祖业，后虽富贵，但中年死于非命。"
            ' Either the year pillar or the month pillar being exactly 庚辰 is enough.
            If FourPillarsChart.PillarGanZhi(1) = "庚辰" Or FourPillarsChart.PillarGanZhi(2) = "庚辰" Then BaziChart.TextD += "乙亥日丙子时生，年柱或月柱是庚辰，既富足又尊贵。"
            ' Both branches must be 亥. One 亥 with another branch appends nothing.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "乙亥日丙子时生，年月支只有亥，难有成就。"
            ' Southern luck is tested as 巳 in a luck row, and western luck on the next line as 酉.
            ' Each is paired with its own month condition.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then BaziChart.TextD += "乙亥日丙子时生，生于丑月，且行南方运，官运亨通。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "乙亥日丙子时生，生于巳月或午月，且行西方运，贫困潦倒。"
            If FourPillarsChart.PillarGanZhi(2) = "壬辰" Then BaziChart.TextD += "乙亥日丙子时生，生于壬辰月，注意遵纪守法，以免犯刑。"
            If FourPillarsChart.PillarGanZhi(2) = "乙酉" Then BaziChart.TextD += "乙亥日丙子时生，生于乙酉月，早年不利祖业，后虽富贵，但终为不利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "乙亥日丁丑时生，生于亥月，虽性情急躁，但有操守志向，妻子贤能，孩子孝顺，可壬六七品小官。生于午月，午使乙木处长生之地，年月透出官星、印绶，命主大贵。"
            If BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "乙亥日丁丑时生，生于亥月，虽性情急躁，但有操守志向，配偶能干，孩子孝顺。"
            ' Row 0 of StemTenGodFlags must have flag 1 or flag 2, and row 1 must have flag 7 or
            ' flag 8. The month branch must also be 午. The flags are used directly as Boolean
            ' operands.
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 2)) And (FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 8)) Then BaziChart.TextD += "乙亥日丁丑时生，生于午月，午使乙木处长生之地，年月透出官星、印绶，命主大贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "乙亥日戊寅时生，生于春季，吉利。生于秋季或冬季，显贵。生于夏季，辛苦劳碌。如果年月支是子丑，官至三品，但要受几番折磨，寿命较长。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙亥日戊寅时生，生于春季，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙亥日戊寅时生，生于秋季或冬季，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙亥日戊寅时生，生于夏季，辛苦劳碌。"
            ' This is an unordered 子丑 pair. It can stack with the winter check when the month is
            ' 子.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙亥日戊寅时生，年月支是子丑，官运亨通，但要受几番折磨，寿长。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "乙亥日己卯时生，生月寅月或巳月，柱中没有庚辛，以日禄归时格论，官运亨通，清高尊贵。年月支只有卯，出家为高僧或道士。年月支只有戌，尤为发达，为人聪明而且有财有禄。"
            ' The month must be 寅 or 巳, and ElementTally23 plus ElementTally22 must be exactly
            ' zero.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 Then BaziChart.TextD += "乙亥日己卯时生，生月寅月或巳月，柱中没有庚辛，以日禄归时格论，官运亨通，清高尊贵。"
            ' Both branches must be 卯, and likewise both must be 戌 on the next line. A single 卯 or
            ' 戌 does not count.
            If BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙亥日己卯时生，年月支只有卯，日主太旺，反而不好。"
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "乙亥日己卯时生，年月支只有戌，尤为发达，为人聪明而且有财有禄。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "乙亥日庚辰时生，此命即使不显贵也会富裕。如果年月干是戊癸，而且能化火，是申卯，财官两旺；是巳酉丑，会合金局，且行木土运，以上三种情况，官至光禄大夫。"
            ' The year and month stems must be 戊 and 癸 in either order, and the month branch must
            ' be 巳 or 午. The code uses that month as the condition for the 化火 in the text.
            If (BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(3) = "癸" Or BaziChart.PillarNames(3) = "戊" And BaziChart.PillarNames(1) = "癸") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "乙亥日庚辰时生，年月干是戊癸化火，官运亨通。"
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(2) = "卯" Then BaziChart.TextD += "乙亥日庚辰时生，年月支是申卯，财官两旺。"
            ' Two different branches drawn from 巳, 酉 and 丑 are required. Year 酉 with month 酉 does
            ' not match.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "乙亥日庚辰时生，是巳酉丑，会合金局，且行木土运，官运亨通。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "乙亥日辛巳时生，生于巳月或午月，偏官有了制伏，生于春季，日干健旺，官至御史。生于秋季，官煞重重，命主残疾。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙亥日辛巳时生，生于巳月或午月，偏官有了制伏，官运亨通。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙亥日辛巳时生，生于春季，日干健旺，官运亨通。"
            ' The three month checks are disjoint. Months outside 巳, 午, 寅, 卯, 申 and 酉 add nothing
            ' for this pair.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙亥日辛巳时生，生于秋季，官煞重重，克身为害。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "乙亥日壬午时生，生于春季，自身健旺。生于夏季，命主福厚。生于秋季，正好相反。生于冬季，以吉命论。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "乙亥日壬午时生，生于夏季，命主福厚。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙亥日壬午时生，生于春季，自身健旺，命吉。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "乙亥日壬午时生，生于秋季，命主不利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙亥日壬午时生，生于冬季，吉命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "乙亥日癸未时生，生于春天，自身健旺，但对妻子、儿女不利。生于申月，正官旺盛，显贵。生于酉月，七煞旺盛，如果年月柱有火来制伏，就能吉利。年月支是午未戌，官至一二品。生于冬季，生活安定。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "乙亥日癸未时生，生于春天，自身健旺，但对妻子、儿女不利。"
            ' Month 酉 needs ElementTally29 plus ElementTally27 to be at least 1. Month 申 on the
            ' next line needs nothing further.
            If BaziChart.PillarNames(4) = "酉" And StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 >= 1 Then BaziChart.TextD += "乙亥日癸未时生，生于酉月，七煞旺盛，柱中有火来制伏，吉利。"
            If BaziChart.PillarNames(4) = "申" Then BaziChart.TextD += "乙亥日癸未时生，生于申月，正官旺盛，显贵。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "乙亥日癸未时生，生于冬季，生活安定。"
            ' Two different branches from 午, 未 and 戌 are required across the year and month.
            If (BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "乙亥日癸未时生，年月支是午未戌，官运亨通。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "乙亥日甲申时生，时支申落入空亡，对儿女不利。生于秋天，任六卿之职。生于亥月或卯午未月，都吉利。"
            ' The 申/酉 and 亥/卯/午/未 lists do not overlap, so at most one of the two sentences is
            ' appended.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋天，官运亨通。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "生于亥月或卯午未月，都吉利。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "乙亥日乙酉时生，生于春季，以人寿格论，尊贵。生于寅月，且行金运或火运，尤为尊贵。 "
            ' Spring alone is not enough here: 未 must also appear in a luck row.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD += "乙亥日乙酉时生，生于春季，以人寿格论，尊贵。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "乙亥" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "乙亥日丁亥时生，虽有财神，也会自身受克破。生于寅月或卯月，自身健旺，如果能透出天干为乙的财神，富足。生于辰月或丑月，且行金运或火运，尊贵。生于亥月或子申月，官星、印绶纯净，如有财神辅助，必然大贵。"
            ' A 戊 or 己 in the year stem or the month stem is what the code treats as the 财神 of the
            ' text, in this check and again two lines below.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (BaziChart.PillarNames(1) = "戊" Or BaziChart.PillarNames(1) = "己" Or BaziChart.PillarNames(3) = "戊" Or BaziChart.PillarNames(3) = "己") Then BaziChart.TextD += "生于寅月或卯月，自身健旺，天干透财，富足。"
            ' The metal-or-fire luck of the text is tested only as a 未 in any luck row, together
            ' with a month branch of 辰 or 丑.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD += "生于辰月或丑月，且行金运或火运，尊贵。"
            ' Months 亥, 子 and 申 need the same 戊 or 己 stem test as the spring check. The two month
            ' lists do not overlap, so at most one of these two sentences is appended.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申") And (BaziChart.PillarNames(1) = "戊" Or BaziChart.PillarNames(1) = "己" Or BaziChart.PillarNames(3) = "戊" Or BaziChart.PillarNames(3) = "己") Then BaziChart.TextD += "生于亥月或子申月，官星、印绶纯净，有财神辅助，大贵。"
        End If
    End Sub
End Module
