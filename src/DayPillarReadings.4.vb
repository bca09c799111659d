' Builds the reading for a chart whose day pillar has the stem 丁 and whose hour pillar is one of
' the twelve from 庚子 to 辛亥. One routine compares the day and hour pillars as text against fixed
' combinations. On a match it sets PendingText to the full reading and appends to BaziChart.TextD
' each sentence whose condition holds. It only reads chart state that other modules fill:
' FourPillarsChart pillar pairs, split characters and counts, BaziChart pillar names,
' StemBranchRules tallies and BaZiPatternDeterminer.PillarIndex. That state must therefore be
' filled before the call.
Partial Module DayPillarReadings
    ''' <summary>
    ''' There are 72 blocks: each of the day pillars 丁丑, 丁卯, 丁巳, 丁未, 丁酉 and 丁亥 is paired with twelve
    ''' hour pillars, and no pair repeats, so at most one block runs per call. When none matches,
    ''' PendingText and TextD keep their earlier values. The blocks are separate If statements, not
    ''' ElseIf, so every test is evaluated. TextD is only appended to and never cleared here, so new
    ''' sentences follow whatever it already held.
    ''' </summary>
    Public Sub ComposeHourReadings()
        ' Every block follows the same pattern. PillarGanZhi(3) is matched against the day pair
        ' and PillarGanZhi(4) against the hour pair, and PendingText is overwritten with the
        ' complete reading. Only then do the inner Ifs append their sentences. Because PendingText
        ' is set before any inner test, a matching chart always gets it, even when no inner
        ' sentence is added.
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁丑日庚子时生，此命一般。如果柱中能通木火气，或者行身旺运，贵显。年月支是亥子，命主贵显，这是因为丁火属阴性，柔顺，不怕进入水乡。"
            ' Only PillarNames(4) is tested; any of 寅, 卯, 巳 or 午 counts as the chart carrying
            ' wood-fire qi. Across this routine the appended text treats index 4 as the month
            ' branch and index 2 as the year branch.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "柱中通木火气，贵显。"
            ' Entries (2,2) through (5,2) of SplitCharacters are each compared with 辰, and the
            ' sentence reads a hit in any of them as running a wood-fire luck period. The same
            ' four-entry test recurs below with other branches: 戌 for metal-water or north-west, 卯
            ' for east, 酉 for west, 午 for south, 子 for north.
            If (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "或者行木火运，贵显。"
            ' This test ignores order: year 亥 with month 子 appends, and so does year 子 with month
            ' 亥. Year and month both 亥, or both 子, does not append, because each side of the Or
            ' fixes which index holds which branch.
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "年月支是亥子，命主贵显，这是因为丁火属阴性，柔顺，不怕进入水乡。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁丑日辛丑时生，生于申月或酉月，以财格论，财旺能生官，因此显贵。生于午月，自身健旺，但有比肩夺财，此命主有俸禄。年月支只有子或寅，从事武职，官至三品。月支属水，辛苦劳力，生于辰月，此命有好有坏。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁丑日辛丑时生，生于申月或酉月，以财格论，财旺能生官，因此显贵。"
            If (BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁丑日辛丑时生，生于午月，自身健旺，但有比肩夺财，此命主可有不错的公职。"
            If ((BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "寅")) Then BaziChart.TextD += "丁丑日辛丑时生，年月支只有子或寅，如果从事武职，官运亨通。"
            ' The year-not-寅 guard keeps this sentence apart from the 寅/子 pair above. Year 寅 with
            ' month 子 appends only the military-office sentence. Year 午 with month 子, or any 亥
            ' month, appends this hard-labour sentence.
            If BaziChart.PillarNames(4) = "亥" Or (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) <> "寅") Then BaziChart.TextD += "丁丑日辛丑时生，月支属水，辛苦劳力。"
        End If
        ' Seasonal blocks map month branches in pairs: 亥/子 winter, 寅/卯 spring, 巳/午 summer, 申/酉
        ' autumn. The four sets are disjoint, so at most one sentence is appended. A 辰, 戌, 丑 or 未
        ' month appends nothing here.
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁丑日壬寅时生，丁壬化木，以贵人命论。生于冬季，官星健旺，贵显。生于春季，有印绶护身，生活安稳。生于夏季，吉利；生于秋季，衣禄一般。如果行东方运，以好命论。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "生于冬季，官星健旺，贵显。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "生于春季，有印绶护身，生活安稳。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "生于夏季，吉利。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "生于秋季，衣禄一般。"
        End If
        ' The month sets in this block overlap on 丑. A 丑 month satisfies both the 辰戌丑未 test and
        ' the 申/丑 test, so TextD receives two sentences in that order. A 申 month receives only the
        ' last one.
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁丑日癸卯时生，生于辰戌丑未月，偏官受到制伏，可得中贵。生于午月，日干健旺，贵显。生于申月或丑月，官至御史。"
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁丑日癸卯时生，生于辰戌丑未月，偏官受到制伏，可得中贵。"
            If (BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁丑日癸卯时生，生于午月，日干健旺，贵显。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD += "丁丑日癸卯时生，生于申月或丑月，官至御史。"
        End If
        ' The first two sentences each need both a month branch and a luck-period entry: a 申 month
        ' with 卯 for the east, or a 午 month with 戌 for metal-water. A 申 month with no 卯 entry
        ' appends nothing.
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁丑日甲辰时生，应以吉命论。生于亥月或子月，既富且贵。生于申月，且行东方运，或生于午月，行金水运，都显贵。寅年寅月生，官至御史。"
            If (BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯")) Then BaziChart.TextD += "生于申月，且行东方运，显贵。"
            If (BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then BaziChart.TextD += "生于午月，行金水运，显贵。"
            ' Unlike the set tests elsewhere, this one wants the same branch twice: year 寅 and
            ' month 寅. Year 寅 with month 卯 does not match.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "寅年寅月生，官至御史。"
        End If
        ' This block uses the same disjoint seasonal split, and each appended sentence repeats the
        ' day-hour prefix so it can stand alone in TextD.
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁丑日乙巳时生，生于春季，富足。生于夏季，孤寒。生于秋季，吉利。生于冬季，贵显。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁丑日乙巳时生，生于春季，富足。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁丑日乙巳时生，生于夏季，孤寒。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁丑日乙巳时生，生于秋季，吉利。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁丑日乙巳时生，生于冬季，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁丑日丙午时生，此命一般。年月支是寅卯戌未，贵显。是酉丑，以财做用神最好。忌讳亥子等官煞。"
            ' This set test has a distinctness guard: the year and month branch must both come
            ' from 寅, 卯, 戌 and 未, and they must differ. Year 戌 with month 未 appends. Year 未 with
            ' month 未 does not, because the last clause compares the two strings directly.
            If ((BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then BaziChart.TextD += "年月支是寅卯戌未，贵显。"
            ' This 酉/丑 pair test ignores order. The caution about 亥 and 子 is folded into the same
            ' appended sentence and has no test of its own.
            If (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "年月支是酉丑，以财做用神最好，忌亥子等官煞。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁丑日丁未时生，丑与未相冲相刑，此命难得好结果。年月支是辰戌，四库具全，贵当极品。是申未，官至三品。"
            ' The two pair tests share no branch (辰/戌 and 申/未), so a chart can match at most one
            ' of them.
            If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰") Then BaziChart.TextD += "年月支是辰戌，四库具全，贵当极品。"
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD += "年月支是申未，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁丑日戊申时生，是贵人命。年月支是未申，贵显；行东南运，命主大贵。生于巳月，行西北运，官至六卿。"
            ' This needs both a 巳 month and a 戌 in one of the four SplitCharacters entries; either
            ' one alone appends nothing.
            If (BaziChart.PillarNames(4) = "巳" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then BaziChart.TextD += "生于巳月，行西北运，官运亨通。"
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD += "年月支是申未，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁丑日己酉时生，年月支是辰巳午未申戌，贵显。"
            ' This is a six-branch set with distinctness. Year 辰 with month 申 appends. Year 巳 with
            ' month 巳 does not. A 酉 in either place also fails, because 酉 is outside the set.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁丑日己酉时生，年月支是辰巳午未申戌，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁丑日庚戌时生，时日相刑，伤妻害子。如果年月支是寅亥申酉，官至三品；是午未子辰，且行金木运，贵显。"
            ' This set test covers 寅, 亥, 申 and 酉 with the two branches distinct; year 亥 with month
            ' 申 is one match.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支是寅亥申酉，官运亨通。"
            ' Three conditions must all hold: both branches in 午, 未, 子, 辰; the two differ; and a
            ' SplitCharacters entry holds 卯 or 酉. Year 子 with month 辰 and an 酉 entry appends. The
            ' same branches with neither 卯 nor 酉 append nothing.
            If (BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯" Or FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "年月支是午未子辰，且行金木运，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁丑" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁丑日辛亥时生，生于秋季，财旺；生于夏季，身旺；生于春季，印旺，以上都可以贵命论。生于冬季，官煞太重，因自身虚弱，恐怕难以承受其福运。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁丑日辛亥时生，生于秋季，财旺。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁丑日辛亥时生，生于夏季，身旺，吉命。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁丑日辛亥时生，生于春季，印旺，吉命。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁丑日辛亥时生，生于冬季，官煞太重，因自身虚弱，恐怕难以承受其福运。"
        End If
        ' The first four month tests cover every branch except 巳 and do not overlap. A 癸巳 month
        ' therefore skips them all and reaches only the last test, which compares the month
        ' pillar's stem and branch together through PillarGanZhi(2).
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁卯日庚子时生，此命贫寒。生于辰戌丑未月，偏官得制；生于午月，日干健旺；生于春季，得月令，自身健旺，以上三种情况都以吉命论。生于秋冬两季，衣禄一般。忌讳的是，生于癸巳月，败散祖业，以凶命论；生于己未月，因受刑制伤；生于甲申月，受刑而死。"
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "生于辰戌丑未月，偏官得制，吉命。"
            If (BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "生于午月，日干健旺，吉命。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "生于春季，得月令，自身健旺，吉命。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "生于秋冬两季，衣禄一般。"
            If FourPillarsChart.PillarGanZhi(2) = "癸巳" Then BaziChart.TextD += "生于癸巳月，此命不吉。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁卯日辛丑时生，年月支是辰巳未，既富且贵，但是必须晚婚晚育，年月支是寅卯，有印绶护身；生于戌月，自身健旺，但会受刑。生于丑月，自身又有扶助，命主大贵。"
            ' There are two set tests, one over 辰, 巳, 未 and one over 寅, 卯, each with the two
            ' branches distinct. The sets share no branch, so at most one of these two sentences
            ' appears.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁卯日辛丑时生，年月支是辰巳未，既富且贵，但是必须晚婚晚育。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁卯日辛丑时生，年月支是寅卯，有印绶护身，吉命。"
            ' A 戌 or 丑 month cannot satisfy either set test above, since both need the month
            ' branch inside their own sets. So the 戌 and 丑 sentences are always appended alone.
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "丁卯日辛丑时生，生于戌月，自身健旺，但丑戌相刑不利。"
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "丁卯日辛丑时生，生于丑月，自身又有扶助，命主大贵。"
        End If
        ' Both sentences need a luck-period entry. The first needs 戌, for metal-water, with a 寅/卯
        ' year and month. The second needs 酉, for the west, with a 亥 or 子 month.
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁卯日壬寅时生，年月支是寅卯，且行金水运，大贵。生于亥月或子月，且行西方运，贵显。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁卯日壬寅时生，年月支是寅卯，且行金水运，大贵。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "生于亥月或子月，且行西方运，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁卯日癸卯时生，生于寅月或卯月，柱中印绶带煞，不应以凶命论，如果行官运，贵显。"
            ' And binds tighter than Or, and the parentheses group the month tests. A 寅 month
            ' therefore appends unconditionally, while a 卯 month appends only when a
            ' SplitCharacters entry holds 子, which the sentence reads as an official-star luck
            ' period.
            If (BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子")) Then BaziChart.TextD += "丁卯日癸卯时生，生于寅月或卯月，柱中印绶带煞，不应以凶命论，行官运，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁卯日甲辰时生，生于辰戌丑未月，孤寒，如果行好运也可发财。生于丑月，且行南方运，贵显。生于卯月，行金水运，官至近侍，有权有势，但陈述意见不宜过于直率。"
            ' 丑 is not in this set. A 丑 month is handled only by the next test, which also needs a
            ' 午 entry, so a 丑 month without one appends nothing.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁卯日甲辰时生，生于辰戌未月，孤寒。"
            If (BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "丁卯日甲辰时生，生于丑月，且行南方运，贵显。"
            If (BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁卯日甲辰时生，生于卯月，行金水运，官至近侍，有权有势，但陈述意见不宜过于直率。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁卯日乙巳时生，生于春季，以印绶论。生于夏季，自身健旺。生于秋季，以财运论。生于冬季，以官星论。不管各自用神情况，都可以吉命论。年月支是午未，文章典雅华贵，如果行官禄运，吉利。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁卯日乙巳时生，生于春季，以印绶论，吉命。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁卯日乙巳时生，生于夏季，自身健旺，吉命。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁卯日乙巳时生，生于秋季，以财运论，吉命。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁卯日乙巳时生，生于冬季，以官星论，吉命。"
            ' The pair test is independent of the seasonal ones. Year 未 with month 午 appends the
            ' summer sentence first and then this one.
            If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁卯日乙巳时生，年月支是午未，文章典雅华贵，行官禄运，吉利。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁卯日丙午时生，因日柱有卯刑破丁，故健旺中招惹祸灾。生于巳月，且行西北运，贵显；行东南运，任大官，掌大权。年月支是寅亥，从事武职，官至二品。如果是子酉，大贵。"
            ' Only the 巳 month is tested, with no luck-period condition. Neither pair below
            ' contains 巳, so this sentence never joins theirs.
            If (BaziChart.PillarNames(4) = "巳") Then BaziChart.TextD += "生于巳月， 贵显。"
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "年月支是寅亥，如果从事武职，官运亨通。"
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "年月支是子酉，大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁卯日丁未时生，有刑而后发达。生于寅月或卯月，以印绶格论，财富丰盈。生于辰月或戌申午月，都以吉命论。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "生于寅月或卯月，以印绶格论，财富丰盈。"
            ' 辰, 戌, 申 and 午 share one sentence. Together with the 寅/卯 test, these six months are
            ' the only ones that append anything in this block.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "生于辰月或戌申午月，都以吉命论。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁卯日戊申时生，生于春季，伤官格，以印绶为用神；生于秋季，伤官格，以财星为用神，皆以吉命论。生于夏季，以比肩为用神；生于冬季，伤官见官，皆主衣禄一般。生于辰戌丑未月，以吉命论。"
            ' The four tests in this block partition all twelve month branches: 寅卯, 申酉, 巳午亥子 and
            ' 辰戌丑未. Every chart with this day-hour pair therefore gets exactly one appended
            ' sentence.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁卯日戊申时生，生于春季，伤官格，以印绶为用神，吉命。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁卯日戊申时生，生于秋季，伤官格，以财星为用神，吉命。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁卯日戊申时生，生于夏季或冬季，衣禄一般。"
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁卯日戊申时生，生于辰戌丑未月，以吉命论。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁卯日己酉时生，时日相冲，伤妻害子，柱中能通火气，吉利。忌柱中有卯乙两字。年月支是亥未或己丑，柱中就会出现合局，不能以冲来论定。"
            ' Both counts must hold: TenGodCounts(2) above zero and TwelveStageCounts(4) at least
            ' 2. The appended sentence reads this as the chart holding 卯 and 乙. A chart with one
            ' but not the other appends nothing.
            If FourPillarsChart.TenGodCounts(2) > 0 And FourPillarsChart.TwelveStageCounts(4) >= 2 Then BaziChart.TextD += "丁卯日己酉时生，柱中有卯乙两字，不吉。"
            ' The four ordered pairs reduce to two order-insensitive ones, 亥/未 and 巳/丑. The
            ' appended text reads either pair as forming a combination that outweighs the day-hour
            ' clash.
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "巳") Then BaziChart.TextD += "丁卯日己酉时生，年月支是亥未或巳丑，柱中就会出现合局，不以冲来论。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁卯日庚戌时生，年月支是亥未，与卯合木生印绶，贵显。生于子月，有七煞与偏印，吉利。年月柱有建禄，如果是僧道之人，主贵显。柱中没有补救，而癸水健旺，多患眼疾。生于酉月，不能以贵人命论。年月支只有酉或戌的，且又透出天干己甲的，贵显。但也免不了招致凶事。"
            If (BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁卯日庚戌时生，生于子月，有七煞与偏印，吉利。"
            ' The Or spans the two indices, so a 午 year or a 午 month is enough.
            If (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午") Then BaziChart.TextD += "丁卯日庚戌时生，年月柱有建禄，如果是僧道之人，主贵显。"
            ' The inner Or needs the year and month branch to be the same, either both 酉 or both
            ' 戌. TenGodCounts(1) and TenGodCounts(6) must then each be exactly 1, so a count of 2
            ' fails just as 0 does.
            If ((BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) = "酉") Or (BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(2) = "戌")) And FourPillarsChart.TenGodCounts(1) = 1 And FourPillarsChart.TenGodCounts(6) = 1 Then BaziChart.TextD += "丁卯日庚戌时生，年月支只有酉或戌的，且又透出天干己甲的，贵显。"
            ' A 子 month appends both the 七煞 sentence above and this eye-trouble sentence; a 亥
            ' month gets only this one.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁卯日庚戌时生，生于冬季，易患眼疾。"
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "丁卯日庚戌时生，年月支是亥未，与卯合木生印绶，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁卯" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁卯日辛亥时生，时柱上己有财星、官星、印绶，如果在年月柱上有印绶扶助，或有财星，都主大贵。生于子年子月，且行木火运，可任六品官，生于巳酉丑月，辛财得局，才能有依靠而变得健旺，此命富贵双全。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD += "丁卯日辛亥时生，生于巳酉丑月，辛财得局，才能有依靠而变得健旺，此命富贵双全。"
            ' This needs year and month both 子, plus a 辰 entry in SplitCharacters, the same 辰 test
            ' read elsewhere as a wood-fire luck period.
            If (BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "丁卯日辛亥时生，生于子年子月，且行木火运，可任六品官。"
            ' No branch is consulted: ElementTotals(0) or ElementTotals(1) reaching 2 is enough.
            ' The appended text reads this as seal support or wealth.
            If FourPillarsChart.ElementTotals(0) >= 2 Or FourPillarsChart.ElementTotals(1) >= 2 Then BaziChart.TextD += "丁卯日辛亥时生，年月柱上有印绶扶助，或有财星，主大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁巳日庚子时生，生于春夏两季，自身皆能健旺，因此皆主显贵。生于秋冬两季，衣禄一般。生于四季的末月，偏官得到制伏，吉利。年月支是子辰，且行西方运，官至四五品。"
            ' The three month tests cover all twelve branches without overlap (寅卯巳午, 申酉亥子, 辰戌丑未),
            ' so exactly one of them appends. The 子/辰 test below can add a second sentence.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁巳日庚子时生，生于春夏两季，自身健旺，因此皆主显贵。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁巳日庚子时生，生于秋冬两季，衣禄一般。"
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁巳日庚子时生，生于四季的末月，偏官得到制伏，吉利。"
            ' Year and month must be 子 and 辰 in either order, and an 酉 entry must exist. A 辰 month
            ' with a 子 year then appends both the last-month-of-season sentence and this one.
            If ((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子")) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "丁巳日庚子时生，年月支是子辰，且行西方运，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁巳日辛丑时生，托祖荫而致贵显。年月支有巳酉丑申，财星健旺，财能生官，命主富贵。生于卯月，衣禄一般；如果行北运，也可做贵人命论。生于丑月，行西南运，是大贵之命。"
            ' This set test covers 申, 酉, 巳 and 丑 with distinct branches. Year 酉 with month 丑
            ' appends this sentence; if a 未 entry is also present, the 丑-month sentence below is
            ' added too.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支有巳酉丑申，财星健旺，财能生官，命主富贵。"
            If (BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "生于卯月，衣禄一般。"
            If (BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD += "生于丑月，行西南运，是大贵之命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁巳日壬寅时生，对寅来说，丁处死的状态，而巳位却无生气，且与寅相刑，命主做事有始无终，如果行金水运，荣华富贵。年月支是寅午，自身健旺；是申子辰，官星健旺；是亥卯未，印绶健旺，以上三种情况都以贵人命论。"
            ' This depends only on a 戌 entry in SplitCharacters, read as a metal-water luck
            ' period; neither the year nor the month branch is consulted.
            If (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁巳日壬寅时生，对寅来说，丁处死的状态，而巳位却无生气，且与寅相刑，命主做事有始无终，行金水运，荣华富贵。"
            ' The 寅/午 pair and the 申子辰 and 亥卯未 sets below share no branch, so at most one of these
            ' three sentences appends.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "丁巳日壬寅时生，年月支是寅午，自身健旺，命贵。"
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁巳日壬寅时生，年月支是申子辰，官星健旺，命贵。"
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁巳日壬寅时生，年月支是亥卯未，印绶健旺，命贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁巳日癸卯时生，生于丑月，行北方运，居土旺之乡，吉利；处水秀之地，官至二三品。生于申月或酉月，以财局论定，也是吉命。"
            ' This needs a 丑 month and a 子 entry, read as a northern luck period. A 申 or 酉 month
            ' takes the separate wealth sentence instead.
            If (BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "丁巳日癸卯时生，生于丑月，行北方运，居土旺之乡，吉利。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁巳日癸卯时生，生于申月或酉月，以财局论定，吉命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁巳日甲辰时生，生于春季，以印绶格论，吉利。生于夏秋两季，衣禄一般。生于冬季，官星健旺，戌年戌月生，且行木火运，官居冷职。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁巳日甲辰时生，生于春季，以印绶格论，吉利。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁巳日甲辰时生，生于夏秋两季，衣禄一般。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁巳日甲辰时生，生于冬季，官星健旺，吉利。"
            ' Year and month must both be 戌, with a 辰 entry. A 戌 month alone appends nothing in
            ' this block, since 戌 is in none of the seasonal sets above.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "丁巳日甲辰时生，戌年戌月生，且行木火运，官居冷职。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁巳日乙巳时生，如果生于巳月，以倒冲格论，亥中壬水为正官，如果没有水来破坏格局，命主官至四五品。"
            ' This appends whenever ElementTotals(2), which the appended text reads as water, is
            ' zero. The month branch is not consulted.
            If FourPillarsChart.ElementTotals(2) = 0 Then BaziChart.TextD += "丁巳日乙巳时生，生于巳月，以倒冲格论，柱中没有水来破坏格局，命主官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁巳日丙午时生，丁禄在午，丙禄在巳，应以互换禄马格论，柱中没有寅亥子，文章华贵。"
            ' The TwelveStageCounts entries at 1, 3 and 12 are summed, and the sum must be zero.
            ' The sentence reads this as no 寅, 亥 or 子 in the chart.
            If FourPillarsChart.TwelveStageCounts(1) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(12) = 0 Then BaziChart.TextD += "丁巳日丙午时生，丁禄在午，丙禄在巳，应以互换禄马格论，柱中没有寅亥子，文章华贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁巳日丁未时生，以拱贵拱禄格论，年柱有子字，那就以午为阕，形成拱贵拱禄格，大贵。但忌有空亡，年月柱中有财星、官星、印绶，以吉命论。有财星则富足；有官星、印绶则贵显。"
            ' Only index 2, the year branch in this routine's usage, is tested, for 子.
            If (BaziChart.PillarNames(2) = "子") Then BaziChart.TextD += "丁巳日丁未时生，以拱贵拱禄格论，年柱有子字，那就以午为阕，形成拱贵拱禄格，大贵。"
            ' StemBranchRules.ElementTally26 and ElementTally30 are summed; any positive total
            ' appends the wealth sentence.
            If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) > 0 Then BaziChart.TextD += "丁巳日丁未时生，年月柱中有财星，富足。"
            ' Both sums must be non-zero: ElementTally23 plus ElementTally22, and ElementTally24
            ' plus ElementTally21. The same tally pairs return in the 丁未-day blocks for the 丙午 and
            ' 丁未 hours, where they are joined with the wealth pair.
            If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <> 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <> 0 Then BaziChart.TextD += "丁巳日丁未时生，年月柱中有官星、印绶，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁巳日戊申时生，不贵即富，但难会受刑克。生于夏季，行西北运，命主贵显。生于秋冬两季，一生劳碌。"
            ' This needs a summer month (巳 or 午) plus a 戌 entry, which the sentence reads as a
            ' north-west luck period.
            If ((BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then BaziChart.TextD += "生于夏季，行西北运，命主贵显。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "生于秋冬两季，一生劳碌。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁巳日己酉时生，年月支是巳酉丑，财星健旺而生发官星，一身荣华富贵；是亥子，也吉利。"
            ' The 巳酉丑 set with distinct branches and the separate 亥/子 pair share no branch, so
            ' only one of them can append.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁巳日己酉时生，年月支是巳酉丑，财星健旺而生发官星，一身荣华富贵。"
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "丁巳日己酉时生，年月支是亥子，吉利。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁巳日庚戌时生，生于辰月或巳月，且行金水运，位居风宪。年月柱是癸子壬亥，且行南方运，必有高官厚禄。年月支只有未字，行西北方运，官至三四品。自身健旺而又不行财官运的，衣禄一般，信道敬佛的，清高贵显。"
            ' This needs a 辰 or 巳 month together with a 戌 entry.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁巳日庚戌时生，生于辰月或巳月，且行金水运，官运不错。"
            ' The appended text reads ElementTotals(2) of at least 2 as water in the year and
            ' month pillars, and a 午 entry as the southern luck period. Both must hold.
            If FourPillarsChart.ElementTotals(2) >= 2 And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "丁巳日庚戌时生，年月柱有水，且行南方运，必有高官厚禄。"
            ' Year and month must both be 未, with a 戌 entry for the north-west luck period.
            If BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁巳日庚戌时生，年月支只有未字，行西北方运，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁巳" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁巳日辛亥时生，时日相冲，伤妻害子。如果生于秋天，通火气，且行东方运，贵显。生于辛月而月支是巳或亥的，先败散祖业而后能兴旺发达。"
            ' This needs a 申 or 酉 month with a 卯 entry, read as an eastern luck period.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "如果生于秋天，通火气，且行东方运，贵显。"
            ' The whole month pair is compared, stem and branch, so 辛巳 and 辛亥 match but 癸巳 or 乙亥
            ' do not.
            If (FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "辛亥") Then BaziChart.TextD += "生于辛巳或辛亥月，先败散祖业而后能兴旺发达。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁未日庚子时生，生于辰戌丑未月，偏官得制；生于午月，日干健旺，贵显。生于其他月份，如果偏官得制，吉利。生于戊子月，文章秀丽。忌讳的是，生于戊申月，夭折；生于丙戌月，受刑罚；生于辛丑月，应以凶命论。"
            ' The first two tests use the month branch, while the last two compare the whole month
            ' pair. A 戊子 month is a 子 month, so it adds only its own sentence. A 辛丑 or 丙戌 month
            ' also meets the 辰戌丑未 test, so it gets a favourable and an unfavourable sentence
            ' together.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁未日庚子时生，生于辰戌丑未月，偏官得制，贵显。"
            If (BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁未日庚子时生，生于午月，日干健旺，贵显。"
            If (FourPillarsChart.PillarGanZhi(2) = "戊子") Then BaziChart.TextD += "丁未日庚子时生，生于戊子月，文章秀丽。"
            If (FourPillarsChart.PillarGanZhi(2) = "戊申" Or FourPillarsChart.PillarGanZhi(2) = "辛丑" Or FourPillarsChart.PillarGanZhi(2) = "丙戌") Then BaziChart.TextD += "丁未日庚子时生，生于戊申月或辛丑月丙戌月，此命不吉。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁未日辛丑时生，时日相冲，对妻子、儿女不利。生于酉月，且通水气，以吉命论，岁运也一样。"
            ' This needs an 酉 month and a non-zero ElementTotals(2), which the sentence reads as
            ' water qi.
            If (BaziChart.PillarNames(4) = "酉") And FourPillarsChart.ElementTotals(2) <> 0 Then BaziChart.TextD += "生于酉月，且通水气，以吉命论。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁未日壬寅时生，生于春季，有印绶助身，吉利。生于夏季，且行木火运，发福。生于秋季，富足。生于冬季，贵显。年月支是酉戌，官至三品。是亥卯寅戌，文章典雅华贵，卯年卯月，且行金水运，官至金紫。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁未日壬寅时生，生于春季，有印绶助身，吉利。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "丁未日壬寅时生，生于夏季，且行木火运，发福。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁未日壬寅时生，生于秋季，富足。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁未日壬寅时生，生于冬季，贵显。"
            ' The 酉/戌 pair and the 亥卯寅戌 set below both contain 戌. Year 酉 with month 戌 matches only
            ' the pair, because 酉 is outside the set. Year 亥 with month 戌 matches only the set.
            If (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁未日壬寅时生，年月支是酉戌，官运亨通。"
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "寅") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁未日壬寅时生，年月支是亥卯寅戌，文章典雅华贵。"
            ' Year and month both 卯 fail the set test above through its distinctness clause, and
            ' reach this test instead, which also needs a 戌 entry. The spring sentence still
            ' appends for the 卯 month.
            If BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁未日壬寅时生，卯年卯月，且行金水运，官运亨通。"
        End If
        ' This seasonal split keeps the 偏官生印 phrase in every sentence; 辰, 戌, 丑 and 未 months add
        ' nothing.
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁未日癸卯时生，偏官生印，生于春季，以吉命论，生于夏季，衣禄平常。生于秋季，富足。生于冬季，贫寒。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁未日癸卯时生，偏官生印，生于春季，以吉命论。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁未日癸卯时生，偏官生印，生于夏季，衣禄平常。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁未日癸卯时生，偏官生印，生于秋季，富足。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁未日癸卯时生，偏官生印，生于冬季，贫寒。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁未日甲辰时生，生于丑月或亥卯未月，印绶、官星具全，贵显。生于夏季，衣禄一般。年月支是辰戌，贵显。年月支是酉午，且行金水运，大贵。"
            ' The 丑卯亥未 month set and the summer set do not overlap. The 辰/戌 pair below adds
            ' independently, so a 戌 month with a 辰 year appends only the pair sentence.
            If (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁未日甲辰时生，生于丑月或亥卯未月，印绶、官星具全，贵显。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁未日甲辰时生，生于夏季，衣禄一般。"
            If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(2) = "戌") Then BaziChart.TextD += "丁未日甲辰时生，年月支是辰戌，贵显。"
            ' This needs the 酉/午 pair in either order plus a 戌 entry.
            If ((BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) = "午")) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁未日甲辰时生，年月支是酉午，且行金水运，大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁未日乙巳时生，如果构成倒冲格，且没有冲破，贵显。年月支是巳亥，官至三四品。年月支是酉丑，与巳合为财局，命主富足。"
            ' The two order-insensitive pairs, 巳/亥 and 酉/丑, share no branch, so at most one
            ' sentence is appended.
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "亥") Then BaziChart.TextD += "丁未日乙巳时生，年月支是巳亥，官运亨通。"
            If (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(4) = "酉" And BaziChart.PillarNames(2) = "丑") Then BaziChart.TextD += "丁未日乙巳时生，年月支是酉丑，与巳合为财局，命主富足。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁未日丙午时生，应败散祖业而后能兴旺。年月干忌讳有壬癸。生于甲申月，月柱中财星、官星、印绶具备；生于辰月，有官库；生于亥月，有官星、印绶，都是大贵之命。"
            ' The test rests on the three tally sums alone, each required to be above zero, with
            ' no month-branch condition. The three pairs are the wealth, official and seal tallies
            ' used in the 丁巳-day 丁未-hour block.
            If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 > 0 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 > 0) Then BaziChart.TextD += "生于甲申月，月柱中财星、官星、印绶具备，大贵之命。"
            ' A 辰 or 亥 month appends one shared sentence.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "生于辰月或亥月，有官星、印绶，大贵之命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁未日丁未时生，以八专禄旺论，早年不利父母妻子，衣禄一般，如果出家为僧道，吉利。如果柱中金水木较多，且行金水运，生活殷实稳定，是大贵之命。"
            ' This uses the three-sum rule from the block above, plus a 戌 entry for the
            ' metal-water luck period.
            If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 > 0 And StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 > 0 And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 > 0) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "柱中金水木较多，且行金水运，生活殷实稳定，是大贵之命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁未日戊申时生，生于巳午位戌月，如果自身健旺，命主贵显。如果年月支是亥卯，与未相合；是辰子，与申相合，皆以贵人命论。"
            ' Besides a 巳, 午, 未 or 戌 month, BaZiPatternDeterminer.PillarIndex must exceed 5, which
            ' the sentence reads as the self being strong. A value of exactly 5 fails.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And BaZiPatternDeterminer.PillarIndex > 5 Then BaziChart.TextD += "丁未日戊申时生，生于巳午未戌月，自身健旺，命主贵显。"
            ' There are two order-insensitive pairs, 卯/亥 and 辰/子. Year 子 with month 辰 appends;
            ' year 子 with month 卯 does not.
            If ((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) = "亥")) Or ((BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(2) = "子")) Then BaziChart.TextD += "丁未日戊申时生，年月支是亥卯或辰子，贵命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁未日己酉时生，柱中能通火气，贵显。遇到卯乙癸等字，不能以贵人命论。"
            ' This needs a 巳 or 午 month and three zero counts: TenGodCounts(2), TenGodCounts(10)
            ' and TwelveStageCounts(4). PendingText links them to the absence of 卯, 乙 and 癸, and
            ' any one non-zero count suppresses the sentence.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And FourPillarsChart.TenGodCounts(2) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TwelveStageCounts(4) = 0 Then BaziChart.TextD += "丁未日己酉时生，柱中通火气，贵显。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁未日庚戌时生，日时相刑。年月支是亥卯，与未合木生印绶；是申子辰则合水生官星，皆主文章，生于午月，午是丁的禄地，如果有子相冲，那就以凶命论。如果年月以土生财，主富足；以财生官，富贵双全。"
            If ((BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) = "卯")) Then BaziChart.TextD += "年月支是亥卯，与未合木生印绶，文章出众。"
            ' This is the 申子辰 set with distinct branches, read as water forming the official star.
            If ((BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰")) And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "是申子辰合水官星，文章出众。"
            ' The tests ElementTotals(4) above 2 and ElementTotals(0) above 1 are independent of
            ' the branch tests and of each other. A chart can therefore collect all four sentences
            ' in this block.
            If FourPillarsChart.ElementTotals(4) > 2 Then BaziChart.TextD += "年月以土生财，主富足。"
            If FourPillarsChart.ElementTotals(0) > 1 Then BaziChart.TextD += "年月以财生官，富贵双全。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁未" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁未日辛亥时生，年月支是亥卯未寅辰午，柱中透出正印、正官的，聪明伶俐，命主贵显；如果行西方运，其位至尊。生于巳月或丑月，官至御史。"
            ' There are three requirements: year and month both in the six-branch set, the two
            ' distinct, and at least one of the StemTenGodFlags entries (0,1), (0,7), (1,7) or
            ' (1,1) true. The flags are Booleans combined with Or.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.StemTenGodFlags(0, 1) Or FourPillarsChart.StemTenGodFlags(0, 7) Or FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(1, 1)) Then BaziChart.TextD += "丁未日辛亥时生，年月支是亥卯未寅辰午，柱中透出正印、正官的，聪明伶俐，命主贵显。"
            ' This month-only test is independent of the set test above.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD += "丁未日辛亥时生，生于巳月或丑月，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁酉日庚子时生，生于辰戌丑未月，为人异常刚强，命主贵显。年月支是辰巳，其位至尊。忌讳的是，生于甲寅月，败散家业而遭惨死；生于癸巳月，惨死他乡；生于乙酉月，受刑而死。"
            ' The 辰戌丑未 test and the 辰/巳 pair both accept a 辰 month, so year 巳 with month 辰 appends
            ' both. The whole-pillar test at the end adds an unfavourable sentence. A 癸巳 month
            ' with a 辰 year also meets the pair test and so gets both kinds of sentence.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "丁酉日庚子时生，生于辰戌丑未月，为人异常刚强，命主贵显。"
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "辰") Then BaziChart.TextD += "丁酉日庚子时生，年月支是辰巳，官运亨通。"
            If (FourPillarsChart.PillarGanZhi(2) = "甲寅" Or FourPillarsChart.PillarGanZhi(2) = "癸巳" Or FourPillarsChart.PillarGanZhi(2) = "乙酉") Then BaziChart.TextD += "丁酉日庚子时生，生于甲寅月或癸巳月乙酉月，此命不吉。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁酉日辛丑时生，年月支是寅卯巳午，自身健旺而且有寄托，命主引文章高雅而得到特殊的宠爱。年月支是申酉戌，财星健旺，此命大吉。年月支是亥子，官星健旺，亦属吉命。"
            ' The 寅卯巳午 set, the 申酉戌 set and the 亥/子 pair share no branch, so at most one of these
            ' sentences is appended.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁酉日辛丑时生，年月支是寅卯巳午，自身健旺而且有寄托，命主因文章高雅而得到特殊的宠爱。"
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁酉日辛丑时生，年月支是申酉戌，财星健旺，此命大吉。"
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) = "子") Then BaziChart.TextD += "丁酉日辛丑时生，年月支是亥子，官星健旺，吉命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁酉日壬寅时生，年月支是亥卯未寅申子，为人聪明机巧，富贵双全，官至御史。是巳午，官至宰相。生于辰月，且行金水运；生于戌月，行东方运，皆主显贵。"
            ' This is a six-branch set with distinct branches. 巳 and 午 are outside it and have
            ' their own pair test below, so the two tests never both append.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁酉日壬寅时生，年月支是亥卯未寅申子，为人聪明机巧，富贵双全。"
            ' A 辰 month needs a 戌 entry here; in the next test, a 戌 month needs a 卯 entry.
            If (BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁酉日壬寅时生，生于辰月，且行金水运，显贵。"
            If (BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "丁酉日壬寅时生，生于戌月，行东方运，显贵。"
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "午") Then BaziChart.TextD += "丁酉日壬寅时生，年月支是巳午，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁酉日癸卯时生，日柱、时柱皆有贵神存在，命主大吉。生于春夏两季，自身健旺，能化鬼为官；生于秋冬两季，自身衰弱，辛苦劳力。生于巳月或戌月，贵显。年月支只有午字或丑字，柱中还可以透出天干庚或己，主人清高尊贵。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁酉日癸卯时生，生于春夏两季，自身健旺，能化鬼为官。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁酉日癸卯时生，生于秋冬两季，自身衰弱，辛苦劳力。"
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "丁酉日癸卯时生，生于戌月，贵显。"
            ' Year and month must both be 午, and PillarNames(1) or PillarNames(3), the indices
            ' this routine compares with stems, must hold 庚 or 己. A 午 month also meets the summer
            ' test above, so both sentences appear.
            If (BaziChart.PillarNames(4) = "午" And BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(1) = "庚" Or BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(1) = "己" Or BaziChart.PillarNames(3) = "己") Then BaziChart.TextD += "丁酉日癸卯时生，年月支只有午，柱中天干透出庚或己，清高尊贵。"
            ' This applies the same rule to both 丑. A 丑 month is outside the seasonal sets and is
            ' not 戌, so this can be its only sentence.
            If (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(1) = "庚" Or BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(1) = "己" Or BaziChart.PillarNames(3) = "己") Then BaziChart.TextD += "丁酉日癸卯时生，年月支只有丑，柱中天干透出庚或己，清高尊贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁酉日甲辰时生，年月支没有戌字，日主荣贵。生于春季，且行南方运，贵显；行北方运，大贵。生午年未月，午未合局，入马化格，命主大贵。"
            ' This appends unless either branch is 戌.
            If (BaziChart.PillarNames(4) <> "戌" And BaziChart.PillarNames(2) <> "戌") Then BaziChart.TextD += "丁酉日甲辰时生，年月支没有戌字，日主荣贵。"
            ' This needs a spring month plus either a 午 or a 子 entry.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "丁酉日甲辰时生，生于春季，且行南方运或北方运，贵显。"
            ' This test is ordered: only year 午 with month 未 matches, not year 未 with month 午.
            If (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "午") Then BaziChart.TextD += "丁酉日甲辰时生，生午年未月，午未合局，入马化格，命主大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁酉日乙巳时生，破败财神而生倒食，如果年月柱中布满金水，或者行金水运，吉利。"
            ' The comparison binds before Or, so this appends when ElementTotals(0) plus
            ' ElementTotals(2) equals exactly 5, or when any entry holds 戌. A sum of 6 with no 戌
            ' entry appends nothing.
            If (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) = 5 Or FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌" Then BaziChart.TextD += "丁酉日乙巳时生，破败财神而生倒食，如果年月柱中布满金水，或者行金水运，吉利。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁酉日丙午时生，对小孩不利。年月支是亥卯未，贵显。是巳酉丑，衣禄一般。是寅午戌，富足。"
            ' The three three-branch sets, each with distinctness, are disjoint, so at most one
            ' sentence appears.
            If (BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支是亥卯未，贵显。"
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "是巳酉丑，衣禄一般。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支是寅午戌，富足。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁酉日丁未时生，以日贵格论。如果生于亥月或卯未寅月，生活殷实。生于寅月，且行金水运，官至光禄大夫或御史。"
            ' A 寅 month with a 戌 entry appends both this sentence and the next.
            If (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "生于亥月或卯未寅月，生活殷实。"
            If (BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then BaziChart.TextD += "生于寅月，且行金水运，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁酉日戊申时生，生于寅月或午戌丑辰未，伤官伤尽为妙，且又入日贵格，命主科举及第，行金水运时，官至光禄大夫。"
            ' Three conditions must all hold: the month in 午戌辰寅丑未, a 戌 entry, and ElementTally23,
            ' 22, 32 and 33 summing to zero. The sentence reads that zero as the hurt-officer
            ' being exhausted.
            If (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally32 + StemBranchRules.ElementTally33 = 0 Then BaziChart.TextD += "丁酉日戊申时生，生于寅月或午戌丑辰未月，伤官伤尽为妙，且又入日贵格，命主学识高，行金水运时，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁酉日己酉时生，此命遇刑害则孤恶，只有月通木火气，才能以吉命论。"
            ' This needs a 寅, 卯, 巳 or 午 month, which the sentence reads as the month carrying
            ' wood-fire qi.
            If (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "丁酉日己酉时生，月通木火气，吉命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁酉日庚戌时生，以日贵格论，显贵，且技艺精湛，有计谋，但时日相害，因此兄弟不和。生于秋季，官只五六品。"
            ' This is an autumn month test only, with no luck-period condition.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "生于秋季，官运不错。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁酉" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁酉日辛亥时生，柱中有天乙贵人，且有印绶扶助，贵显。生于子月，行东方运，官至御史。柱中有巳丑，与酉合金生财；或有卯未与亥合木生印绶，且又透出财星或官星、印绶，皆主大贵。"
            ' This needs a 子 month with a 卯 entry for the eastern luck period.
            If (BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "生于子月，行东方运，官运不错。"
            ' This needs the 巳/丑 pair in either order and at least one of TenGodInStems entries 1,
            ' 2, 7 and 8. The 卯/未 test below uses the same four entries.
            If ((BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "巳")) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2) Or FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then BaziChart.TextD += "柱中有巳丑，与酉合金生财，命主大贵。"
            If ((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "卯")) And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2) Or FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then BaziChart.TextD += "柱中有卯未与亥合木，且又透出财星或官星、印绶，命主大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "庚子") Then
            PendingText = "丁亥日庚子时生，五十岁以后方可兴旺发达。生于辰戌丑未月，吉利。年月支是寅午，贵显。忌讳的是，生于庚寅、庚申月，惨死；生于辛酉月，败散家业。"
            ' A 庚申 or 辛酉 month has a branch outside the 辰戌丑未 set, so it gets only the unfavourable
            ' sentence. A 庚寅 month with a 午 year also meets the 寅/午 pair.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "生于辰戌丑未月，吉利。"
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD += "年月支是寅午，贵显。"
            If (FourPillarsChart.PillarGanZhi(2) = "庚寅" Or FourPillarsChart.PillarGanZhi(2) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "辛酉") Then BaziChart.TextD += "生于庚寅、庚申、辛酉月，命主不吉。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "辛丑") Then
            PendingText = "丁亥日辛丑时生，生于春季，以印绶格论，此是吉命。生于秋季，能通火气，亦以吉命论。生于夏季，自身太旺，是凶命。生于冬季，官煞两旺，吉利。生于未月或戌月，冲开墓库，命主富裕。"
            ' The five month sets are disjoint, and 辰 and 丑 months append nothing.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁亥日辛丑时生，生于春季，以印绶格论，此是吉命。"
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "丁亥日辛丑时生，生于秋季，能通火气，吉命。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁亥日辛丑时生，生于夏季，自身太旺，此命不吉。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "丁亥日辛丑时生，生于冬季，官煞两旺，吉利。"
            If (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD += "丁亥日辛丑时生，生于未月或戌月，冲开墓库，命主富裕。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "壬寅") Then
            PendingText = "丁亥日壬寅时生，以日贵格论，官星、印绶具全，文才横溢。生于子月，命主大贵，如果遇到化合即是凶命。 "
            ' Only a 子 month appends.
            If (BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "生于子月，命主大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "癸卯") Then
            PendingText = "丁亥日癸卯时生，生于卯月，以印绶格论，官至郎中。寅月或午月，官至五六品。"
            ' The 卯-month and 寅/午-month tests are exclusive of each other.
            If (BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁亥日癸卯时生，生于卯月，以印绶格论，官运亨通。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁亥日癸卯时生，寅月或午月，官运不错。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "甲辰") Then
            PendingText = "丁亥日甲辰时生，以日贵格论，官禄得位，必定兴旺发达。年月支是申辰，大贵。生于午月，且行东北运；生于辰月，行北方运，皆主大贵。"
            ' There are three tests: the 申/辰 pair, a 午 month with a 丑 entry, and a 辰 month with a
            ' 子 entry. A 辰 month with a 申 year and a 子 entry gets two sentences.
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD += "年月支是申辰，大贵。"
            If (BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑")) Then BaziChart.TextD += "生于午月，且行东北运，大贵。"
            If BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "生于辰月，行北方运，大贵。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "乙巳") Then
            PendingText = "丁亥日乙巳时生，时日相冲，伤妻害子。柱中有巳酉丑合金局，或申子辰合水局，且财神、官星都有用，那就以富贵双全之命论定。 "
            ' The pair test covers 酉 and 丑; the 巳 of the 巳酉丑 set is the one in the hour pillar 乙巳.
            If (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD += "柱中有巳酉丑合金局，富贵之命。"
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "柱中有申子辰合水局，富贵之命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "丙午") Then
            PendingText = "丁亥日丙午时生，生于子月，且行金水运，官至郎中。年月支是申酉丑，都以吉命论。"
            ' This needs a 子 month with a 戌 entry. The 申酉丑 set below is tested independently, with
            ' distinct branches.
            If (BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "丁亥日丙午时生，生于子月，且行金水运，吉命。"
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月支是申酉丑，吉命。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "丁未") Then
            PendingText = "丁亥日丁未时生，生于卯月，与亥未合为印绶局，此命贵显而且长寿。生于申月，财星与官星健旺，或生于亥月，官星健旺，都以吉命论。生于夏季，丁火生旺，虽任儒官，难免有些孤寒。 "
            ' The month tests are exclusive. 卯, 申, 亥, 巳 and 午 months append; other months do not.
            If (BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "丁亥日丁未时生，生于卯月，与亥未合为印绶局，此命贵显而且长寿。"
            If (BaziChart.PillarNames(4) = "申") Then BaziChart.TextD += "丁亥日丁未时生，生于申月，财星与官星健旺，吉命。"
            If (BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "丁亥日丁未时生，或生于亥月，官星健旺，吉命。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "丁亥日丁未时生，生于夏季，丁火生旺，虽任儒官，难免有些孤寒。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "戊申") Then
            PendingText = "丁亥日戊申时生，日时相害，对妻子儿女不利。生逢月令，且通身旺运的，命主贵显。年月柱是戊戌、丁巳，火土太重，易患目疾。"
            ' This needs a 巳 or 午 month with a 辰 entry, which the sentence reads as a luck period
            ' that strengthens the self.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "生逢月令，且通身旺运的，命主贵显。"
            ' Both the year and month pairs are compared in full, so only a 戊戌 year with a 丁巳
            ' month matches.
            If FourPillarsChart.PillarGanZhi(1) = "戊戌" And FourPillarsChart.PillarGanZhi(2) = "丁巳" Then BaziChart.TextD += "年月柱是戊戌、丁巳，火土太重，易患目疾。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "己酉") Then
            PendingText = "丁亥日己酉时生，此命算来不顺遂。如果年月柱有戊己丙丁，官至郎中，有权有势；有卯甲乙寅，且行西北运，贵显。"
            ' ElementTotals(1) of at least 2 must come with a 戌 entry. The next test needs
            ' ElementTotals(3) and ElementTotals(4) both at least 2.
            If FourPillarsChart.ElementTotals(1) >= 2 And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "年月柱有卯甲乙寅，且行西北运，贵显。"
            If FourPillarsChart.ElementTotals(3) >= 2 And FourPillarsChart.ElementTotals(4) >= 2 Then BaziChart.TextD += "年月柱有戊己丙丁，官至郎中，有权有势。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "庚戌") Then
            PendingText = "丁亥日庚戌时生，以日贵格论，年月支是巳酉丑，官至四五品；是寅卯亥，且行火金运，位居六卿。"
            ' The 巳酉丑 set needs distinct branches. The 寅卯亥 set below also needs a 未 entry, read as
            ' the fire-metal luck period.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "丁亥日庚戌时生，以日贵格论，年月支是巳酉丑，官运亨通。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD += "丁亥日庚戌时生，以日贵格论，是寅卯亥，且行火金运，官运亨通。"
        End If
        If (FourPillarsChart.PillarGanZhi(3) = "丁亥" And FourPillarsChart.PillarGanZhi(4) = "辛亥") Then
            PendingText = "丁亥日辛亥时生，以日贵格论，且官星、财星、印绶齐全，又逢月令，贵显。有卯未与亥合印局，大贵。"
            ' This needs a 巳 or 午 month and ElementTally24 plus ElementTally21 of at least 2. The
            ' 卯/未 pair below is tested independently.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 >= 2) Then BaziChart.TextD += "丁亥日辛亥时生，以日贵格论，且官星、财星、印绶齐全，又逢月令，贵显。"
            If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "卯") Then BaziChart.TextD += "丁亥日辛亥时生，以日贵格论，有卯未与亥合印局，大贵。"
        End If
    End Sub

End Module
