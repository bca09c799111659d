' Builds fortune text for charts whose day stem is 壬. BuildHourReading compares the day and hour
' pillars in FourPillarsChart.PillarGanZhi(3) and (4) against fixed stem-branch pairs. The
' matching block sets PendingText to a full passage, then appends a short verdict sentence to
' BaziChart.TextD for each sub-rule the chart meets. Sub-rules read the year and month entries of
' BaziChart.PillarNames, the cells of FourPillarsChart.SplitCharacters, and tallies on
' FourPillarsChart and StemBranchRules, so all of these must be filled before the call. Nothing
' here resets TextD, so each call only adds to whatever it already holds.
Partial Module DayPillarReadings

    ''' <summary>
    ''' The body is a flat run of independent If blocks, one per day/hour pair. Six day pillars (壬子,
    ''' 壬寅, 壬辰, 壬午, 壬申, 壬戌) each take the twelve hour pillars 庚子 through 辛亥, giving 72 blocks. Every
    ''' block tests a different pair, so at most one outer condition is true per call. A chart whose
    ''' day pillar is none of the six leaves both PendingText and TextD untouched. The inner checks
    ''' inside a block are not exclusive, so one chart can append several sentences.
    ''' </summary>
    Public Sub BuildHourReading()
        ' Across all blocks, PillarGanZhi(2) is used as the month pillar, because its matches name
        ' months such as 辛巳月. PillarGanZhi(1) is used as the year pillar (see the 甲午 check in the
        ' 壬戌日癸卯时 block). In BaziChart.PillarNames, entries 1 and 2 are used as the year stem and
        ' branch, and 3 and 4 as the month stem and branch, matching how each appended sentence
        ' labels them.
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            ' PendingText gets the whole passage by plain assignment, replacing any earlier value.
            ' TextD, by contrast, only grows through &=, so the two end up with different contents
            ' for the same chart.
            PendingText = "壬子日庚子时生，若生在辰戌丑未月，属于杂气财官格；生在巳酉丑申月，是印绶格，命主坐于厚土之地，都是贵命。若生在寅月，行金运或水运，则是在朝廷做高官的命。生在午月，行西方运，命主可做到六品官，但若行北方子运，则是遭破败的凶命。若是四柱地支都是子字，日柱壬水也无比肩，羊刃太盛，命主贫凶。也有一种说法，命主少年时富，35岁以后生活困苦，晚年又大富。忌讳生在辛巳月、辛亥月、甲子月，这些都是凶恶刑死的命。"
            ' Month-branch sets are written as chains of Or on PillarNames(4). In this 壬子日庚子时
            ' block a 丑 month matches only this check, because the set tested next is 巳, 酉, 申.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬子日庚子时生，生在辰戌丑未月，属于杂气财官格，贵命。"
            End If
            ' This check is separate from the 辰戌丑未 test above. The two sets share no branch, so a
            ' chart gets at most one of these two sentences.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "壬子日庚子时生，生在巳酉申月，是印绶格，贵命。"
            End If
            ' The remark about running metal or water luck depends on finding 戌 in column 2 of any
            ' of SplitCharacters rows 2 to 5. A 寅 month with no 戌 in those four cells appends
            ' nothing. Every later sentence about running a direction's or element's luck uses the
            ' same four-cell scan, each with its own branch.
            If BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "壬子日庚子时生，生在寅月，行金运或水运，官运不错。"
            End If
            ' Same scan shape as above, this time for 酉 with a 午 month. Both conditions must hold,
            ' so a 午 month alone adds nothing.
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD &= "壬子日庚子时生，生在午月，行西方运，命主官运不错。"
            End If
            ' The outer test already fixes the day and hour branches as 子. Requiring 子 for both
            ' year and month therefore means all four branches are 子, the chart this sentence
            ' describes.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬子日庚子时生，地支都是子，羊刃太盛，命主过旺不利。"
            End If
            ' This compares whole month-pillar strings, so 辛巳 matches while 癸巳 does not. It runs
            ' independently of the month-branch checks, so a 辛巳 month also triggers the 巳 sentence
            ' above, and TextD receives both a favorable and an unfavorable verdict.
            If FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "辛亥" Or FourPillarsChart.PillarGanZhi(2) = "甲子" Then
                BaziChart.TextD &= "壬子日庚子时生，生在辛巳月、辛亥月、甲子月，命主不吉。"
            End If
        End If
        ' For 壬子日辛丑时 the month sets overlap. A 丑 month meets both the 辰戌丑未 and 巳酉丑 checks and
        ' appends two sentences. A 戌 month meets both the first check and the 寅午戌 check further
        ' down.
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬子日辛丑时生，生于巳酉丑月，属于印绶格，主人多受父母恩荫。生于申月，行火土运，主人可在朝廷做官，有权势。生于辰戌丑未月，柱中便有了官星或印绶，主人富有、豪放，天下闻名。生于寅午戌月，财星破格，官禄印绶又不成局，则是平常的命。若是生于亥申年月，主人命贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬子日辛丑时生，生于辰戌丑未月，柱中便有了官星或印绶，主人富有、豪放，天下闻名。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬子日辛丑时生，生于巳酉丑月，属于印绶格，主人多受父母恩荫。"
            End If
            ' The fire-earth luck wording is tied to a 午 in any scanned branch cell, together with
            ' a 申 month.
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "壬子日辛丑时生，生于申月，行火土运，主人位重权高。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬子日辛丑时生，生于寅午戌月，财星破格，官禄印绶又不成局，则是平常的命。"
            End If
            ' VB gives And higher precedence than Or, so this reads as (year 亥 and month 申) or
            ' (year 申 and month 亥). Either order of the two branches qualifies. A chart with 亥 in
            ' both places, or 申 in both, does not.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "壬子日辛丑时生，生于亥申年月，主人命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            ' The passage mentions the pure-子 pattern, but only the two checks below decide what
            ' reaches TextD.
            PendingText = "壬子日壬寅时生，四柱子字纯一，年月柱无午字与子字冲破，即入飞天格局，命主富贵。年柱或月柱是寅卯巳申酉戌亥，都是贵命。"
            ' This needs a 子 month and a sum of exactly zero across
            ' StemBranchRules.ElementTally23, 22, 26 and 30. Any single nonzero tally blocks the
            ' sentence. For example, tallies 0, 0, 1, 0 sum to 1 and nothing is appended.
            If BaziChart.PillarNames(4) = "子" And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 Then
                BaziChart.TextD &= "壬子日壬寅时生，子月，柱无财官，入飞天格局，命主富贵。"
            End If
            ' Both year and month branches must be in the seven-branch set, and they must differ.
            ' Year 寅 with month 申 appends. Year 寅 with month 寅 does not, and neither does year 寅
            ' with month 午, because 午 is outside the set.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD &= "壬子日壬寅时生，年柱或月柱是寅卯巳申酉戌亥，都是贵命。"
            End If
        End If
        ' For 壬子日癸卯时 only PendingText is set. No sub-rule appends to TextD for this pair, so TextD
        ' is left exactly as it was.
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬子日癸卯时生，子卯相刑，对妻子不利，但有贵人提携，所以这是财帛充裕，性格朴实的命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬子日甲辰时生，年支和月支都是辰字，入飞天禄马格，如无冲破，主人可官至六卿。生在巳酉月也是大贵的命，生于亥月命主也贵。"
            ' 辰 must appear in both the year and the month position. A single 辰 in either place is
            ' not enough.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬子日甲辰时生，年支和月支都是辰字，入飞天禄马格，主人官运亨通。"
            End If
            ' This check is independent of the previous one. A chart with a 辰 year and 辰 month
            ' appends only the first sentence, while year 辰 with month 亥 appends only this one.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "壬子日甲辰时生，生在巳酉亥月，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬子日乙巳时生，命贵，但却性格刚强，不允许别人触犯，因此很难成为温柔的妻子和孝顺的子女。生于戌年戌月，柱中煞星纯粹，有木制伏，行木运或金运，是可做三品高官的贵命。"
            ' Both year and month branches must be 戌. The wood and luck wording in the sentence is
            ' not checked separately.
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "生于戌年戌月，柱中煞星纯粹，有木制伏，行木运或金运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬子日丙午时生，主人正直秉公，孤傲清高，命贵。生于子午年月，子字相重不杂，入水火既济格，命主官至一品。"
            ' Under the And-before-Or precedence this is (year 子 and month 午) or (year 午 and month
            ' 子). A chart whose year and month branches are both 子 does not qualify.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "生于子午年月，子字相重不杂，入水火既济格，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬子日丁未时生，月令通木气，贵。月令通金气者，富。月令通火气或土气者，富贵双全。火土之气都不通，而行火土之运，也是吉命。"
            ' Months are grouped by the element each sentence names: 寅 and 卯 here, 申 and 酉 next,
            ' then 巳, 午, 未, 戌. The three sets are disjoint, so at most one sentence is added.
            ' Months such as 子 or 辰 add none.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬子日丁未时生，月令通木气，命贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬子日丁未时生，月令通金气，富命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬子日丁未时生，月令通火气或土气，富贵双全。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬子日戊申时生，子为壬水羊刃，戊土为壬水之煞，有贵人提携，生于巳午年月，主人是朝廷中有权势的高官。"
            ' The second half lists the month test first, but it is the same either-order pairing
            ' of 巳 and 午 across year and month.
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) = "午" Then
                BaziChart.TextD &= "生于巳午年月，主人是朝廷中有权势的高官。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬子日己酉时生，生于春者，命平凡，生于夏者，命吉，生于秋者普通，生于冬者，命兴旺。若是卯月生，主人便是贪好酒色之辈。"
            ' Each season is mapped to two month branches: spring 寅卯, autumn 申酉, summer 巳午, winter
            ' 亥子. Months 辰, 未, 戌 and 丑 fall in no season and append nothing. The four checks are
            ' mutually exclusive.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬子日己酉时生，生于春季，平凡。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬子日己酉时生，生于秋者普通。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬子日己酉时生，生于夏者，命吉。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬子日己酉时生，生于冬者，命兴旺。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬子日庚戌时生，因名利而进退不定，生于庚辛年月，命贵。生于辰丑年月，丑戌刑而辰戌冲；生于酉月，酉戌破害，财库可以为用；生于巳午年月，财官具旺，这些都吉。"
            ' Here PillarNames(1) and (3) are compared with stems. One of 庚 and 辛 must be the year
            ' stem and the other the month stem. A 庚 year with a 庚 month fails, as does any pair
            ' involving another stem.
            If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(3) = "辛" Or BaziChart.PillarNames(3) = "庚" And BaziChart.PillarNames(1) = "辛" Then
                BaziChart.TextD &= "生于庚辛年月，命贵。"
            End If
            ' This tests branches in either order: year 辰 with month 丑, or year 丑 with month 辰. It
            ' is independent of the stem test above, so a chart can collect both sentences.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "生于辰丑年月，丑戌刑而辰戌冲，吉命。"
            End If
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "生于巳午年月，财官具旺，吉命。"
            End If
            ' A 酉 month is tested on its own. It can add this sentence alongside the stem-based
            ' sentence, but not alongside the 巳午 one, since that pair needs a 巳 or 午 month.
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生于酉月，酉戌破害，财库可以为用，吉命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬子" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬子日辛亥时生，主人的父母都不得善终，福气发得较迟，难得富命。生于亥卯年月，以文章而知名升迁，是大贵的命。"
            ' Either order of 亥 and 卯 between year and month qualifies. 亥 in both places does not.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "生于亥卯年月，以文章而知名升迁，是大贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            PendingText = "壬寅日庚子时生，命贵但有刑凶。生于辰戌丑未月，属于杂气财官，生在巳申酉月，则入印绶格，都是贵命。忌乙巳月、丁酉月、乙亥月，此三月不是命主刑凶，就是破祖。"
            ' For 壬寅日庚子时, a 巳 month satisfies the 巳申酉 check below. If the month pillar is 乙巳, the
            ' unfavorable sentence is appended too, so both verdicts sit side by side in TextD.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰戌丑未月，属于杂气财官，贵命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生在巳申酉月，则入印绶格，贵命。"
            End If
            ' Whole-pillar comparison on the month: only 乙巳, 丁酉 and 乙亥 match. A 丁酉 month therefore
            ' also triggers the 酉 sentence above.
            If FourPillarsChart.PillarGanZhi(2) = "乙巳" Or FourPillarsChart.PillarGanZhi(2) = "丁酉" Or FourPillarsChart.PillarGanZhi(2) = "乙亥" Then
                BaziChart.TextD &= "生在乙巳月、丁酉月、乙亥月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬寅日辛丑时生，生于丑月，属于杂气印绶，吉利，生于辰月或巳月，煞星强旺，又无制伏，财神官星则衰弱，命主艰辛困苦。"
            ' A 丑 month and a 辰 or 巳 month are disjoint, so exactly one of these two sentences is
            ' appended when the month is 丑, 辰 or 巳, and none otherwise.
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬寅日辛丑时生，生于丑月，属于杂气印绶，吉利。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬寅日辛丑时生，生于辰月或巳月，煞星强旺，又无制伏，财神官星则衰弱，命主艰辛困苦。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            PendingText = "壬寅日壬寅时生，属于壬趋艮格，艮为山象，寅中戊土厚实成方，故曰山明水秀，人命值此，必做高官。年月支为巳亥，主人可做三品武职大官，生活富足，性格诚实。若生在寅年午月，行北方水运，也是挂金衣紫绶的高官。生在巳月，行西北运，命贵。生月是辰戌丑未，也是吉命。四支都是寅字，最吉。还有一说认为，本命中年时贵，五十岁以后有大为难。"
            ' Either order of 巳 and 亥 between year and month qualifies, following the
            ' And-before-Or grouping.
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "年月支为巳亥，主人官运亨通，生活富足，性格诚实。"
            End If
            ' Three conditions must all hold: year 寅, month 午, and a 子 in one of the four scanned
            ' branch cells. This block uses 子 for the northern-water luck.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD &= "生在寅年午月，行北方水运，主人官运亨通。"
            End If
            ' This scans for 戌 with a 巳 month. A 巳 month without 戌 in the scanned cells appends
            ' nothing, even though the earlier 巳亥 check may already have fired.
            If BaziChart.PillarNames(4) = "巳" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "生在巳月，行西北运，命贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生月是辰戌丑未，吉命。"
            End If
            ' Only the year and month branches are tested here. The outer test already makes the
            ' day and hour branches 寅, so passing means all four are 寅. Such a chart gets this
            ' sentence but not the 巳亥 one.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "年月支都是寅，最为吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬寅日癸卯时生，属于背财败禄，命主一生有成有败。生在子年子月，命贵。生在巳月，财官寅巳虽然相刑，但仍是贵命。生在辰戌丑未，官星煞神制伏羊刃，造命皆吉。"
            ' A 巳 month and a 子 year with 子 month cannot both hold, and neither overlaps the 辰戌丑未
            ' set below. At most one of the three sentences is appended.
            If BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "生在巳月，财官寅巳虽然相刑，但仍是贵命。"
            End If
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "生在子年子月，命贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生在辰戌丑未，官星煞神制伏羊刃，吉命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬寅日甲辰时生，生在巳月入偏官格，不冲无破，命主贵显。生于午月入正官格，命贵。若局中辰卯齐全，运行东方，命主年少即能科举及第，荣华贵显。"
            ' This needs a 巳 month and a year branch other than 亥, 申 or 戌. Those three exclusions
            ' are how this test encodes the passage's 'no clash, no break'. For example, year 亥
            ' with month 巳 appends nothing.
            If BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) <> "亥" And BaziChart.PillarNames(2) <> "申" And BaziChart.PillarNames(2) <> "戌" Then
                BaziChart.TextD &= "壬寅日甲辰时生，生在巳月入偏官格，不冲无破，命主贵显。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬寅日甲辰时生，生于午月入正官格，命贵。"
            End If
            ' This needs a 卯 month and a 卯 in some scanned branch cell. The passage's 辰 condition
            ' is not tested.
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD &= "壬寅日甲辰时生，卯月，运行东方，命主学业优异，荣华贵显。"
            End If
        End If
        ' For 壬寅日乙巳时 only PendingText is set. TextD is unchanged.
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬寅日乙巳时生，性情孤僻高傲，不利妻子，若是出家当和尚或道士，便是富贵之命。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬寅日丙午时生，生于寅午戌月，属于财星格，忌日主身弱，主人最好出家当和尚或道士，这样才命吉。秋月出生，入印绶格。冬生者身旺，若行金运或火运，可做高官。"
            ' This is the 寅午戌 group; the 申酉 and 亥子 checks below are disjoint from it. The winter
            ' sentence additionally needs 未 in a scanned cell.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬寅日丙午时生，生于寅午戌月，属于财星格，主人与宗教有缘。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬寅日丙午时生，秋月出生，入印绶格，吉命。"
            End If
            ' Parentheses keep the 亥-or-子 month test grouped before the And with the 未 scan. A 子
            ' month with no 未 cell appends nothing.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "壬寅日丙午时生，冬生者身旺，若行金运或火运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬寅日丁未时生，丁壬相化为木，亥卯寅未等月出生，命贵。"
            ' The four months 亥, 卯, 寅, 未 share a single sentence. Other months add nothing for
            ' this pair.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬寅日丁未时生，丁壬相化为木，亥卯寅未月出生，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬寅日戊申时生，寅申相冲，主人孤独，为僧道则吉。如果生于寅午戌月，主人是朝廷中有权势的高官。"
            ' The same three branches as the passage's 寅午戌, listed in a different order. Only the
            ' month is tested.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬寅日戊申时生，生于寅午戌月，主人官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬寅日己酉时生，主人大富贵，喜月令通水气，行官运，命贵，但好拈花若草，是风流人物。"
            ' Only 亥 and 子 months count as carrying water for this sentence.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "月令通水气，行官运，命贵，但好拈花惹草，是风流人物。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬寅日庚戌时生，刑克妻子儿女。春天生者命平常，夏冬生者命吉。生于辰丑未月，命贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "春天生者命平常。"
            End If
            ' Summer and winter share one check, so 亥, 子, 巳 and 午 all append the same sentence. 辰,
            ' 丑 and 未 go to the next check, and 寅 and 卯 to the one above.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "夏冬生者命吉。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰丑未月，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬寅" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬寅日辛亥时生，在坎坷艰辛中发福。生于未月，是杂气财官，主人质朴诚实，中年时发贵。生于亥月，行东南运，是主掌一方的高官贵命。"
            If BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于未月，是杂气财官，主人质朴诚实，中年时发贵。"
            End If
            ' This needs a 亥 month and 辰 in a scanned cell. A 未 month goes only to the check
            ' above.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "生于亥月，行东南运，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            PendingText = "壬辰日庚子时生，若生在寅月或午月，财星旺盛，生在辰戌丑未月，官星强旺，命主皆吉。若日支辰字纯一，天干透出庚壬，属于壬骑龙背格，主人大贵。忌丙辰月，生于此月者主人夭折。又忌丁未月，生于此月破祖身孤，生于辛丑月则大破刑凶。"
            ' 寅 and 午 months, and the 辰戌丑未 months, fall in separate sets. Neither overlaps the
            ' other, but either can combine with the pillar-based checks below.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬辰日庚子时生，生在寅月或午月，财星旺盛，吉命。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬辰日庚子时生，生在辰戌丑未月，官星强旺，吉命。"
            End If
            ' LifeStageCalculator.GetBranchElement must return something other than 土 for both the
            ' month branch and the year branch. FourPillarsChart.TenGodCounts(7) and (9) must each
            ' be exactly 1. A count of 2 in either slot blocks the sentence, as does an earth year
            ' or month branch.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) <> "土" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) <> "土" And FourPillarsChart.TenGodCounts(7) = 1 And FourPillarsChart.TenGodCounts(9) = 1 Then
                BaziChart.TextD &= "壬辰日庚子时生，日支辰字纯一，天干透出庚壬，属于壬骑龙背格，主人大贵。"
            End If
            ' Whole month-pillar match. A 丙辰 or 辛丑 month also satisfies the 辰戌丑未 check above, so
            ' favorable and unfavorable sentences are both appended.
            If FourPillarsChart.PillarGanZhi(2) = "丙辰" Or FourPillarsChart.PillarGanZhi(2) = "丁未" Or FourPillarsChart.PillarGanZhi(2) = "辛丑" Then
                BaziChart.TextD &= "壬辰日庚子时生，生在丙辰、丁未月、辛丑月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬辰日辛丑时生，生于辰戌丑未月，属杂气财官印绶，皆吉。生于春天，命主平常，生于夏天，可享财禄，生于秋天，命造吉祥，但其中也有凶命。生于冬天日主身旺，要行南方火运才能显达。"
            ' Season tests: spring 寅卯, the 辰戌丑未 group, summer 巳午, autumn 申酉, and winter 亥子 plus a
            ' 午 scan. These five month sets are disjoint, so a chart gets at most one of these
            ' sentences.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬辰日辛丑时生，生于春天，命主平常。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬辰日辛丑时生，生于辰戌丑未月，属杂气财官印绶，皆吉。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬辰日辛丑时生，生于夏天，可享财禄。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬辰日辛丑时生，生于秋天，命造吉祥。"
            End If
            ' The winter sentence needs 午 in one of the scanned cells as well as a 亥 or 子 month.
            ' Without the 午, winter charts append nothing.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "壬辰日辛丑时生，生于冬天日主身旺，行南方火运显达。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            PendingText = "壬辰日壬寅时生，柱中辰字纯一，入壬骑龙背格，天干无丙丁火和戊己土，行运遇有比肩壬水，主人大贵。柱中寅字纯一则大富。生于卯月或戌月，行木运或金运，主人是做三品或五品的贵命。若生在午月，则是普通的命。"
            ' ElementTotals(4) plus ElementTotals(3) must equal exactly 1, and 壬 must appear in
            ' column 1 of some row 2 to 5. Column 1 is compared with a stem here, where column 2
            ' elsewhere is compared with branches. For example, totals 1 and 0 pass, while 1 and 1
            ' do not.
            If FourPillarsChart.ElementTotals(4) + FourPillarsChart.ElementTotals(3) = 1 And (FourPillarsChart.SplitCharacters(2, 1) = "壬" Or FourPillarsChart.SplitCharacters(3, 1) = "壬" Or FourPillarsChart.SplitCharacters(4, 1) = "壬" Or FourPillarsChart.SplitCharacters(5, 1) = "壬") Then
                BaziChart.TextD &= "壬辰日壬寅时生，柱中辰字纯一，入壬骑龙背格，天干无丙丁火和戊己土，行运遇有比肩壬水，主人大贵。"
            End If
            ' Year and month both 寅, with the hour already 寅 from the outer test.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬辰日壬寅时生，柱中寅字纯一，大富。"
            End If
            ' 卯 or 戌 month. The wood-or-metal luck in the sentence is not scanned for here.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬辰日壬寅时生，生于卯月或戌月，行木运或金运，官运不错。"
            End If
            ' A 午 month is disjoint from the 卯 and 戌 months above, so it adds only this sentence,
            ' plus the pillar-based ones if they hold.
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬辰日壬寅时生，生在午月，普通之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬辰日癸卯时生，若是月令得时，通气身旺，遇见土、金制伏羊刃，行财运，命贵。"
            ' Three-way conjunction. StemBranchRules.ElementTally23 plus 22 must be at least 2,
            ' the month must be 亥 or 子, and 午 must appear in a scanned cell. Tallies 1 and 1 with
            ' a 子 month and a 午 cell append. Tallies 1 and 0 do not.
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 2 And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "壬辰日癸卯时生，月令得时，通气身旺，遇见土、金制伏羊刃，行财运，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬辰日甲辰时生，又生于辰月，为壬骑龙背格，命主大贵。生于寅月，也是不贵即富的命。生于戌月，属于杂气财官，辰戌相冲将命主辰库冲开，这是上等好命。生于子月，不利父背和兄弟，自己也是成败不定的命。生于未月，行金运或水运，命贵。"
            ' Five single-month checks, each on a different branch, so exactly one sentence is
            ' added for months 辰, 寅, 戌, 子 or 未 (the last with a 戌 scan), and none otherwise.
            If BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬辰日甲辰时生，又生于辰月，为壬骑龙背格，命主大贵。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬辰日甲辰时生，生于寅月，不贵即富。"
            End If
            If BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬辰日甲辰时生，生于戌月，属于杂气财官，辰戌相冲将命主辰库冲开，这是上等好命。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬辰日甲辰时生，生于子月，不利父辈和兄弟，自己也是成败不定的命。"
            End If
            ' A 未 month also needs 戌 in a scanned cell. A 未 month without it appends nothing for
            ' this pair.
            If BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "壬辰日甲辰时生，生于未月，行金运或水运，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬辰日乙巳时生，生于春天是普通的命，生于夏月是命中有财，生于秋天则主人稳健塌实，冬天出生则无救助，主人贫苦。"
            ' Season mapping as elsewhere, with four disjoint checks. The winter sentence appended
            ' here is milder than the passage's wording.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬辰日乙巳时生，生于春天是普通的命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬辰日乙巳时生，生于夏月是命中有财。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬辰日乙巳时生，生于秋天则主人稳健塌实。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬辰日乙巳时生，冬天出生，此命一般。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬辰日丙午时生，生于寅午戌月，财神兴旺，主人大贵。"
            ' The 寅午戌 months, listed in a different order, share the one sentence.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬辰日丙午时生，生于寅午戌月，财神兴旺，主人大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬辰日丁未时生，生于辰月，属于壬骑龙背，主人贵显。生于寅月，妻重子荣。申子年月出生，与辰为三合构成水局，日主壬水太旺无依托，主人大多贫困克妻。"
            ' 辰 and 寅 months each get their own sentence. The year/month pair test below is
            ' independent of them.
            If BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬辰日丁未时生，生于辰月，属于壬骑龙背，主人贵显。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬辰日丁未时生，生于寅月，显贵。"
            End If
            ' Either order of 申 and 子 between year and month. Because 申 and 子 cannot be the month
            ' at the same time as 辰 or 寅, this never combines with the two checks above.
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "壬辰日丁未时生，申子年月出生，与辰为三合构成水局，日主壬水太旺无依托，则不利配偶，求财艰难。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬辰日戊申时生，生于戌月，年轻时即可登科，做主掌某方面的大官。若生于寅卯丑申子午等年月，造命极贵，可在武职上做一品高官。"
            If BaziChart.PillarNames(4) = "戌" Then
                ' Only the month is tested for the 戌 sentence. The set test below excludes 戌, so
                ' the two never fire together.
                BaziChart.TextD &= "壬辰日戊申时生，生于戌月，学业优异，仕途顺利。"
            End If
            ' Both year and month branches must fall in the six-branch set and differ. Year 申 with
            ' month 子 appends; year 子 with month 子 does not.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD &= "壬辰日戊申时生，生于寅卯丑申子午等年月，造命极贵，从事武职显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬辰日己酉时生，好命。若月柱与日柱同，入壬骑龙背格，主人大贵。生于巳月，行东北运，命贵。"
            ' The whole month pillar is compared with 壬辰, the same string as this block's day
            ' pillar, rather than branches alone.
            If FourPillarsChart.PillarGanZhi(2) = "壬辰" Then
                BaziChart.TextD &= "月柱与日柱同，入壬骑龙背格，主人大贵。"
            End If
            ' This needs a 巳 month and 丑 in a scanned cell.
            If BaziChart.PillarNames(4) = "巳" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "生于巳月，行东北运，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬辰日庚戌时生，生于夏者不贵即富，生于春者普通之命，生于秋者一生安稳，生于冬者辛勤劳苦，或者出家当和尚和道士，则是有财避难的命。"
            ' Four disjoint season checks, so at most one sentence is added. 辰, 未, 戌 and 丑 months
            ' add nothing.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬辰日庚戌时生，生于夏者不贵即富。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬辰日庚戌时生，生于春者普通之命。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬辰日庚戌时生，生于秋者一生安稳。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬辰日庚戌时生，生于冬者辛勤劳苦。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬辰" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬辰日辛亥时生，清秀贵达，但不得善终。生于午月，天干没有己土，便能仕途亨达，如果有甲木合化己土，这是去官留煞，贵至三四品高官。生于酉月，也是贵命。"
            ' FourPillarsChart.TenGodCounts(6) = 0 together with a 午 month stands for the
            ' sentence's 'no 己 in the stems'. A count of 1 or more blocks it. The passage's 甲
            ' combination case is not tested.
            If BaziChart.PillarNames(4) = "午" And FourPillarsChart.TenGodCounts(6) = 0 Then
                BaziChart.TextD &= "生于午月，天干没有己土，便能仕途亨达。"
            End If
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生于酉月，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            PendingText = "壬午日庚子时生，时日子午相冲，主人少有男孩而多生女孩。生在丑未月者，行南方火运则是富贵命。若生在其他年月，可从其他贵命中推看。忌甲午月、癸酉月、辛亥月，甲午月刑凶多是非，癸酉月大受迫害而流离不得善终，辛亥月主人恶死。"
            ' The 丑-or-未 month test is grouped before the And with the 午 scan. An 丑 month without
            ' a 午 cell appends nothing.
            If (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "生在丑未月者，行南方火运是富贵命。"
            End If
            ' Whole month-pillar match. These months do not overlap the 丑未 check above, so at most
            ' one of the two sentences is added.
            If FourPillarsChart.PillarGanZhi(2) = "甲午" Or FourPillarsChart.PillarGanZhi(2) = "癸酉" Or FourPillarsChart.PillarGanZhi(2) = "辛亥" Then
                BaziChart.TextD &= "生于甲午月、癸酉月、辛亥月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬午日辛丑时生，入禄马同乡格，命贵。夏天生者吉，秋天生者财官印具全，也是贵命。"
            ' Summer 巳午 and autumn 申酉 are disjoint, so at most one sentence is added.
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "夏天生者吉。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "秋天生者财官印具全，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            PendingText = "壬午日壬寅时生，少年时多有疾病灾难。日干壬水坐午，属禄马同乡。生在辰寅年月，是官至二品的贵命，生于申酉月，为人高尚，若通木气或火气，主人是才名冠世的贵命。生于戌月，行东南运，可贵至主掌一方的高官。"
            ' Either order of 辰 and 寅 between year and month. The 申酉 and 戌 checks below look at
            ' the month alone, so a 辰 year with a 戌 month can also hit the third check.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "生在辰寅年月，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生于申酉月，为人高尚。"
            End If
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "生于戌月，行东南运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬午日癸卯时生，日主壬水居于午位，是禄马同乡，又值时支是卯，此命必能荣华富贵。生于巳午年月，命主或官至武职，或在御史台任职。"
            ' Either order of 巳 and 午 between year and month is the only sub-rule for 壬午日癸卯时.
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "生于巳午年月，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬午日甲辰时生，主人有水火之灾。生于寅辰年月，主人为文坛大儒，或贵至祭酒文官。若柱中有子字纯一，命主可官任御史台。生在寅卯月，命主富贵。生于辰子月，可做儒职文官。"
            ' Year 寅 with month 辰, or the reverse. A 寅 month with a 辰 year also meets the 寅卯 check
            ' below, giving two sentences.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "生于寅辰年月，文才横溢。"
            End If
            ' Year and month must both be 子. The passage's 辰子 month case is not tested.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "年月都是子，命主官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "生在寅卯月，命主富贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬午日乙巳时生，生于辰月或戌月，命贵。生于亥月，行金运，位至高级将官。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬午日乙巳时生，生于辰月或戌月，命贵。"
            End If
            ' This needs a 亥 month and a 酉 in a scanned cell. It is independent of the 辰戌 month
            ' check above.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD &= "壬午日乙巳时生，生于亥月，行金运，位至高级将官。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬午日丙午时生，生于冬月者，日主身旺，命吉。生于夏月者财多身弱，若生于丑月则是朝廷近臣的贵命。生于寅午年月，行金运，便是日主身弱而从强，入弃命从财格，是极好的命。"
            ' 亥子, 巳午 and 丑 months are disjoint. A 午 month can add both the summer sentence and the
            ' year/month sentence below.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬午日丙午时生，生于冬月者，日主身旺，命吉。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬午日丙午时生，生于夏月者财多身弱。"
            End If
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬午日丙午时生，生于丑月，命贵。"
            End If
            ' The pair test (year 寅 and month 午, or the reverse) is parenthesised so the whole
            ' pair binds before the And with the 酉 scan. Without those parentheses, And precedence
            ' would attach the scan only to the second pair.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD &= "壬午日丙午时生，生于寅午年月，行金运，便是日主身弱而从强，入弃命从财格，是极好的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬午日丁未时生，春天生者造命普通，夏天生者富，秋天生者贵，冬天生者吉。生于巳午年月，是位至王侯的贵命。生于未月，行东方木运，名贵。生于子月，印绶与三奇吉星都暗藏不露，主人贵至一品高官。"
            ' Seven checks. The season checks are disjoint, but a 午 month with a 巳 year adds both
            ' the summer and the 巳午 sentences. A 子 month adds both the winter and the 子-month
            ' sentences.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬午日丁未时生，春天生者造命普通。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬午日丁未时生，夏天生者富。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬午日丁未时生，秋天生者贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬午日丁未时生，冬天生者吉。"
            End If
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "壬午日丁未时生，生于巳午年月，官运亨通。"
            End If
            ' This needs a 未 month and 卯 in a scanned cell. A 未 month falls in no season check, so
            ' this is its only sentence.
            If BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD &= "壬午日丁未时生，生于未月，行东方木运，名贵。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬午日丁未时生，生于子月，印绶与三奇吉星都暗藏不露，主人官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬午日戊申时生，属于偏官偏印，生于亥卯未寅月，是有权威的贵命。生于子月或丑月，行木运或火运，是文职官员的清贵之命。于戌月出生，行东南运，命主当做高官。"
            ' The wood-group months 亥, 卯, 未, 寅 share one sentence. They are disjoint from the 子丑
            ' and 戌 months below.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "生于亥卯未寅月，是有权威的贵命。"
            End If
            ' Both this and the 戌 rule below scan for 辰. A 子 or 丑 month without any 辰 cell appends
            ' nothing.
            If (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "生于子月或丑月，行木运或火运，是文职官员的清贵之命。"
            End If
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "戌月出生，行东南运，命主当做高官。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬午日己酉时生，属禄马同乡，前半生艰难，后半生顺达。生于丑寅月，行金运或水运，可在武职兵权方面贵至二品高官。"
            ' A 寅 or 丑 month with a 戌 cell. This is the only sub-rule for 壬午日己酉时.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "生于丑寅月，行金运或水运，从事武职吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬午日庚戌时生，午中所带丁火为财，己土为官，故入禄马同乡格。壬水自坐午中己土为官星，有庚辛克制甲乙以防甲乙木制己土官星，如此便是贵命。生于辰戌丑未月，命吉。生于申月得学堂之星，主人因文致贵而大显。生于亥子月则水旺，若月干透壬则主凶。生于午戌月而干透戊土，煞星旺盛，命主亦凶。"
            ' The sum of TenGodCounts(7) and (8) must be above zero, so a single occurrence in
            ' either slot is enough. This check ignores the month entirely.
            If FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) > 0 Then
                BaziChart.TextD &= "有庚辛制木，命贵。"
            End If
            ' All four 辰戌丑未 months. A 戌 month can also meet the 戊-stem check further down.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "生于辰戌丑未月，命吉。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "生于申月得学堂之星，主人因文致贵而大显。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "生于亥子月则水旺，此命不吉。"
            End If
            ' PillarNames(3), the month stem, must be 戊 together with a 午 or 戌 month. A 戊戌 month
            ' therefore appends both this sentence and the 辰戌丑未 one.
            If (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(3) = "戊" Then
                BaziChart.TextD &= "生于午戌月而干透戊土，煞星旺盛，命主不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬午" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬午日辛亥时生，造命一般。生于丑月，在御史台监察部门当官。生于寅月，禄马同乡，行金运或水运，贵至一方长官。戌月出生，行木运或水运，官至四五品。生于丑午月，是僧官或道长之命。"
            ' An 丑 month appends both this sentence and the 丑午 sentence below, because both checks
            ' include 丑.
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "生于丑月，官运不错。"
            End If
            ' This needs a 寅 month and 戌 in a scanned cell. The 戌-month rule next scans for 丑
            ' instead.
            If BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "生于寅月，禄马同乡，行金运或水运，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "戌月出生，行木运或水运，官运不错。"
            End If
            ' Shares 丑 with the first check and 午 with no other check in this block.
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "生于丑午月，与宗教有缘。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            PendingText = "壬申日庚子时生，主人贫困凶恶。生于未月，属于杂气财官，行财旺运者贵显，前半生艰辛而后半生易发。生于辰月，会水太旺，要行火运或土运才吉。生于丑戌月，有财神官星和印绶，造命皆吉。生于春月或冬月，是平常的命，生于秋天或夏天，则命主吉庆。忌乙巳月、丁酉月、乙亥月，犯此者非夭即孤。"
            ' The 未 and 辰 months each need a 午 in a scanned cell. The remaining months fall into
            ' the 丑戌, spring/winter or summer/autumn sets, which are disjoint from these two.
            If BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "生于未月，属于杂气财官，行财旺运者贵显，前半生艰辛而后半生易发。"
            End If
            If BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "生于辰月，会水太旺，行火运或土运吉利。"
            End If
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "生于丑戌月，有财神官星和印绶，吉命。"
            End If
            ' Spring and winter share one sentence, as do summer and autumn below. Every month
            ' except 辰, 未, 丑 and 戌 meets one of the two.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "生于春月或冬月，是平常的命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "生于秋天或夏天，命主吉庆。"
            End If
            ' Whole month-pillar match. An 乙巳 or 丁酉 month also meets the summer/autumn check, and
            ' an 乙亥 month the spring/winter check, so a favorable and an unfavorable sentence both
            ' land in TextD.
            If FourPillarsChart.PillarGanZhi(2) = "乙巳" Or FourPillarsChart.PillarGanZhi(2) = "丁酉" Or FourPillarsChart.PillarGanZhi(2) = "乙亥" Then
                BaziChart.TextD &= "生于乙巳月、丁酉月、乙亥月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬申日辛丑时生，年支或月支是寅卯亥未，主人进士及第，御史任职，官至二品，但结局则有的升迁，有的贬谪。生在辰月或戌月，主人富足。生月是申或酉，主人享受自然之福，若行北方水运也是贵命。"
            ' Year and month branches must each be one of 寅, 卯, 亥, 未, and they must differ. Year 亥
            ' with month 卯 appends; year 卯 with month 卯 does not.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD &= "壬申日辛丑时生，年支或月支是寅卯亥未，命主官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬申日辛丑时生，生在辰月或戌月，主人富足。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬申日辛丑时生，生月是申或酉，主人享受自然之福。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            PendingText = "壬申日壬寅时生，生于巳酉丑月，主人是武职三品的高官。生于辛卯月或戌月，也是贵命。生于子月或寅月，命主大贵。一说从贫微地位而发起，也不能长久。"
            ' Three disjoint month sets: 巳酉丑, 卯戌, and 子寅. Every month except 辰, 午, 未, 申 and 亥 adds
            ' exactly one sentence.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬申日壬寅时生，生于巳酉丑月，从事武职前途无量。"
            End If
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬申日壬寅时生，生于卯月或戌月，贵命。"
            End If
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬申日壬寅时生，生于子月或寅月，命主大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬申日癸卯时生，生于亥卯未寅月，这种情况便是伤官伤尽，命主妻室贤惠，子女孝顺，是土厚贵命。支中辰字纯一，是做行医、占卜的命。生于子月，子水卯木，命贵。"
            ' The 亥卯未寅 months and the 子 month are disjoint. The 辰 test below reads both year and
            ' month, so a 辰 year with a 辰 month adds only that sentence.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬申日癸卯时生，生于亥卯未寅月，伤官伤尽，命主夫妻和睦，子女孝顺。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬申日癸卯时生，生于子月，子水卯木，命贵。"
            End If
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬申日癸卯时生，年月支都是辰，适合从事医卜。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬申日甲辰时生，主人有水火之灾。生于丑寅年月，主人以文职行掌武权。柱中子字纯一，行金运或火运，命主可做一方长官。"
            ' Either order of 丑 and 寅 between year and month.
            If BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬申日甲辰时生，生于丑寅年月，主人以文职行掌武权。"
            End If
            ' Year and month 子, plus a 未 in a scanned cell.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "壬申日甲辰时生，年月柱都是子，行金运或火运，命主官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬申日乙巳时生，日主坐于长生之位，学堂之星，能发财也能败财，在名利场上趋驰一生。生于木月，行北方运者命贵。生于辰戌丑月，都是好命。"
            ' A 寅 or 卯 month also needs a 子 cell. The 辰戌丑 check below reads only the month.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD &= "生于春季，行北方运命贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "生于辰戌丑月，好命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬申日丙午时生，月令通金气或水气，命贵。若月令不通气，属于弃命从财，主富，若不能做到弃命从财，主人特贫困。"
            ' Metal and water months, 申, 酉, 亥, 子, share one sentence. The passage's no-support
            ' case appends nothing.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬申日丙午时生，月令通金气或水气，命贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬申日丁未时生，主人大富。生于巳午年月，或在年月柱上透出戊己，乃是富贵双全的命。"
            ' Four alternatives joined by Or, each one an And pair. They are the year and month
            ' branches 巳 and 午 in either order, or the year and month stems 戊 and 己 in either
            ' order. Any one of the four is enough.
            If BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(3) = "己" Or BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(3) = "戊" Then
                BaziChart.TextD &= "生于巳午年月，或在年月柱上透出戊己，是富贵双全的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬申日戊申时生，壬居申处长生之位，戊土七煞和日主壬水都强旺，若再生于亥卯未月，偏官遇木有制，命吉。"
            ' 亥, 卯 and 未 months, and the hour is already 戊申 from the outer test.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬申日戊申时生，壬居申处长生之位，戊土七煞和日主壬水都强旺，生于亥卯未月，偏官遇木有制，命吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬申日己酉时生，有官有印，局中若无冲无破，禄马两全，便是不贵即富的命。生于戌月，行东南方运，贵至高官。"
            ' FourPillarsChart.TwelveStageCounts(3) plus (4) must be exactly zero, so both slots
            ' must be empty. This ignores the month entirely.
            If FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0 Then
                BaziChart.TextD &= "壬申日己酉时生，有官有印，局中无冲无破，禄马两全，是不贵即富的命。"
            End If
            ' This needs a 戌 month and 辰 in a scanned cell. It can combine with the count-based
            ' sentence above.
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "壬申日己酉时生，生于戌月，行东南方运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬申日庚戌时生，月令通火气或木气，主人富贵；不通气，但行通气运，也是好命。生于丑戌月，主人大贵。"
            ' Wood and fire months, 寅, 卯, 巳, 午, are disjoint from 戌 and 丑, so at most one of these
            ' two sentences is added.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD &= "壬申日庚戌时生，月令通火气或木气，主人富贵。"
            End If
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "壬申日庚戌时生，生于丑戌月，主人大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬申" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬申日辛亥时生，命贵。生于辰戌丑未月，属杂气财官格，命吉。年月柱天干无己土，入日禄格，生于酉月申年或卯年，行水木运，是显贵之命。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰戌丑未月，属杂气财官格，命吉。"
            End If
            ' Four conditions together: TenGodCounts(6) is zero, the month is 酉, the year is 申 or
            ' 卯, and 丑 appears in a scanned cell. Year 申 with month 酉 and an 丑 cell appends; the
            ' same chart with no 丑 cell does not.
            If FourPillarsChart.TenGodCounts(6) = 0 And BaziChart.PillarNames(4) = "酉" And (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD &= "年月柱天干无己土，入日禄格，生于酉月申年或卯年，行水木运，是显贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "庚子" Then
            PendingText = "壬戌日庚子时生，主人夭折。生在丑月而行金运或火运，生于辰月或未月入财官格，都是贵命。生在寅月或酉月，行西北运，命贵。生于申子辰月，行东南运，命主可做极品高官。忌己酉月、丁亥月、辛丑月，犯者凶死。"
            ' An 丑 month needs a 未 cell. The 辰未 and 申子辰 checks below overlap at 辰, so a 辰 month
            ' with a 辰 cell appends two sentences.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "生在丑月而行金运或火运，命贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "生于辰月或未月入财官格，命贵。"
            End If
            ' 寅 or 酉 month, with 戌 in a scanned cell.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD &= "生在寅月或酉月，行西北运，命贵。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD &= "生于申子辰月，行东南运，命主官运亨通。"
            End If
            ' Whole month-pillar match. A 辛丑 month meets this check and, given a 未 cell, the 丑
            ' check too.
            If FourPillarsChart.PillarGanZhi(2) = "己酉" Or FourPillarsChart.PillarGanZhi(2) = "丁亥" Or FourPillarsChart.PillarGanZhi(2) = "辛丑" Then
                BaziChart.TextD &= "生于己酉月、丁亥月、辛丑月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
            PendingText = "壬戌日辛丑时生，生月是辰，辰戌相冲，财官被冲开，所以命贵。生在丑月或戌月也吉。柱中如有乙或癸或卯，则是平常之命。"
            ' 辰 and 丑-or-戌 months are disjoint. The count-based check below is independent of
            ' both.
            If BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD &= "壬戌日辛丑时生，生月是辰，辰戌相冲，财官被冲开，所以命贵。"
            End If
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "壬戌日辛丑时生，生在丑月或戌月，吉命。"
            End If
            ' Any one of three counts being nonzero appends the 'ordinary' sentence. A 辰-month
            ' chart can therefore collect the favorable sentence above and this one together.
            If FourPillarsChart.TenGodCounts(2) <> 0 Or FourPillarsChart.TenGodCounts(10) <> 0 Or FourPillarsChart.TwelveStageCounts(4) <> 0 Then
                BaziChart.TextD &= "壬戌日辛丑时生，柱中有乙或癸或卯，是平常之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
            PendingText = "壬戌日壬寅时生，生在巳月，入偏官格，可进士及第，贵为朝官。若柱中子字纯一，主人官至三品。生于寅月或卯月，行北方水运，官至风宪。又有一说，六壬日遇壬寅时，叫做太虚贵，不能长久，盛极而祸生。"
            If BaziChart.PillarNames(4) = "巳" Then
                ' A 巳 month and a year-and-month 子 chart are exclusive. The 寅卯 check needs a 子
                ' cell, not a 子 month.
                BaziChart.TextD &= "壬戌日壬寅时生，生在巳月，入偏官格，仕途顺利。"
            End If
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬戌日壬寅时生，年月柱都是子，官运亨通。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD &= "壬戌日壬寅时生，生于寅月或卯月，行北方水运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
            PendingText = "壬戌日癸卯时生，生于甲癸午酉年月，主人以文才致贵。生于申月，造命平常，若行金运或火运，则是贵命。"
            ' This requires exactly the year pillar 甲午 and the month pillar 癸酉. Other arrangements
            ' of 甲, 癸, 午 and 酉, such as a 癸酉 year, do not match.
            If FourPillarsChart.PillarGanZhi(1) = "甲午" And FourPillarsChart.PillarGanZhi(2) = "癸酉" Then
                BaziChart.TextD &= "壬戌日癸卯时生，生于甲癸午酉年月，主人以文才致贵。"
            End If
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD &= "壬戌日癸卯时生，生于申月，造命平常，行金运或火运，则是贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
            PendingText = "壬戌日甲辰时生，生于寅月或申酉月，行南方运，命主是皇帝的内外亲族。生于亥年卯月或未申、子辰、巳午年月，命主皆吉。"
            ' Ordered pair: year 亥 and month 卯 only. The reverse is not accepted here, unlike the
            ' three either-order pairs below.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD &= "壬戌日甲辰时生，生于亥年卯月，吉命。"
            End If
            ' Six And pairs joined by Or, giving 未申, 子辰 and 巳午 in either year/month order. A 申
            ' month with a 未 year can also meet the 寅申酉 check that follows if a 午 cell is present.
            If BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "壬戌日甲辰时生，生于未申、子辰、巳午年月，吉命。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "壬戌日甲辰时生，生于寅月或申酉月，行南方运，命主大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
            PendingText = "壬戌日乙巳时生，生于寅年寅月，入日德格局，命贵。生于辰戌丑未月也是贵命。秋日生者为印绶，夏月生者为财官格，都是好命。春天生者为伤官，冬天出生者日主健旺，这要看天干透出何字，根据透字情况也可做贵命看。"
            ' Year and month both 寅. A 寅 month is in neither of the month sets below, so this
            ' sentence stands alone.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬戌日乙巳时生，生于寅年寅月，入日德格局，命贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD &= "壬戌日乙巳时生，生于辰戌丑未月，贵命。"
            End If
            ' Summer and autumn months share one sentence. The passage's spring and winter cases
            ' append nothing.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬戌日乙巳时生，秋日生者为印绶，夏月生者为财官格，好命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "丙午" Then
            PendingText = "壬戌日丙午时生，生于寅月，寅午戌三合火局构成财局，弃命从财，主富。生于秋月，日主有依托，命贵。生于冬月也吉。"
            ' 寅, 申酉 and 亥子 months are disjoint, so at most one sentence is added.
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD &= "壬戌日丙午时生，生于寅月，寅午戌三合火局构成财局，弃命从财，主富。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "壬戌日丙午时生，生于秋月，日主有依托，命贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD &= "壬戌日丙午时生，冬月出生，吉命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "丁未" Then
            PendingText = "壬戌日丁未时生，属日德格，主人命贵，妻因此而受封，儿子也因门荫而当官，但中年时又损克妻子。生于亥子申月，命贵。生于巳午月，不贵也富。生于辰月，夭亡，但辰月见壬水是月德吉星，所以命贵。"
            ' 申, 子 and 亥 months, then 巳 and 午. The passage's 辰-month case appends nothing.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "生于亥子申月，命贵。"
            End If
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD &= "生于巳午月，不贵也富。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "戊申" Then
            PendingText = "壬戌日戊申时生，一生多灾难。若是柱中酉字纯一，主人巨富。若月令不通旺气，行运引至煞旺之乡，命不吉，如有甲木制煞，造命则吉。柱中戊己土盛，主人患眼疾，是普通的命。"
            ' Year and month both 酉. This is independent of the tally test below.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD &= "年月都是酉，主人巨富。"
            End If
            ' This uses the same two StemBranchRules tallies that the 壬辰日癸卯时 block tests against
            ' 2, but with a threshold of 4. For example, 3 plus 1 passes while 2 plus 1 does not.
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 >= 4 Then
                BaziChart.TextD &= "柱中戊己土盛，主人患眼疾，是普通的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "己酉" Then
            PendingText = "壬戌日己酉时生，生于亥月或寅月、子月，行财运或官运，是特别显贵的好命。柱中亥字纯一，主人以文致贵。"
            ' A 亥, 寅 or 子 month, with 午 in a scanned cell.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD &= "壬戌日己酉时生，生于亥月或寅月、子月，行财运或官运，是特别显贵的好命。"
            End If
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD &= "年月都是亥，主人以文致贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
            PendingText = "壬戌日庚戌时生，对妻子不利，或主人被妻妾所害，成败无常。柱中地支纯戌，命贵。生于寅丑月，命主任武职。生于申月，日主壬水长生又为学堂之星，命主读书修文者多贵。生于亥月，日主建禄，天干透出财官者，生于卯月，卯中乙木为伤官，天干透出财星者，都是贵命。生于戌丑未月，杂气财官，丑戌相刑，命吉。"
            ' Year and month both 戌, which with the 戌 day and hour means all four branches are 戌.
            ' Such a chart also meets the 戌丑未 check below, so it gets two sentences.
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "柱中地支纯戌，命贵。"
            End If
            ' An 丑 month appears both here and in the 戌丑未 check, so it appends two sentences.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "生于寅丑月，从事武职有利。"
            End If
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD &= "生于戌丑未月，杂气财官，丑戌相刑，命吉。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD &= "生于申月，日主壬水长生又为学堂之星，命主读书修文者多贵。"
            End If
            ' TenGodInStems(1), (5) and (6) are joined with Or, so any one of them set is enough
            ' alongside a 亥 month. The 卯 check below uses only (5) and (6).
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
                BaziChart.TextD &= "生于亥月，日主建禄，天干透出财官者，吉命。"
            End If
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.TenGodInStems(5) Or FourPillarsChart.TenGodInStems(6)) Then
                BaziChart.TextD &= "生于卯月，卯中乙木为伤官，天干透出财星者，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "壬戌" And FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
            PendingText = "壬戌日辛亥时生，年轻时即可富贵。生于亥申巳午戌年月，贵至一二品高官。柱中戌子纯一，行水火运，是做高官的贵命。"
            ' Both year and month branches must be in the five-branch set and differ. Year 亥 with
            ' month 午 appends. Year 戌 with month 戌 fails here because the branches are equal.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD &= "生于亥申巳午戌年月，官运亨通。"
            End If
            ' This catches the year-and-month 戌 chart that the previous check excludes, so the two
            ' sentences never both fire.
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD &= "年月柱都是戌，行水火运，官运不错。"
            End If
        End If
    End Sub

End Module
